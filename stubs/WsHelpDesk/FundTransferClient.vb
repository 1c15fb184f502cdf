' Stand-in for the WsHelpDesk service's fund transfer (see HelpDeskClient.vb): it moves the money between
' two accounts of the data file and records the transfer in its Transfer table.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class FundTransferClient
        Inherits HelpDeskClient

        ' Returns the transfer's sequence number; throws, changing nothing, when the transfer can't be made.
        Public Function Transfer(ByVal fromAccount As String, ByVal toAccount As String, ByVal amount As Decimal, ByVal remarks As String, ByVal channel As Integer) As Integer
            Return Use(Function(data)
                           Dim accounts As DataTable = data.Tables("Account")
                           Dim source As DataRow = accounts.Rows.Find(fromAccount)
                           Dim target As DataRow = accounts.Rows.Find(toAccount)
                           If source Is Nothing Then Throw New ApplicationException("Unknown account number: " & fromAccount)
                           If target Is Nothing Then Throw New ApplicationException("Unknown account number: " & toAccount)
                           If amount <= 0 Then Throw New ApplicationException("The amount must be above zero.")
                           If amount > CDec(source("Balance")) Then Throw New ApplicationException("Insufficient balance in account " & fromAccount & ".")

                           source("Balance") = CDec(source("Balance")) - amount
                           target("Balance") = CDec(target("Balance")) + amount
                           Dim transfers As DataTable = data.Tables("Transfer")
                           Dim last As Object = transfers.Compute("Max(TranSeqNo)", Nothing)
                           Dim tranSeqNo As Integer = If(IsDBNull(last), 0, CInt(last)) + 1
                           transfers.Rows.Add(tranSeqNo, fromAccount, toAccount, amount, remarks, channel, Date.Now)
                           Save(data)
                           Return tranSeqNo
                       End Function)
        End Function
    End Class
End Namespace
