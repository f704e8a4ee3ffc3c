Partial Public Class BookingClientsedit
	Inherits AspNetMaker9_Travel_System_Centralized

	Public BookingClients_edit As cBookingClients_edit

	Private Sub Page_Init(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Init
		' Runs during Init, so the record is read or updated before the Load stage.
		BookingClients_edit = New cBookingClients_edit(Me)
		BookingClients_edit.Page_Main()
	End Sub
End Class

' The page object: loads the record and, on the form's post, validates and updates it
Public Class cBookingClients_edit

	Private Page As AspNetMaker9_Travel_System_Centralized, Message As String

	Public Sub New(ByVal Page As AspNetMaker9_Travel_System_Centralized)
		Me.Page = Page
	End Sub

	Public Sub Page_Main()
		' Only a post with a_edit equal to "U" is an edit; any other request just reads the
		' record.
		Dim t = Page.BookingClients, Form = Page.Request.Form, Edit = Form("a_edit") = "U"
		' On an edit the ID comes from the posted field, otherwise from the query string.
		t.BookingClientID.CurrentValue = If(Edit, Form("x_BookingClientID"), Page.Request.QueryString("BookingClientID"))
		If Edit Then
			t.ClientMail.CurrentValue = Form("x_ClientMail")
			' The whole pattern is optional, so an empty address passes; "a@b c" fails on the
			' space and returns before any database work.
			If Not Regex.IsMatch(t.ClientMail.CurrentValue, "^([\w.%+-]+@[\w-]+(\.[\w-]+)+)?$") Then
				Message = t.ClientMail.FldErrMsg
				Return
			End If
		End If
		Using Conn As New MySqlConnection(ConfigurationManager.ConnectionStrings("ConnStr").ConnectionString)
			Conn.Open()
			Dim Cmd As New MySqlCommand("SELECT ClientMail FROM BookingClients WHERE BookingClientID=@id", Conn)
			' Added before the branch so the UPDATE text set below reuses it.
			Cmd.Parameters.AddWithValue("@id", t.BookingClientID.CurrentValue)
			If Edit Then
				Cmd.CommandText = "UPDATE BookingClients SET ClientMail=@mail WHERE BookingClientID=@id"
				Cmd.Parameters.AddWithValue("@mail", t.ClientMail.CurrentValue)
				' Zero affected rows, as for ID 0, means no such record.
				Message = Page.Language.Phrase(If(Cmd.ExecuteNonQuery() = 0, "NoRecord", "UpdateSuccess"))
			Else
				t.ClientMail.CurrentValue = Cmd.ExecuteScalar()
				If t.ClientMail.CurrentValue Is Nothing Then Message = Page.Language.Phrase("NoRecord")
			End If
		End Using
	End Sub

	' No page header or footer text is set
	Public Sub ShowPageHeader()
	End Sub

	Public Sub ShowMessage()
		' An unset Message equals "" in VB, so nothing is written.
		If Message <> "" Then Page.Response.Write("<p class=""ewMessage"">" & Message & "</p>" & vbCrLf)
	End Sub

	Public Sub ShowPageFooter()
	End Sub
End Class
