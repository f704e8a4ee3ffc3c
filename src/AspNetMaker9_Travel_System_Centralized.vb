' The application's base page, its phrases and the BookingClients table with its fields.
Public Class AspNetMaker9_Travel_System_Centralized
	Inherits UI.Page

	Public Language As New cLanguage

	Public BookingClients As New cBookingClients

	''' <summary>
	''' Converts any value to text and escapes it for a JavaScript string literal, without adding
	''' surrounding quotes.
	''' </summary>
	Public Shared Function ew_JsEncode2(ByVal Str As Object) As String
		Return HttpUtility.JavaScriptStringEncode(Convert.ToString(Str))
	End Function

	Public Shared Function ew_HtmlEncode(ByVal Expression As Object) As String
		Return HttpUtility.HtmlEncode(Convert.ToString(Expression))
	End Function

	Public Shared Function ew_BtnCaption(ByVal Caption As String) As String
		Return ew_HtmlEncode(Caption)
	End Function
End Class

Public Class cLanguage

	''' <summary>
	''' Shared by every instance; Phrase looks ids up here, and an unknown id throws
	''' KeyNotFoundException.
	''' </summary>
	Private Shared Phrases As New Dictionary(Of String, String) From {{"Edit", "Edit"}, {"TblTypeTABLE", "Table "}, {"GoBack", "Go Back"}, {"EditBtn", "Edit"}, {"UpdateSuccess", "Update succeeded"}, {"NoRecord", "No records found"}}

	Public Function Phrase(ByVal Id As String) As String
		Return Phrases(Id)
	End Function
End Class

Public Class cBookingClients

	Public TableCaption As String = "Booking Clients"

	' The table's list page
	Public ReturnUrl As String = "BookingClientslist.aspx"

	Public RowAttributes As String

	Public BookingClientID As New cField

	''' <summary>
	''' FldErrMsg is the text the edit page shows when the posted address fails its pattern.
	''' </summary>
	Public ClientMail As New cField With {.FldCaption = "Client Mail", .FldErrMsg = "Incorrect email - Client Mail"}
End Class

Public Class cField

	Public FldCaption, FldErrMsg, CellAttributes, EditAttributes, CustomMsg As String

	Public Visible As Boolean = True

	''' <summary>
	''' Typed Object so it can hold form text, a database result, DBNull or Nothing.
	''' </summary>
	Public CurrentValue As Object

	' The page writes it unencoded inside value=""
	Public ReadOnly Property EditValue As String
		Get
			' Convert.ToString turns Nothing and DBNull into an empty string, so a missing value
			' renders as blank.
			Return AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(CurrentValue)
		End Get
	End Property
End Class
