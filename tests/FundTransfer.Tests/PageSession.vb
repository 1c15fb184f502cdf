Imports System.Net
Imports System.Net.Http

' One browser's session on the Fund Transfer page: it keeps the session cookie and posts the form back
' with its fields, the chosen grid row's radio button and what the test adds (a clicked button's name and value).
Public Class PageSession
    Private Const Prefix As String = "ctl00$CPH_HelpDesk$"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Private ReadOnly address As String
    Public Html As String

    ' query: what follows the page's address, as a link to the page may add it
    Public Sub New(ByVal fixture As SiteFixture, Optional ByVal query As String = "")
        address = fixture.Address & query
        Html = client.GetStringAsync(address).Result
    End Sub

    ' row: the grid row whose radio button is checked, or -1 where the grid is hidden; fields: pairs of a
    ' control's ID (or a name that starts with "__") and its value.
    Public Sub Post(ByVal row As Integer, ByVal ParamArray fields() As String)
        Dim form As New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim attributes = Regex.Matches(tag.Value, "(\w+)=""([^""]*)""").Cast(Of Match).ToDictionary(Function(m) m.Groups(1).Value.ToLower(), Function(m) WebUtility.HtmlDecode(m.Groups(2).Value))
            If attributes.ContainsKey("name") AndAlso {"hidden", "text"}.Contains(attributes("type")) Then
                form(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), "")
            End If
        Next
        For Each area As Match In Regex.Matches(Html, "<textarea[^>]* name=""([^""]*)""[^>]*>([^<]*)</textarea>")
            form(area.Groups(1).Value) = WebUtility.HtmlDecode(area.Groups(2).Value).TrimStart(ControlChars.Cr, ControlChars.Lf)
        Next
        If row >= 0 Then form(String.Format("{0}uxCreditAccountGrid$ctl{1:00}$gridradio", Prefix, row + 2)) = "uxCrselectrdo"
        For i As Integer = 0 To fields.Length - 1 Step 2
            form(If(fields(i).StartsWith("__"), "", Prefix) & fields(i)) = fields(i + 1)
        Next
        Dim answer As HttpResponseMessage = client.PostAsync(address, New FormUrlEncodedContent(form)).Result
        Html = answer.Content.ReadAsStringAsync().Result
        answer.EnsureSuccessStatusCode()
    End Sub

    ' The message board's text, or Nothing where the board is hidden.
    Public Function Board() As String
        Dim found As Match = Regex.Match(Html, "class=""MessageBoard"">\s*<span[^>]*>([^<]*)</span>")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    Public Function Text(ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Html, "id=""ctl00_CPH_HelpDesk_" & id & """[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    Public Function Value(ByVal id As String) As String
        Dim tag As String = Regex.Match(Html, "<input[^>]*id=""ctl00_CPH_HelpDesk_" & id & """[^>]*>").Value
        Return WebUtility.HtmlDecode(Regex.Match(tag, " value=""([^""]*)""").Groups(1).Value)
    End Function

    Public Function Shows(ByVal id As String) As Boolean
        Return Html.Contains("id=""ctl00_CPH_HelpDesk_" & id & """")
    End Function

    ' The grid's rows: account number and balance as shown.
    Public Function Grid() As List(Of String())
        Return Regex.Matches(Html, "<td align=""left"">([^<]*)</td><td>[^<]*</td><td>[^<]*</td><td align=""center"">([^<]*)</td>").
            Cast(Of Match).Select(Function(m) New String() {m.Groups(1).Value, m.Groups(2).Value}).ToList()
    End Function
End Class
