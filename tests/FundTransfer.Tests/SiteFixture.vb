Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

' Starts the site the way the README does (start.sh), on a port of its own with its own copy of the
' WsHelpDesk stand-in's data, and stops it when the tests are done.
Public Class SiteFixture
    Implements IDisposable

    ''' <summary>
    ''' Starts at the test binaries' folder; New walks it up to the folder that holds start.sh.
    ''' </summary>
    Public ReadOnly Top As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly Address As String
    ''' <summary>
    ''' A fresh folder for each fixture, so the site's data copy is never shared; Dispose deletes
    ''' it.
    ''' </summary>
    Public ReadOnly RunDir As String = Path.Combine(Path.GetTempPath(), "fundtransfer-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly site As Process
    Private ReadOnly output As New StringBuilder()

    Public Sub New()
        ' If no ancestor holds start.sh, GetDirectoryName reaches the root and returns Nothing,
        ' and the next Path.Combine throws.
        Do Until File.Exists(Path.Combine(Top, "start.sh"))
            Top = Path.GetDirectoryName(Top.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        ' Port 0 lets the system choose a free port; the listener is stopped so that the site can
        ' bind it.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Address = "http://127.0.0.1:" & port & "/FundTransferV1.aspx"

        ' The script path is quoted so a folder with spaces stays one argument.
        Dim start As New ProcessStartInfo("bash", """" & Path.Combine(Top, "start.sh") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        ' The port and the run folder reach start.sh through its environment.
        start.EnvironmentVariables("PORT") = port.ToString()
        start.EnvironmentVariables("RUN_DIR") = RunDir
        site = Process.Start(start)
        ' Both streams go to one buffer, so that a start failure can report everything the site
        ' printed.
        AddHandler site.OutputDataReceived, AddressOf Collect
        AddHandler site.ErrorDataReceived, AddressOf Collect
        site.BeginOutputReadLine()
        site.BeginErrorReadLine()

        ' Polls every 500 ms for up to three minutes until the page answers with a success status.
        Dim deadline As Date = Date.Now.AddMinutes(3)
        Using client As New Http.HttpClient()
            Do
                Try
                    If client.GetAsync(Address).Result.IsSuccessStatusCode Then Return
                Catch ex As AggregateException
                End Try
                If site.HasExited OrElse Date.Now > deadline Then
                    ' Stops the process and removes RunDir before throwing, with the collected
                    ' output in the message.
                    Dispose()
                    Throw New InvalidOperationException("The site did not start:" & vbLf & output.ToString())
                End If
                Threading.Thread.Sleep(500)
            Loop
        End Using
    End Sub

    Private Sub Collect(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        ' The two streams raise events independently, so appends are serialized.
        SyncLock output
            output.AppendLine(e.Data)
        End SyncLock
    End Sub

    ' The data as the site holds it now.
    Public Function Data() As DataSet
        Dim ds As New DataSet()
        ' Reads the file anew on each call, so it shows the site's writes; ReadSchema restores the
        ' primary keys that Rows.Find needs.
        ds.ReadXml(Path.Combine(RunDir, "WsHelpDesk.xml"), XmlReadMode.ReadSchema)
        Return ds
    End Function

    Public Function Balance(ByVal fullAccountNumber As String) As Decimal
        Return CDec(Data().Tables("Account").Rows.Find(fullAccountNumber)("Balance"))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not site.HasExited Then
            ' Sends SIGTERM to the started bash process, then waits up to 30 seconds for it to
            ' exit.
            Process.Start("kill", "-TERM " & site.Id).WaitForExit()
            site.WaitForExit(30000)
        End If
        If Directory.Exists(RunDir) Then Directory.Delete(RunDir, True)
    End Sub
End Class
