Imports MelleLio.WsHelpDesk.Proxy
Imports Pelravia.Bank

Public Class Global_asax
    Inherits System.Web.HttpApplication

    ' Sign-in stand-in: the bank's sign-in is not part of this site, so each new session is signed in as the
    ' user that web.config's appSetting SignInUserId names, with the values that the sign-in leaves in the session.
    Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
        Dim auth As New AuthenticationClient
        SessionHelper.User = New UserInfo With {.UserId = CInt(ConfigurationManager.AppSettings("SignInUserId"))}
        'A primary login: it has no parent login
        Session("ParentLoginId") = String.Empty
        Dim accounts As DataSet = auth.GetHdAccountsAndMenus(SessionHelper.User.UserId, Session("ParentLoginId"))
        auth.Close()
        Session("HelpDesk_AccountList") = accounts
        If accounts.Tables("Account").Rows.Count > 0 Then SessionHelper.SelectedAccountOrgElementId = accounts.Tables("Account").Rows(0)("OrgElementId")
    End Sub
End Class
