Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class masterpage_master
        Inherits System.Web.UI.MasterPage

        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Admin/masterpage.master"
            ' Content pages may fill only the placeholder named here.
            Me.ContentPlaceHolders.Add("content")
        End Sub

        ''' <summary>
        ''' Builds the page as a literal opening, the "Content" placeholder filled from its
        ''' template, and a literal closing, in that order.
        ''' </summary>
        Private Sub __BuildControlTree(ByVal __ctrl As masterpage_master)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<!DOCTYPE html>" & vbCrLf & "<html><head><title>Booking Clients</title></head><body>" & vbCrLf))
            Dim __Content As New System.Web.UI.WebControls.ContentPlaceHolder()
            __Content.ID = "Content"
            ' Instantiates the content page's template inside the placeholder before the
            ' placeholder is added to the tree.
            CType(Me.ContentTemplates("Content"), System.Web.UI.ITemplate).InstantiateIn(__Content)
            parser.AddParsedSubObject(__Content)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body></html>" & vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The tree is built right after the base framework setup, before any page events run.
            Me.__BuildControlTree(Me)
        End Sub
    End Class
End Namespace
