Namespace Pelravia.UserControls
    Public Module MessageBox
        ' Puts the message on the master page's message board; the page clears the board on its next request.
        Public Sub Show(ByVal message As String)
            Dim master As MasterPage = CType(HttpContext.Current.Handler, Page).Master
            CType(master.FindControl("uxMessageBoard"), Label).Text = message
            master.FindControl("uxMessageBoardDiv").Visible = True
        End Sub
    End Module
End Namespace
