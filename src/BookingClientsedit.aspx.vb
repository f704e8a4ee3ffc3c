' Builds the edit form for a single BookingClients record inside the admin master page. The first
' instance loads a string resource and a list of file dependencies into shared fields, and every
' later instance reuses them. FrameworkInitialize then points the page at that resource and builds
' a control tree holding one content template. Rendering that template calls __RenderContent,
' which writes fixed resource chunks mixed with captions, field values and attributes taken from
' BookingClients, Language and BookingClients_edit. The order is: constructor, then
' FrameworkInitialize, then the control tree, then rendering.
Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class BookingClientsedit
        Inherits Global.BookingClientsedit

        ''' <summary>
        ''' Shared by all instances of the page, so only the first construction reads the resource
        ''' and the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Admin/BookingClientsedit.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' The array bound is 5, which gives six slots, indexes 0 through 5, one for each
                ' path below.
                Dim dependencies(5) As String
                dependencies(0) = "~/Admin/BookingClientsedit.aspx"
                dependencies(1) = "~/Admin/ewmenu.ascx"
                dependencies(2) = "~/Admin/ewmenu.ascx.vb"
                dependencies(3) = "~/Admin/masterpage.master"
                dependencies(4) = "~/Admin/masterpage.master.vb"
                dependencies(5) = "~/Admin/BookingClientsedit.aspx.vb"
                ' Stored once in a shared field, then attached to each instance by
                ' FrameworkInitialize.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' The timeout is in seconds, about 347 days. It is
            ' set on every construction, not only the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent(ByVal __ctrl As System.Web.UI.Control)
            ' The content is written by a render delegate instead of being built as child
            ' controls, so all of its markup comes from __RenderContent.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__RenderContent))
        End Sub

        Private Sub __RenderContent(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            ' The resource chunks must stay contiguous and in this order: each start is the
            ' previous start plus its length.
            Me.WriteUTF8ResourceString(__w, 0, 858, True)
            ' Written between the first two resource chunks, so the ClientMail error message sits
            ' inside whatever those chunks open.
            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_JsEncode2(BookingClients.ClientMail.FldErrMsg))
            Me.WriteUTF8ResourceString(__w, 858, 1115, True)
            __w.Write(vbCrLf & "BookingClients_edit.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
            Me.WriteUTF8ResourceString(__w, 1973, 463, True)
            __w.Write(Language.Phrase("Edit"))
            __w.Write("&nbsp;")
            __w.Write(Language.Phrase("TblTypeTABLE"))
            __w.Write(BookingClients.TableCaption)
            __w.Write("</p>" & vbCrLf & "<p class=""aspnetmaker""><a href=""")
            __w.Write(BookingClients.ReturnUrl)
            __w.Write(""">")
            __w.Write(Language.Phrase("GoBack"))
            __w.Write("</a></p>" & vbCrLf)
            BookingClients_edit.ShowPageHeader()
            BookingClients_edit.ShowMessage()
            Me.WriteUTF8ResourceString(__w, 2436, 452, True)
            ' If ClientMail is not visible, the whole row is left out, so the form has no
            ' x_ClientMail input.
            If BookingClients.ClientMail.Visible Then
                __w.Write(vbCrLf & vbTab & "<tr id=""r_ClientMail""")
                __w.Write(BookingClients.RowAttributes)
                __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
                __w.Write(BookingClients.ClientMail.FldCaption)
                __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
                __w.Write(BookingClients.ClientMail.CellAttributes)
                __w.Write("><span id=""el_ClientMail"">" & vbCrLf & "<input type=""text"" name=""x_ClientMail"" id=""x_ClientMail"" size=""30"" maxlength=""100"" value=""")
                __w.Write(BookingClients.ClientMail.EditValue)
                __w.Write("""")
                __w.Write(BookingClients.ClientMail.EditAttributes)
                __w.Write(" />" & vbCrLf & "</span>")
                __w.Write(BookingClients.ClientMail.CustomMsg)
                __w.Write("</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
            End If
            ' The hidden x_BookingClientID field takes BookingClientID's CurrentValue,
            ' HTML-encoded, into the submitted form together with btnAction.
            __w.Write(vbCrLf & "</table>" & vbCrLf & "</div>" & vbCrLf & "</td></tr></table>" & vbCrLf & "<input type=""hidden"" name=""x_BookingClientID"" id=""x_BookingClientID"" value=""")
            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_HtmlEncode(BookingClients.BookingClientID.CurrentValue))
            __w.Write(""" />" & vbCrLf & "<p />" & vbCrLf & "<input type=""submit"" name=""btnAction"" id=""btnAction"" value=""")
            __w.Write(AspNetMaker9_Travel_System_Centralized.ew_BtnCaption(Language.Phrase("EditBtn")))
            __w.Write(""" />" & vbCrLf & "</form>" & vbCrLf)
            BookingClients_edit.ShowPageFooter()
            __w.Write(vbCrLf & "<script language=""JavaScript"" type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf & "// Write your table-specific startup script here" & vbCrLf & "// document.write(""page loaded"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As BookingClientsedit)
            ' Code page 65001 is UTF-8, which matches the UTF-8 resource writes in
            ' __RenderContent.
            __ctrl.CodePage = 65001
            __ctrl.MasterPageFile = "masterpage.master"
            Me.InitializeCulture()
            ' The template is registered under the name "Content", so the master page places it
            ' where it has a content placeholder with that ID.
            Me.AddContentTemplate("Content", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Offset 0 is the base that every chunk start in __RenderContent counts from, so
            ' changing it would shift all of them.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed value and does no calculation.
            Return 279909021
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Adds no behavior of its own and leaves request handling to the base page.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
