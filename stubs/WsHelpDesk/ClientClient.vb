' Stand-in for the WsHelpDesk service's client and account look-ups (see HelpDeskClient.vb): it answers
' from the data file's Account table.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class ClientClient
        Inherits HelpDeskClient

        Public Function GetAccountDetailsForFullAccountNumber(ByVal fullAccountNumber As String) As DataSet
            Return AccountDetails(Function(account) account("FullAccountNumber").Equals(fullAccountNumber))
        End Function

        Public Function GetAccountDetails(ByVal orgElementId As Integer, ByVal accountId As Integer) As DataSet
            Return AccountDetails(Function(account) account("OrgElementId").Equals(orgElementId) AndAlso account("AccountId").Equals(accountId))
        End Function

        ' The matching account's row, with its branch's name as Name.
        Private Function AccountDetails(ByVal match As Func(Of DataRow, Boolean)) As DataSet
            Dim details As DataSet = Use(Function(data) Found(data.Tables("Account"), match, "FullAccountNumber", "AccountTypeCode", "ClientName", "BranchName"))
            details.Tables(0).Columns("BranchName").ColumnName = "Name"
            Return details
        End Function
    End Class
End Namespace
