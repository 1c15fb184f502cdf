Imports Pelravia.UserControls.MessageBox
Imports Pelravia.WebLibrary
Imports Pelravia.WebLibrary.PageHelper
Imports Pelravia.Bank.SessionHelper
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports MelleLio.WsHelpDesk.Proxy


Partial Class FundTransferV1
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Enum eEntryMode
        Entry = 1
        Credential = 2
    End Enum

    Public Enum ePeriodUnit
        Weeks = 67
        Days
        Months
        Years
    End Enum

    ''' <summary>
    ''' On the first request the page starts in Entry mode and loads the account grid. On every
    ''' request, a message board left visible on the master page is emptied and hidden, and then the
    ''' selected grid row is copied into the hidden fields.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Not IsPostBack Then
                'Make entry mode default as 1 which is enter mode, on submit change it to 2 which is membership crdential confirmation  mode
                uxEntryModeHidden.Value = eEntryMode.Entry
                BindAccountGrid()
            End If
            Dim divMesageBox As Control = Master.FindControl("uxMessageBoardDiv")
            If divMesageBox.Visible Then
                Dim message As System.Web.UI.WebControls.Label = CType(Master.FindControl("uxMessageBoard"), System.Web.UI.WebControls.Label)
                message.Text = String.Empty
                divMesageBox.Visible = False
            End If
            ' Runs on postbacks too, before the click handlers, so uxAccountTypeCodeHidden and
            ' uxFullAccountNumberHidden match the checked radio button when uxSubmit_Click reads
            ' them.
            checked_changed()
        Catch ex As Exception
            Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Visits every grid row, and each checked row overwrites both hidden fields, so the last
    ''' checked row wins. If no row is checked, the hidden fields keep the values they held before.
    ''' </summary>
    Sub checked_changed()
        Dim check As System.Web.UI.WebControls.RadioButton
        Dim i As Integer
        Dim fullAccountNumberInRow As HiddenField
        For i = 0 To uxCreditAccountGrid.Rows.Count - 1
            check = CType(uxCreditAccountGrid.Rows(i).Cells(0).FindControl("uxCrselectrdo"), RadioButton)
            fullAccountNumberInRow = CType(uxCreditAccountGrid.Rows(i).Cells(0).FindControl("uxFullAccountNumberHiddenInRow"), HiddenField)
            Dim accountTypeCodeInRow As HiddenField = CType(uxCreditAccountGrid.Rows(i).Cells(0).FindControl("uxAccountTypeCodeHiddenInRow"), HiddenField)

            If check.Checked Then
                uxFullAccountNumberHidden.Value = fullAccountNumberInRow.Value
                uxAccountTypeCodeHidden.Value = accountTypeCodeInRow.Value

            End If
        Next
    End Sub

    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCancel.Click
        Clear()
    End Sub

    ''' <summary>
    ''' Sends the trimmed credentials, the session id and a loginInfo XML built from the request's
    ''' server variables to AuthenticateTranPwd. It returns 1 when the first result table has any
    ''' row, and otherwise the Integer default of 0.
    ''' </summary>
    Public Function CheckTranPwd(ByVal UserName As String, ByVal Pwd As String) As Integer
        Dim ReturnCode As Integer

        Dim LoginInfoXmlElement As New System.Text.StringBuilder
        'if mac ip etc are passed then 
        LoginInfoXmlElement.Append("<loginInfo>")

        LoginInfoXmlElement.AppendFormat("<{0}>{1}</{0}>", "Mac", "")

        'Add Node for HTTP headers also 
        Dim ignoreList As New List(Of String)
        ignoreList.AddRange(New String() {"ALL_RAW", "ALL_HTTP", "HTTP_ACCEPT"})
        For iList As Integer = 0 To Request.ServerVariables.AllKeys.GetUpperBound(0)

            'Ignore the elements in the ignore list else they will get repeated & XML parsing error will raise
            If ignoreList.Contains(Request.ServerVariables.AllKeys(iList)) Then Continue For

            ' Name and value are both read by the same position iList, so they stay paired. Empty
            ' values are skipped. Only the value is escaped with SecurityElement.Escape; the key
            ' becomes the element name as it stands.
            If Not String.IsNullOrEmpty(Request.ServerVariables(iList)) Then LoginInfoXmlElement.AppendFormat("<{0}>{1}</{0}>", Request.ServerVariables.AllKeys(iList), System.Security.SecurityElement.Escape(Request.ServerVariables(iList)))
        Next

        'Clear the object reference to ignorelist
        ignoreList = Nothing

        LoginInfoXmlElement.Append("</loginInfo>")

        Dim dst As DataSet
        Dim auth As New MelleLio.WsHelpDesk.Proxy.AuthenticationClient

        ' The Finally closes the proxy even when the call throws, and the exception then reaches
        ' uxSubmit_Click's Catch, which shows its message.
        Try
            dst = auth.AuthenticateTranPwd(UserName.Trim, Pwd.Trim, Session.SessionID, LoginInfoXmlElement.ToString, 1)
        Finally
            auth.Close()
        End Try
        If dst.Tables(0).Rows.Count > 0 Then
            ReturnCode = 1
        End If
        Return ReturnCode
    End Function

    ''' <summary>
    ''' Submitting takes two postbacks. In Entry mode it validates, checks the from-account type and
    ''' swaps to the credential panel. In Credential mode it checks the type again, verifies the
    ''' transaction password and only then calls Transfer.
    ''' </summary>
    Protected Sub uxSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxSubmit.Click
        Dim FundTransferClient As MelleLio.WsHelpDesk.Proxy.FundTransferClient = Nothing
        Try
            'From account as of now allowed types of account
            If CDbl(uxEntryModeHidden.Value) = eEntryMode.Entry Then
                If Not validation() Then Exit Sub
                ' The from-account type code must be 1352 or 1353. Int32.Parse throws on an empty
                ' or non-numeric hidden value, and the Catch below shows that message.
                If (Int32.Parse(uxAccountTypeCodeHidden.Value) <> 1352) AndAlso (Int32.Parse(uxAccountTypeCodeHidden.Value) <> 1353) Then
                    Throw New ApplicationException("Invalid type of account (From Account).")
                End If

                uxEntryPanel.Visible = False
                uxCredentialPanel.Visible = True

                'Change the entry mode
                uxEntryModeHidden.Value = eEntryMode.Credential
            Else
                ' The type is checked again on this second postback because the hidden field is
                ' refreshed from the grid on every load.
                If (Int32.Parse(uxAccountTypeCodeHidden.Value) <> 1352) AndAlso (Int32.Parse(uxAccountTypeCodeHidden.Value) <> 1353) Then
                    Throw New ApplicationException("Invalid type of account (From Account).")
                End If

                Dim ReturnCode As Int32 = CheckTranPwd(uxLoginId.Text.Trim, uxTranPwd.Text.Trim())
                If ReturnCode = 1 Then


                    FundTransferClient = New MelleLio.WsHelpDesk.Proxy.FundTransferClient
                    ' Amount and remarks are passed as the raw text box strings. The returned
                    ' sequence number is shown to the user as the reference.
                    Dim TranSeqNo As Int32 = FundTransferClient.Transfer(uxFullAccountNumberHidden.Value, uxToAccountNumber.Text, uxamount.Text, uxRemarks.Text, 1)
                    Show("Fund transfered successfully. Ref # " & TranSeqNo.ToString)
                    ' Clear returns the page to Entry mode, and BindAccountGrid then fetches the
                    ' account list again and reselects the first row.
                    Clear()
                    BindAccountGrid()
                Else
                    Show("Please Check Transaction Login or Password..!")
                End If
            End If

        Catch ex As Exception
            Show(ex.Message)
        Finally
            ' The transfer proxy exists only when the password check reached the transfer step, so
            ' the Close is guarded against Nothing.
            If FundTransferClient IsNot Nothing Then
                FundTransferClient.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Puts the page back to its starting state: entry panel shown, credential panel hidden, mode
    ''' Entry, destination, amount, remarks and credential boxes emptied.
    ''' </summary>
    Sub Clear()
        ResetControls(eControlState.Text, uxRemarks, uxamount)
        ResetControls(eControlState.Enabled, uxSubmit)
        uxToAccountNumber.Text = ""
        uxToAccountInfo.Text = ""
        uxamount.Text = ""
        uxRemarks.Text = ""
        uxLoginId.Text = ""
        uxTranPwd.Text = ""
        uxEntryPanel.Visible = True
        uxCredentialPanel.Visible = False
        uxEntryModeHidden.Value = eEntryMode.Entry

    End Sub
    ''' <summary>
    ''' Asks the service for accounts keyed by the signed-in user id and Session("ParentLoginId").
    ''' The Finally closes the client even though Return runs inside the Try.
    ''' </summary>
    Function GetCreditAccounts() As Data.DataSet
        Dim authclient As New MelleLio.WsHelpDesk.Proxy.AuthenticationClient
        Try
            Return authclient.GetHdAccountsAndMenus(Pelravia.Bank.SessionHelper.User.UserId, Session("ParentLoginId"))
        Finally
            authclient.Close()
        End Try
    End Function
    ''' <summary>
    ''' Binds the service's Account table to the grid. When it has rows, the first grid row's radio
    ''' button is checked, so a selection exists before the first submit, and the third column of
    ''' the table's first row is shown in uxlblCreditAccountNo.
    ''' </summary>
    Sub BindAccountGrid()
        Dim dtCreditAccountNumber As Data.DataSet
        Dim dvAccountList As Data.DataView

        dtCreditAccountNumber = GetCreditAccounts()
        uxCreditAccountGrid.DataSource = dtCreditAccountNumber.Tables("Account")
        uxCreditAccountGrid.DataBind()

        Dim check As System.Web.UI.WebControls.RadioButton
        If uxCreditAccountGrid.Rows.Count > 0 Then
            check = CType(uxCreditAccountGrid.Rows(0).Cells(0).FindControl("uxCrselectrdo"), RadioButton)
            check.Checked = True
            uxlblCreditAccountNo.Text = dtCreditAccountNumber.Tables("Account").Rows(0)(2).ToString()
        End If
        ' Expects Session("HelpDesk_AccountList") to hold a DataSet with an Account table. If it
        ' is absent, the Tables access throws to the caller.
        Dim accountList As Data.DataSet = Session("HelpDesk_AccountList")

        dvAccountList = New Data.DataView(accountList.Tables("Account"))
        dvAccountList.RowFilter = String.Format("accounttypecode <>{0}  ", 75)

    End Sub
    ''' <summary>
    ''' For the checked row, fetches account details by SelectedAccountOrgElementId and the row's
    ''' hidden account id. It fails on type code 75 or a zero balance. Both checks run, so two
    ''' messages can appear. If an exception is caught, the Function falls through and returns the
    ''' Boolean default, False.
    ''' </summary>
    Public Function validation() As Boolean
        Try
            Dim client As MelleLio.WsHelpDesk.Proxy.ClientClient
            Dim ds As Data.DataSet
            Dim value_rtn As Boolean = True
            Dim check As System.Web.UI.WebControls.RadioButton
            For i As Integer = 0 To uxCreditAccountGrid.Rows.Count - 1
                check = CType(uxCreditAccountGrid.Rows(i).Cells(0).FindControl("uxCrselectrdo"), RadioButton)
                If (check.Checked) Then
                    Dim hidgridaccountId As HiddenField = CType(uxCreditAccountGrid.Rows(i).Cells(0).FindControl("hidgridaccountId"), HiddenField)
                    client = New MelleLio.WsHelpDesk.Proxy.ClientClient
                    Try
                        ds = client.GetAccountDetails(SelectedAccountOrgElementId, hidgridaccountId.Value)
                    Finally
                        client.Close()
                    End Try
                    ' Reads only the first row of the first table; an empty result throws into the
                    ' Catch below.
                    Dim acctype As Integer = ds.Tables(0).Rows(0)("AccountTypeCode")
                    If (acctype = 75) Then
                        Show("You cannot perform fund transfer for Fixed Desposit type account.")
                        value_rtn = False
                    End If
                    ' The balance comes from the rendered text of cell 4 of the row. Only a
                    ' balance that parses to exactly 0 fails this check.
                    If (Decimal.Parse(uxCreditAccountGrid.Rows(i).Cells(4).Text) = 0) Then
                        Show("Insufficient balance of Account number: " & uxCreditAccountGrid.Rows(i).Cells(1).Text)
                        value_rtn = False
                    End If


                End If

            Next i
            Return value_rtn
        Catch ex As Exception
            Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The onclick script is added only when ViewState("accountId") is set. For an id of 42 it
    ''' renders openmodaldialog('JointDetails.aspx?accountid=',42), with the id as a separate
    ''' argument.
    ''' </summary>
    Protected Sub uxJointDetailLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxJointDetailLink.Load
        'if ViewState("accountId") Is nothing then not creating script
        If Me.ViewState("accountId") <> Nothing Then
            uxJointDetailLink.Attributes.Add("onclick", String.Format("javascript:openmodaldialog('{0}',{1});return false;", "JointDetails.aspx?accountid=", Me.ViewState("accountId").ToString))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the joint-details link, pointing at NomineeDetails.aspx.
    ''' </summary>
    Protected Sub uxNomineeDetailsLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxNomineeDetailsLink.Load
        If Me.ViewState("accountId") <> Nothing Then
            uxNomineeDetailsLink.Attributes.Add("onclick", String.Format("javascript:openmodaldialog('{0}',{1});return false;", "NomineeDetails.aspx?accountid=", Me.ViewState("accountId").ToString))
        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed destination account and shows its client name and branch. The account's
    ''' type code must be 1352 or 1353, otherwise the message is "Invalid type of account." An empty
    ''' text box shows a prompt and makes no service call.
    ''' </summary>
    Protected Sub uxGoToAc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxGoToAc.Click
        Dim client As New MelleLio.WsHelpDesk.Proxy.ClientClient
        Dim ds As Data.DataSet

        Try
            uxToAccountInfo.Text = ""
            'Get The To account info

            If Not String.IsNullOrEmpty(uxToAccountNumber.Text) Then
                ds = client.GetAccountDetailsForFullAccountNumber(uxToAccountNumber.Text)
                ' When the type code is DBNull, both the type check and the display are skipped,
                ' so uxToAccountInfo stays empty. An empty result table throws here and is shown
                ' by the Catch.
                If Not ds.Tables(0).Rows(0)("AccountTypeCode").Equals(DBNull.Value) Then
                    If (Int32.Parse(ds.Tables(0).Rows(0)("AccountTypeCode")) <> 1352) AndAlso (Int32.Parse(ds.Tables(0).Rows(0)("AccountTypeCode")) <> 1353) Then
                        Throw New ApplicationException("Invalid type of account.")
                    End If

                    uxToAccountInfo.Text = String.Format("{0} (Branch: {1})", ds.Tables(0).Rows(0)("ClientName"), ds.Tables(0).Rows(0)("Name"))
                End If
            Else
                Show("Please Enter the Account Number")
            End If

        Catch ex As Exception
            Show(ex.Message)
        Finally
            ' The client is created when the method starts, so it is closed on every path,
            ' including the empty-input path that never calls it.
            client.Close()
            ds = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Each page change fetches the accounts again from the service rather than reusing a stored
    ''' copy. PageIndex is set before DataBind so the new page is the one rendered.
    ''' </summary>
    Protected Sub uxCreditAccountGrid_Pageindexchanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles uxCreditAccountGrid.PageIndexChanging
        uxCreditAccountGrid.PageIndex = e.NewPageIndex
        Dim dtCreditAccountNumber As Data.DataSet
        dtCreditAccountNumber = GetCreditAccounts()
        uxCreditAccountGrid.DataSource = dtCreditAccountNumber.Tables("Account")
        uxCreditAccountGrid.DataBind()

    End Sub
End Class
