' Stand-in for the WsHelpDesk service's authentication calls (see HelpDeskClient.vb): it answers from the
' data file's User and Account tables.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class AuthenticationClient
        Inherits HelpDeskClient

        ' The user's accounts as the table "Account". The stand-in holds no menus and no sub-logins, so
        ' parentLoginId narrows nothing.
        Public Function GetHdAccountsAndMenus(ByVal userId As Integer, ByVal parentLoginId As String) As DataSet
            Return Use(Function(data)
                           Dim user As DataRow = data.Tables("User").Rows.Find(userId)
                           Return Found(data.Tables("Account"), Function(account) account("ClientId").Equals(user("ClientId")),
                                        "AccountId", "AccountTypeCode", "FullAccountNumber", "AccountType", "BranchName", "Balance", "OrgElementId")
                       End Function)
        End Function

        ' The user's row when login id and transaction password match; sessionId, loginInfoXml and channel
        ' are what the real service logs, and the stand-in keeps no log. loginInfoXml is read as the XML
        ' document it is, so a malformed one fails the call.
        Public Function AuthenticateTranPwd(ByVal loginId As String, ByVal tranPwd As String, ByVal sessionId As String, ByVal loginInfoXml As String, ByVal channel As Integer) As DataSet
            Xml.Linq.XElement.Parse(loginInfoXml)
            Return Use(Function(data) Found(data.Tables("User"), Function(user) user("LoginId").Equals(loginId) AndAlso user("TranPwd").Equals(tranPwd),
                                            "UserId", "LoginId", "ClientId"))
        End Function
    End Class
End Namespace
