' Stand-in for the bank's WsHelpDesk web service, of which MelleLio.WsHelpDesk.Proxy is the client proxy:
' neither can be had here. This part holds what the proxies share: the service's data, one DataSet kept
' as XML with its schema in the file that the appSetting WsHelpDeskDataFile names (a relative path is
' taken from the working folder), and Close, which has no connection to release here.
Namespace MelleLio.WsHelpDesk.Proxy
    Public MustInherit Class HelpDeskClient
        Private Shared ReadOnly Gate As New Object()

        Public Sub Close()
        End Sub

        ' Reads the data file and runs work on it, one call at a time.
        Protected Shared Function Use(Of T)(ByVal work As Func(Of DataSet, T)) As T
            SyncLock Gate
                Dim data As New DataSet()
                data.ReadXml(DataFile(), XmlReadMode.ReadSchema)
                Return work(data)
            End SyncLock
        End Function

        Protected Shared Sub Save(ByVal data As DataSet)
            data.WriteXml(DataFile(), XmlWriteMode.WriteSchema)
        End Sub

        Private Shared Function DataFile() As String
            Return Path.GetFullPath(ConfigurationManager.AppSettings("WsHelpDeskDataFile"))
        End Function

        ' The rows of table that match, in the given columns, as the first table of a new DataSet.
        Protected Shared Function Found(ByVal table As DataTable, ByVal match As Func(Of DataRow, Boolean), ByVal ParamArray columns() As String) As DataSet
            Dim matches As DataTable = New DataView(table).ToTable(table.TableName, False, columns)
            For i As Integer = table.Rows.Count - 1 To 0 Step -1
                If Not match(table.Rows(i)) Then matches.Rows.RemoveAt(i)
            Next
            Dim result As New DataSet()
            result.Tables.Add(matches)
            Return result
        End Function
    End Class
End Namespace
