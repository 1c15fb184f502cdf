Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

' The Fund Transfer page's jobs, driven over HTTP as a browser does on the site that SiteFixture starts.
' The signed-in user's grid rows (seed data): 0 savings, 1 current, 2 savings with balance 0, 3 fixed
' deposit, 4 recurring deposit. Each test moves money only between accounts that no other test reads.
Public Class FundTransferPageTests
    Implements IClassFixture(Of SiteFixture)

    ''' <summary>
    ''' The grid's UniqueID; posting it as __EVENTTARGET with a "Page$n" argument asks the page for
    ''' grid page n.
    ''' </summary>
    Private Const Grid As String = "ctl00$CPH_HelpDesk$uxCreditAccountGrid"
    ''' <summary>
    ''' Must match a User row's LoginId and TranPwd in the seed data, since AuthenticateTranPwd
    ''' compares both.
    ''' </summary>
    Private Const LoginId As String = "mira.kalnins"
    Private Const TranPwd As String = "Tr4nsfer!"
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
    End Sub

    ' The accounts of the user that web.config signs in, in the data's order.
    Private Function SignedInAccounts() As List(Of String)
        Dim config As String = File.ReadAllText(Path.Combine(site.Top, "src", "web.config"))
        ' Reads the raw file, so the appSetting must be written key first and then value, exactly
        ' in this form; if no match is found, the empty group makes CInt throw.
        Dim userId As Integer = CInt(Regex.Match(config, "key=""SignInUserId"" value=""(\d+)""").Groups(1).Value)
        Dim data As DataSet = site.Data()
        ' Rows.Find relies on UserId being the User table's primary key, which the data file's
        ' schema supplies.
        Dim clientId As Object = data.Tables("User").Rows.Find(userId)("ClientId")
        ' Keeps the data file's row order, which the grid is expected to follow.
        Return data.Tables("Account").Rows.Cast(Of DataRow).Where(Function(r) r("ClientId").Equals(clientId)).Select(Function(r) CStr(r("FullAccountNumber"))).ToList()
    End Function

    <Fact>
    Public Sub OpensWithTheSignedInUsersAccounts()
        Dim page As New PageSession(site)
        Dim accounts As List(Of String) = SignedInAccounts()
        ' The first grid page is expected to hold the first five accounts.
        Assert.Equal(accounts.Take(5), page.Grid().Select(Function(row) row(0)))
        ' ctl02 is the first data row, matching PageSession's row + 2, so a fresh page checks row
        ' 0.
        Assert.Matches("<input[^>]*id=""ctl00_CPH_HelpDesk_uxCreditAccountGrid_ctl02_uxCrselectrdo_0""[^>]*checked=""checked""", page.Html)
        Assert.Equal(accounts(0), page.Text("uxlblCreditAccountNo"))
        Assert.Null(page.Board())
    End Sub

    ' The page's script in a browser (Debian's chromium and chromium-driver): choosing a row names it, and the
    ' boxes' change handlers warn without changing what was typed.
    <Fact>
    Public Sub ScriptFollowsTheEntryInABrowser()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--no-first-run", "--disable-background-networking", "--disable-component-update", "--disable-sync")
        ' The paths match Debian's package layout; the flags let Chromium run headless without a
        ' sandbox or background traffic.
        Using browser As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            Dim box = Function(id As String) browser.FindElement(By.Id("ctl00_CPH_HelpDesk_" & id))
            ' Reads the alert and then accepts it, because WebDriver commands fail while a dialog
            ' is still open.
            Dim alert = Function()
                            Dim shown As IAlert = browser.SwitchTo().Alert()
                            Dim text As String = shown.Text
                            shown.Accept()
                            Return text
                        End Function
            browser.Navigate().GoToUrl(site.Address)
            Dim radios = browser.FindElements(By.CssSelector("input[type=radio]"))
            radios(1).Click()
            Assert.Equal("10113530002 Current", box("uxlblCreditAccountNo").Text)
            ' Each row's radio has its own name, as PageSession's ctl-numbered names show, so only
            ' the page's script can uncheck row 0.
            Assert.False(radios(0).Selected)

            ' A destination typed while the amount is still empty warns.
            box("uxToAccountNumber").SendKeys("30313520101" & Keys.Tab)
            Assert.Equal("Please Enter the Account", alert())
            box("uxamount").SendKeys("100" & Keys.Tab)
            box("uxToAccountNumber").SendKeys(Keys.Backspace & "2" & Keys.Tab)
            ' Once an amount is present, changing the destination raises no alert.
            Assert.Throws(Of NoAlertPresentException)(Function() browser.SwitchTo().Alert())
            box("uxToAccountNumber").Clear()
            ' Clearing the destination warns, and the amount already typed stays.
            Assert.Equal("Please Enter the Account No For Transfer Amount", alert())
            Assert.Equal("100", box("uxamount").GetAttribute("value"))
            ' Appending "000" turns 100 into 100000, which is above the current account's balance.
            box("uxamount").SendKeys("000" & Keys.Tab)
            Assert.Equal("Insufficient balance of Account number: 10113530002", alert())
        End Using
    End Sub

    <Fact>
    Public Sub PagerShowsTheAccountsAfterTheFifth()
        Dim page As New PageSession(site)
        ' Row 0's radio is posted too, as every entry-panel post must carry a checked row.
        page.Post(0, "__EVENTTARGET", Grid, "__EVENTARGUMENT", "Page$2")
        ' Matches Skip(5) only while the user has at most ten accounts, given five rows a page.
        Assert.Equal(SignedInAccounts().Skip(5), page.Grid().Select(Function(row) row(0)))
    End Sub

    <Fact>
    Public Sub GoShowsTheDestinationAccount()
        Dim page As New PageSession(site)
        page.Post(0, "uxToAccountNumber", "30313520101", "uxGoToAc", "Go")
        ' The client's name is followed by the branch name, which ClientClient returns under the
        ' column Name.
        Assert.Equal("Jonas Berg (Branch: Riverside Branch)", page.Text("uxToAccountInfo"))
        Assert.Null(page.Board())
    End Sub

    <Theory>
    <InlineData("10100750202", "Invalid type of account.")>
    <InlineData("", "Please Enter the Account Number")>
    <InlineData("99999999999", "There is no row at position 0.")>
    Public Sub GoShowsWhyThereIsNoDestinationAccount(ByVal number As String, ByVal message As String)
        Dim page As New PageSession(site)
        page.Post(0, "uxToAccountNumber", number, "uxGoToAc", "Go")
        Assert.Equal(message, page.Board())
        ' The info label is emptied in every refused case.
        Assert.Equal("", page.Text("uxToAccountInfo"))
    End Sub

    <Fact>
    Public Sub SubmitAsksForTheCredentials()
        Dim page As New PageSession(site)
        page.Post(0, "uxToAccountNumber", "30313520101", "uxamount", "100", "uxRemarks", "rent", "uxSubmit", "Submit")
        Assert.Null(page.Board())
        ' Shows checks only whether the ID is in the HTML, so a panel that is not rendered counts
        ' as hidden.
        Assert.False(page.Shows("uxEntryPanel"))
        Assert.True(page.Shows("uxCredentialPanel"))
    End Sub

    <Theory>
    <InlineData(2, "Insufficient balance of Account number: 20213520003")>
    <InlineData(3, "You cannot perform fund transfer for Fixed Desposit type account.")>
    <InlineData(4, "Invalid type of account (From Account).")>
    Public Sub SubmitStopsAtAFromAccountThatCannotPay(ByVal row As Integer, ByVal message As String)
        Dim page As New PageSession(site)
        ' These checks come before the credential step: the entry panel stays and the credentials
        ' are never asked for.
        page.Post(row, "uxToAccountNumber", "30313520101", "uxamount", "100", "uxRemarks", "rent", "uxSubmit", "Submit")
        Assert.Equal(message, page.Board())
        Assert.True(page.Shows("uxEntryPanel"))
        Assert.False(page.Shows("uxCredentialPanel"))
    End Sub

    <Fact>
    Public Sub TransferMovesTheMoney()
        Dim fromBalance As Decimal = site.Balance("10113530002"), toBalance As Decimal = site.Balance("10113520201")
        ' The request's values go to the authentication service as XML: the query's "&" among them
        Dim page As New PageSession(site, "?menu=7&tab=2")
        ' Row 1 is the current account 10113530002.
        page.Post(1, "uxToAccountNumber", "10113520201", "uxamount", "250", "uxRemarks", "rent", "uxSubmit", "Submit")
        ' -1 because the grid is hidden while the credential panel shows.
        page.Post(-1, "uxLoginId", LoginId, "uxTranPwd", TranPwd, "uxSubmit", "Submit")

        Assert.Matches("^Fund transfered successfully\. Ref # \d+$", page.Board())
        Assert.True(page.Shows("uxEntryPanel"))
        Assert.False(page.Shows("uxCredentialPanel"))
        Assert.Equal("", page.Value("uxToAccountNumber"))
        Assert.Equal("", page.Value("uxamount"))
        ' The grid shows the new balance as "#0.00"; for example, 1234.50 − 250 appears as
        ' "984.50".
        Assert.Equal({"10113530002", (fromBalance - 250).ToString("#0.00")}, page.Grid()(1))
        ' FundTransferClient saves to the data file, so the change can be seen there.
        Assert.Equal(fromBalance - 250, site.Balance("10113530002"))
        Assert.Equal(toBalance + 250, site.Balance("10113520201"))
    End Sub

    <Theory>
    <InlineData("wrong", "100", "Please Check Transaction Login or Password..!")>
    <InlineData(TranPwd, "99999", "Insufficient balance in account 10113520001.")>
    <InlineData(TranPwd, "abc", "Conversion from string ""abc"" to type 'Decimal' is not valid.")>
    Public Sub TransferRefusedMovesNothing(ByVal pwd As String, ByVal amount As String, ByVal message As String)
        Dim before As DataSet = site.Data()
        Dim page As New PageSession(site)
        page.Post(0, "uxToAccountNumber", "30313520101", "uxamount", amount, "uxRemarks", "rent", "uxSubmit", "Submit")
        page.Post(-1, "uxLoginId", LoginId, "uxTranPwd", pwd, "uxSubmit", "Submit")

        Assert.Equal(message, page.Board())
        ' A refused transfer must neither add a Transfer row nor change either balance; row 0 is
        ' account 10113520001.
        Assert.Equal(before.Tables("Transfer").Rows.Count, site.Data().Tables("Transfer").Rows.Count)
        Assert.Equal(CDec(before.Tables("Account").Rows.Find("10113520001")("Balance")), site.Balance("10113520001"))
        Assert.Equal(CDec(before.Tables("Account").Rows.Find("30313520101")("Balance")), site.Balance("30313520101"))
    End Sub

    <Fact>
    Public Sub CancelClearsTheFormAndReturnsToEntry()
        Dim page As New PageSession(site)
        page.Post(0, "uxToAccountNumber", "30313520101", "uxamount", "100", "uxRemarks", "rent", "uxSubmit", "Submit")
        ' Cancel is posted from the credential panel, where no grid row is posted.
        page.Post(-1, "uxCancel", "Cancel")
        Assert.True(page.Shows("uxEntryPanel"))
        Assert.False(page.Shows("uxCredentialPanel"))
        Assert.Equal("", page.Value("uxToAccountNumber"))
        Assert.Equal("", page.Value("uxamount"))
    End Sub

    <Fact>
    Public Sub MessageIsGoneOnTheNextRequest()
        Dim page As New PageSession(site)
        ' An empty destination puts a message on the board.
        page.Post(0, "uxToAccountNumber", "", "uxGoToAc", "Go")
        Assert.NotNull(page.Board())
        ' A pager postback raises no message of its own, so any text still on the board would have
        ' to be the earlier one.
        page.Post(0, "__EVENTTARGET", Grid, "__EVENTARGUMENT", "Page$2")
        Assert.Null(page.Board())
    End Sub
End Class
