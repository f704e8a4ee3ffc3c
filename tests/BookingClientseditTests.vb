''' <summary>
''' Drives the admin edit page for booking clients over HTTP on a local server, checking the
''' returned HTML and, through direct database queries, the stored row. Each test inserts its own
''' client row with NewClient, then loads the page or posts the edit form with Post.
''' </summary>
Public Class BookingClientseditTests

	Const Url = "http://127.0.0.1:8080/Admin/BookingClientsedit.aspx?BookingClientID=", Msg = "<p class=""ewMessage"">"

	' Runs SQL with one value on the site's database
	Private Shared Function Sql(ByVal Text As String, ByVal Value As Object) As Object
		' The connection string comes from the first add entry under connectionStrings in the
		' site's web.config, found relative to the test's working directory.
		Using Conn As New MySqlConnection(XElement.Load("../../../../src/web.config").<connectionStrings>.<add>.@connectionString)
			Conn.Open()
			Dim Cmd As New MySqlCommand(Text, Conn)
			Cmd.Parameters.AddWithValue("@v", Value)
			' Returns the first column of the first row, which for the insert batch is the new id.
			Return Cmd.ExecuteScalar()
		End Using
	End Function

	Private Shared Function NewClient() As Object
		' The ampersand lets ShowsTheRecord check that the page HTML-encodes the stored value.
		Return Sql("INSERT INTO BookingClients (ClientMail) VALUES (@v); SELECT LAST_INSERT_ID()", "a&b@example.com")
	End Function

	Private Shared Function Post(ByVal Id As Object, ByVal Mail As String) As String
		' Posting a_edit=U is what makes the page answer with an update result.
		Return Text.Encoding.UTF8.GetString(New WebClient().UploadValues(Url & Id, New NameValueCollection From {{"a_edit", "U"}, {"x_BookingClientID", Id}, {"x_ClientMail", Mail}}))
	End Function

	<Fact>
	Public Sub ShowsTheRecord()
		Dim Id = NewClient(), Html = New WebClient().DownloadString(Url & Id)
		Assert.Contains("maxlength=""100"" value=""a&amp;b@example.com""", Html)
		Assert.Contains("id=""x_BookingClientID"" value=""" & Id & """", Html)
		Assert.Contains("alert(""Incorrect email - Client Mail"");", Html)
	End Sub

	<Fact>
	Public Sub UpdatesTheRecord()
		Dim Id = NewClient()
		Assert.Contains(Msg & "Update succeeded", Post(Id, "new@example.com"))
		Assert.Equal("new@example.com", Sql("SELECT ClientMail FROM BookingClients WHERE BookingClientID=@v", Id))
	End Sub

	<Fact>
	Public Sub RefusesAWrongAddressOrId()
		Dim Id = NewClient()
		Assert.Contains(Msg & "Incorrect email - Client Mail", Post(Id, "a@b c"))
		Assert.Equal("a&b@example.com", Sql("SELECT ClientMail FROM BookingClients WHERE BookingClientID=@v", Id))
		Assert.Contains(Msg & "No records found", New WebClient().DownloadString(Url & 0))
		Assert.Contains(Msg & "No records found", Post(0, ""))
	End Sub
End Class
