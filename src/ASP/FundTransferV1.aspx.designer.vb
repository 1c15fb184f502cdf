Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Public Class fundtransferv1_aspx
    Inherits Global.FundTransferV1

    Private Shared initialized As Boolean
    Private Shared Shadows fileDependencies As Object

    Public Sub New()
        Me.AppRelativeVirtualPath = "~/FundTransferV1.aspx"
        If Not initialized Then
            Dim dependencies(9) As String
            dependencies(0) = "~/UserControls/VerticalMenu.ascx"
            dependencies(1) = "~/HelpDesk.master"
            dependencies(2) = "~/UserControls/HorizontalMenu.ascx"
            dependencies(3) = "~/UserControls/HorizontalMenu.ascx.vb"
            dependencies(4) = "~/UserControls/VerticalMenu.ascx.vb"
            dependencies(5) = "~/FundTransferV1.aspx.vb"
            dependencies(6) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
            dependencies(7) = "~/FundTransferV1.aspx"
            dependencies(8) = "~/UserControls/PelraviaDatePicker.ascx"
            dependencies(9) = "~/HelpDesk.master.vb"
            fileDependencies = GetWrappedFileDependencies(dependencies)
            initialized = True
        End If
        Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    Private Function BuildCreditSelectRadio() As RadioButton
        Dim radio As New RadioButton()
        radio.TemplateControl = Me
        radio.ApplyStyleSheetSkin(Me)
        radio.ID = "uxCrselectrdo"
        radio.AutoPostBack = False
        DirectCast(radio, IAttributeAccessor).SetAttribute("onclick", "RadioCheck1(this);")
        radio.GroupName = "gridradio"
        Return radio
    End Function

    Private Function BuildAccountIdHidden() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        hidden.ID = "hidgridaccountId"
        AddHandler hidden.DataBinding, AddressOf AccountIdHidden_DataBinding
        Return hidden
    End Function

    Public Sub AccountIdHidden_DataBinding(sender As Object, e As EventArgs)
        Dim hidden As HiddenField = DirectCast(sender, HiddenField)
        hidden.Value = Convert.ToString(Me.Eval("AccountId"), CultureInfo.CurrentCulture)
    End Sub

    Private Function BuildFullAccountNumberHiddenInRow() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        hidden.ID = "uxFullAccountNumberHiddenInRow"
        AddHandler hidden.DataBinding, AddressOf FullAccountNumberHiddenInRow_DataBinding
        Return hidden
    End Function

    Public Sub FullAccountNumberHiddenInRow_DataBinding(sender As Object, e As EventArgs)
        Dim hidden As HiddenField = DirectCast(sender, HiddenField)
        hidden.Value = Convert.ToString(Me.Eval("FullAccountNumber"), CultureInfo.CurrentCulture)
    End Sub

    Private Function BuildAccountTypeCodeHiddenInRow() As HiddenField
        Dim hidden As New HiddenField()
        hidden.TemplateControl = Me
        hidden.ID = "uxAccountTypeCodeHiddenInRow"
        AddHandler hidden.DataBinding, AddressOf AccountTypeCodeHiddenInRow_DataBinding
        Return hidden
    End Function

    Public Sub AccountTypeCodeHiddenInRow_DataBinding(sender As Object, e As EventArgs)
        Dim hidden As HiddenField = DirectCast(sender, HiddenField)
        hidden.Value = Convert.ToString(Me.Eval("AccountTypeCode"), CultureInfo.CurrentCulture)
    End Sub

    Private Sub BuildCreditSelectTemplate(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        parser.AddParsedSubObject(BuildCreditSelectRadio())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        parser.AddParsedSubObject(BuildAccountIdHidden())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        parser.AddParsedSubObject(BuildFullAccountNumberHiddenInRow())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            "))
        parser.AddParsedSubObject(BuildAccountTypeCodeHiddenInRow())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
    End Sub

    Private Function BuildCreditSelectField() As TemplateField
        Dim field As New TemplateField()
        field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf BuildCreditSelectTemplate), Nothing)
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
        field.HeaderStyle.CssClass = "grid-1"
        Return field
    End Function

    Private Function BuildAccountNumberField() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Account Number"
        field.DataField = "FullAccountNumber"
        field.HeaderStyle.CssClass = "grid-1"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Left
        Return field
    End Function

    Private Function BuildAccountTypeField() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Account Type"
        field.DataField = "AccountType"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.HeaderStyle.CssClass = "grid-1"
        Return field
    End Function

    Private Function BuildBranchNameField() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Branch Name"
        field.DataField = "BranchName"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
        field.HeaderStyle.CssClass = "grid-1"
        Return field
    End Function

    Private Function BuildBalanceField() As BoundField
        Dim field As New BoundField()
        field.HeaderText = "Balance"
        field.DataField = "Balance"
        field.DataFormatString = "{0:#0.00}"
        field.HeaderStyle.CssClass = "grid-1"
        field.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
        field.ItemStyle.HorizontalAlign = HorizontalAlign.Center
        Return field
    End Function

    Private Function BuildCreditAccountGrid() As GridView
        Dim grid As New GridView()
        uxCreditAccountGrid = grid
        grid.ApplyStyleSheetSkin(Me)
        grid.ID = "uxCreditAccountGrid"
        grid.Width = New Unit(100, UnitType.Percentage)
        grid.AutoGenerateColumns = False
        grid.PageSize = 5
        grid.CellPadding = 2
        grid.AllowPaging = True
        grid.Columns.Add(BuildCreditSelectField())
        grid.Columns.Add(BuildAccountNumberField())
        grid.Columns.Add(BuildAccountTypeField())
        grid.Columns.Add(BuildBranchNameField())
        grid.Columns.Add(BuildBalanceField())
        Return grid
    End Function

    Private Function BuildCreditAccountNoLabel() As Label
        Dim label As New Label()
        uxlblCreditAccountNo = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxlblCreditAccountNo"
        label.Font.Bold = True
        Return label
    End Function

    Private Function BuildToAccountNumber() As TextBox
        Dim textBox As New TextBox()
        uxToAccountNumber = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "uxToAccountNumber"
        textBox.CssClass = "input"
        textBox.MaxLength = 11
        DirectCast(textBox, IAttributeAccessor).SetAttribute("OnChange", "checkvalidation();")
        Return textBox
    End Function

    Private Function BuildGoToAc() As Button
        Dim button As New Button()
        uxGoToAc = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "uxGoToAc"
        button.CssClass = "submit"
        button.Text = "Go"
        button.ValidationGroup = "to_account"
        Return button
    End Function

    Private Function BuildToAccountInfo() As Label
        Dim label As New Label()
        uxToAccountInfo = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxToAccountInfo"
        Return label
    End Function

    Private Function BuildToAccountNumberValidator() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        rfvtoAccountNumber = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "rfvtoAccountNumber"
        validator.ControlToValidate = "uxToAccountNumber"
        validator.Display = ValidatorDisplay.Dynamic
        validator.ErrorMessage = "Enter the  Account Number."
        Return validator
    End Function

    Private Function BuildAmount() As TextBox
        Dim textBox As New TextBox()
        uxamount = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "uxamount"
        textBox.CssClass = "input"
        DirectCast(textBox, IAttributeAccessor).SetAttribute("onKeyPress", "return MaskMoney(event);")
        textBox.AutoPostBack = False
        DirectCast(textBox, IAttributeAccessor).SetAttribute("OnChange", "CompareAmount();")
        Return textBox
    End Function

    Private Function BuildAmountValidator() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        uxreqamount = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "uxreqamount"
        validator.ControlToValidate = "uxamount"
        validator.Display = ValidatorDisplay.Dynamic
        validator.ErrorMessage = "Enter the Amount."
        Return validator
    End Function

    Private Function BuildRemarks() As TextBox
        Dim textBox As New TextBox()
        uxRemarks = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "uxRemarks"
        textBox.CssClass = "input"
        textBox.TextMode = TextBoxMode.MultiLine
        textBox.MaxLength = 500
        textBox.Height = New Unit(50, UnitType.Pixel)
        Return textBox
    End Function

    Private Function BuildRemarksValidator() As RequiredFieldValidator
        Dim validator As New RequiredFieldValidator()
        uxvReqRemarks = validator
        validator.ApplyStyleSheetSkin(Me)
        validator.ID = "uxvReqRemarks"
        validator.ControlToValidate = "uxRemarks"
        validator.Display = ValidatorDisplay.Dynamic
        validator.ErrorMessage = "Enter the Remarks."
        Return validator
    End Function

    Private Function BuildEntryPanel() As Panel
        Dim entryPanel As New Panel()
        uxEntryPanel = entryPanel
        entryPanel.TemplateControl = Me
        entryPanel.ApplyStyleSheetSkin(Me)
        entryPanel.ID = "uxEntryPanel"
        entryPanel.Width = New Unit(100, UnitType.Percentage)
        Dim parser As IParserAccessor = entryPanel
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                            <table class=""inner-table""  width=""100%"">" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                <td align=""left"" >Destination Account No:</td> </tr>" &
            vbCrLf & "                                <br />" &
            vbCrLf & "                                     <tr>" &
            vbCrLf & "                                 <td>" &
            vbCrLf & "                               "))
        parser.AddParsedSubObject(BuildCreditAccountGrid())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <br />" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                      <td>" &
            vbCrLf & "                                    "))
        parser.AddParsedSubObject(BuildCreditAccountNoLabel())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                      </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td>Account Number:<span style=""color: red"">*</span>" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildToAccountNumber())
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                                        "))
        parser.AddParsedSubObject(BuildGoToAc())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
        parser.AddParsedSubObject(BuildToAccountInfo())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                             "))
        parser.AddParsedSubObject(BuildToAccountNumberValidator())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                            " &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td>Amount:<span style=""color: red"">*</span>" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildAmount())
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                                                        "))
        parser.AddParsedSubObject(BuildAmountValidator())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td>Remarks:<span style=""color: red"">*</span>" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildRemarks())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                       "))
        parser.AddParsedSubObject(BuildRemarksValidator())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                            </table>" &
            vbCrLf & "                        "))
        Return entryPanel
    End Function

    Private Function BuildLoginId() As TextBox
        Dim textBox As New TextBox()
        uxLoginId = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "uxLoginId"
        textBox.CssClass = "input"
        textBox.Width = New Unit(200, UnitType.Pixel)
        textBox.MaxLength = 500
        textBox.Height = New Unit(25, UnitType.Pixel)
        Return textBox
    End Function

    Private Function BuildTranPwd() As TextBox
        Dim textBox As New TextBox()
        uxTranPwd = textBox
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "uxTranPwd"
        textBox.CssClass = "input"
        textBox.Width = New Unit(200, UnitType.Pixel)
        textBox.MaxLength = 500
        textBox.Height = New Unit(25, UnitType.Pixel)
        textBox.TextMode = TextBoxMode.Password
        Return textBox
    End Function

    Private Function BuildCredentialPanel() As Panel
        Dim credentialPanel As New Panel()
        uxCredentialPanel = credentialPanel
        credentialPanel.TemplateControl = Me
        credentialPanel.ApplyStyleSheetSkin(Me)
        credentialPanel.ID = "uxCredentialPanel"
        credentialPanel.Visible = False
        Dim parser As IParserAccessor = credentialPanel
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                            <table class=""inner-table"" >" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td align=""left"">" &
            vbCrLf & "                                        Your Online Banking User Name:<span style=""color: red"">*</span>" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td align=""left"">" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildLoginId())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                        <br />" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td align=""left"">" &
            vbCrLf & "                                        Transaction Password:<span style=""color: red"">*</span>" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td align=""left"">" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildTranPwd())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                            </table>" &
            vbCrLf & "                        "))
        Return credentialPanel
    End Function

    Private Function BuildAccNumberFordisplay() As TextBox
        Dim textBox As New TextBox()
        uxAccNumberFordisplay = textBox
        textBox.TemplateControl = Me
        textBox.ApplyStyleSheetSkin(Me)
        textBox.ID = "uxAccNumberFordisplay"
        textBox.MaxLength = 15
        textBox.AutoPostBack = False
        textBox.Font.Size = New FontUnit(New Unit(8, UnitType.Point))
        textBox.Height = New Unit(25, UnitType.Pixel)
        textBox.Width = New Unit(200, UnitType.Pixel)
        Return textBox
    End Function

    Private Function BuildGo() As Button
        Dim button As New Button()
        uxGo = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "uxGo"
        button.CssClass = "submit"
        button.Text = "Go"
        Return button
    End Function

    Private Function BuildClientAccountTitle() As Label
        Dim label As New Label()
        uxClientAccountTitle = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientAccountTitle"
        Return label
    End Function

    Private Function BuildClientName() As Label
        Dim label As New Label()
        uxClientName = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientName"
        label.Width = New Unit(272, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildBranchName() As Label
        Dim label As New Label()
        uxBranchName = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxBranchName"
        label.Width = New Unit(248, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientAddress1() As Label
        Dim label As New Label()
        uxClientAddress1 = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientAddress1"
        label.Width = New Unit(267, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientCity() As Label
        Dim label As New Label()
        uxClientCity = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientCity"
        Return label
    End Function

    Private Function BuildClientAddress2() As Label
        Dim label As New Label()
        uxClientAddress2 = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientAddress2"
        label.Width = New Unit(268, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientCountry() As Label
        Dim label As New Label()
        uxClientCountry = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientCountry"
        label.Width = New Unit(124, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientTelephone() As Label
        Dim label As New Label()
        uxClientTelephone = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientTelephone"
        label.Width = New Unit(150, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientMobile() As Label
        Dim label As New Label()
        uxClientMobile = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientMobile"
        Return label
    End Function

    Private Function BuildClientEmail() As Label
        Dim label As New Label()
        uxClientEmail = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientEmail"
        Return label
    End Function

    Private Function BuildDateOfBirth() As Label
        Dim label As New Label()
        uxDateOfBirth = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxDateOfBirth"
        Return label
    End Function

    Private Function BuildCurrency() As Label
        Dim label As New Label()
        uxCurrency = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxCurrency"
        label.Width = New Unit(267, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientNationality() As Label
        Dim label As New Label()
        uxClientNationality = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientNationality"
        label.Width = New Unit(136, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientAccountOpenDate() As Label
        Dim label As New Label()
        uxClientAccountOpenDate = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientAccountOpenDate"
        label.Width = New Unit(187, UnitType.Pixel)
        Return label
    End Function

    Private Function BuildClientBalance() As Label
        Dim label As New Label()
        uxClientBalance = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "uxClientBalance"
        Return label
    End Function

    Private Function BuildJointDetailLink() As LinkButton
        Dim link As New LinkButton()
        uxJointDetailLink = link
        link.ApplyStyleSheetSkin(Me)
        link.ID = "uxJointDetailLink"
        link.Font.Bold = True
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("[Joint]"))
        Return link
    End Function

    Private Function BuildNomineeDetailsLink() As LinkButton
        Dim link As New LinkButton()
        uxNomineeDetailsLink = link
        link.ApplyStyleSheetSkin(Me)
        link.ID = "uxNomineeDetailsLink"
        link.Font.Bold = True
        Dim parser As IParserAccessor = link
        parser.AddParsedSubObject(New LiteralControl("[Nominee]"))
        Return link
    End Function

    Private Function BuildAccountDetailPanel() As Panel
        Dim detailPanel As New Panel()
        uxAccountdetailPnl = detailPanel
        detailPanel.TemplateControl = Me
        detailPanel.ApplyStyleSheetSkin(Me)
        detailPanel.ID = "uxAccountdetailPnl"
        detailPanel.Visible = False
        Dim parser As IParserAccessor = detailPanel
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                            <table class=""inner-table"" cellpadding=""2"" cellspacing=""1"" width=""100%"">" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientAccountTitle())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientName())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""bold"">Branch Name" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildBranchName())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">Address-1:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientAddress1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""bold"">City:" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientCity())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">Address-2:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientAddress2())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""bold"">Country:" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientCountry())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">Telephone:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientTelephone())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""bold"">Mobile:" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientMobile())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">Email:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientEmail())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""bold"">Date Of Birth:" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildDateOfBirth())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">Currency:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildCurrency())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""bold"">Nationality:" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientNationality())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">Account Open-Date:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientAccountOpenDate())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td class=""bold"">Balance:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildClientBalance())
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                </tr>" &
            vbCrLf & "                                <tr>" &
            vbCrLf & "                                    <td class=""bold"">Details:" &
            vbCrLf & "                                    </td>" &
            vbCrLf & "                                    <td>" &
            vbCrLf & "                                        "))
        parser.AddParsedSubObject(BuildJointDetailLink())
        parser.AddParsedSubObject(BuildNomineeDetailsLink())
        parser.AddParsedSubObject(New LiteralControl("&nbsp;" & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & vbCrLf & vbCrLf & "                            </table>" & vbCrLf & "                        "))
        Return detailPanel
    End Function

    Private Function BuildSubmit() As Button
        Dim button As New Button()
        uxSubmit = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "uxSubmit"
        button.CssClass = "submit"
        button.Text = "Submit"
        Return button
    End Function

    Private Function BuildCancel() As Button
        Dim button As New Button()
        uxCancel = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "uxCancel"
        button.CssClass = "submit"
        button.Text = "Cancel"
        button.CausesValidation = False
        Return button
    End Function

    Private Function BuildFullAccountNumberHidden() As HiddenField
        Dim hidden As New HiddenField()
        uxFullAccountNumberHidden = hidden
        hidden.TemplateControl = Me
        hidden.ID = "uxFullAccountNumberHidden"
        Return hidden
    End Function

    Private Function BuildAccountTypeCodeHidden() As HiddenField
        Dim hidden As New HiddenField()
        uxAccountTypeCodeHidden = hidden
        hidden.TemplateControl = Me
        hidden.ID = "uxAccountTypeCodeHidden"
        Return hidden
    End Function

    Private Function BuildEntryModeHidden() As HiddenField
        Dim hidden As New HiddenField()
        uxEntryModeHidden = hidden
        hidden.TemplateControl = Me
        hidden.ID = "uxEntryModeHidden"
        Return hidden
    End Function

    Private Sub BuildContent(container As Control)
        Dim parser As IParserAccessor = container
        parser.AddParsedSubObject(BuildEntryPanel())
        parser.AddParsedSubObject(BuildCredentialPanel())
        parser.AddParsedSubObject(BuildAccNumberFordisplay())
        parser.AddParsedSubObject(BuildGo())
        parser.AddParsedSubObject(BuildAccountDetailPanel())
        parser.AddParsedSubObject(BuildSubmit())
        parser.AddParsedSubObject(BuildCancel())
        parser.AddParsedSubObject(BuildFullAccountNumberHidden())
        parser.AddParsedSubObject(BuildAccountTypeCodeHidden())
        parser.AddParsedSubObject(BuildEntryModeHidden())
        container.SetRenderMethodDelegate(New RenderMethod(AddressOf RenderContent))
    End Sub

    Private Sub RenderContent(writer As HtmlTextWriter, parameterContainer As Control)
        writer.Write(vbCrLf & vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        function RadioCheck1(source) {" & vbCrLf & vbCrLf & "       var gv = document.getElementById(""")
        writer.Write(uxCreditAccountGrid.ClientID)
        writer.Write(
            """);" &
            vbCrLf & "       var message = document.getElementById(""uxlblCreditAccountNo"");" &
            vbCrLf & "       var myvalue = source.value;" &
            vbCrLf & "               " &
            vbCrLf & "        var gridViewCtlId = ""uxCreditAccountGrid"";" &
            vbCrLf & "        var radioButtons =document.getElementsByTagName(""input"");" &
            vbCrLf & "         var k=0;" &
            vbCrLf & "        for(var x = 0; x < radioButtons.length; x++)" &
            vbCrLf & "        {" &
            vbCrLf & "        if(radioButtons[x].type==""radio"")" &
            vbCrLf & "            {  if(radioButtons[x].id.indexOf(gridViewCtlId) != -1)" &
            vbCrLf & "                {" &
            vbCrLf & "                k=k+1;" &
            vbCrLf & "                radioButtons[x].checked = radioButtons[x] == source;" &
            vbCrLf & "                if (radioButtons[x].checked)" &
            vbCrLf & "                    { document.getElementById('")
        writer.Write(uxlblCreditAccountNo.ClientID)
        writer.Write("').innerHTML = gv.rows[k].cells[1].innerHTML + "" "" + gv.rows[k].cells[2].innerHTML;" & vbCrLf & "              " & vbCrLf & "                    }" & vbCrLf & "                }" & vbCrLf & "            }" & vbCrLf & "        }" & vbCrLf & "        }" & vbCrLf & " " & vbCrLf & vbCrLf & vbCrLf & "     function checkvalidation ()" & vbCrLf & "     {" & vbCrLf & "       " & vbCrLf & "         if (document.getElementById('")
        writer.Write(uxamount.ClientID)
        writer.Write("').value =="""")" & vbCrLf & "         {" & vbCrLf & "             alert(""Please Enter the Account"");" & vbCrLf & "             return  false ;" & vbCrLf & "         }" & vbCrLf & "        " & vbCrLf & vbCrLf & "//         if (document.getElementById('")
        writer.Write(uxRemarks.ClientID)
        writer.Write(
            "').value ="""")" &
            vbCrLf & "//         {" &
            vbCrLf & "//            alert(""Please Enter the Remarks"");" &
            vbCrLf & "//            return false" &
            vbCrLf & "//         }" &
            vbCrLf & "         if (document.getElementById('")
        writer.Write(uxToAccountNumber.ClientID)
        writer.Write("').value =="""")" & vbCrLf & "         {" & vbCrLf & "            alert(""Please Enter the Account No For Transfer Amount"");" & vbCrLf & "            return  false ;" & vbCrLf & "         }" & vbCrLf & "         else " & vbCrLf & "         {" & vbCrLf & "     " & vbCrLf & "         " & vbCrLf & "          var gridView = document.getElementById('")
        writer.Write(uxCreditAccountGrid.ClientID)
        writer.Write("');" & vbCrLf & "          var Amount   = document.getElementById('")
        writer.Write(uxamount.ClientID)
        writer.Write(
            "');" &
            vbCrLf & "          var creditAmount = Amount.Value;" &
            vbCrLf & "          var Remark = document.getElementById('uxRemarks');" &
            vbCrLf &
            vbCrLf & "          var radio = gridView.getElementsByTagName(""input"");" &
            vbCrLf &
            vbCrLf & "          for (var i = 0; i < radio.length; i++) {" &
            vbCrLf & "              " &
            vbCrLf & "              // Loop through each checkbox." &
            vbCrLf & "              if (radio[i].type == 'radio' ) {" &
            vbCrLf &
            vbCrLf & "                  if (radio[i].checked == true) {" &
            vbCrLf &
            vbCrLf & "                      // If an item has been checked, then checked is = true." &
            vbCrLf & "                      checked = true" &
            vbCrLf & "                      break;" &
            vbCrLf & "                  }" &
            vbCrLf & "              }" &
            vbCrLf & "   " &
            vbCrLf & "          }" &
            vbCrLf &
            vbCrLf & "       " &
            vbCrLf & "             if (checked != true) {   // has anything been checked?" &
            vbCrLf & "                 alert(""Please select atleast one Account no For Credit"");" &
            vbCrLf & "                 return  false ;" &
            vbCrLf & "             }" &
            vbCrLf &
            vbCrLf & " " &
            vbCrLf & "         }" &
            vbCrLf & "    " &
            vbCrLf & "     }" &
            vbCrLf &
            vbCrLf & "     function CompareAmount()" &
            vbCrLf & "     {" &
            vbCrLf & "          var gridView = document.getElementById('")
        writer.Write(uxCreditAccountGrid.ClientID)
        writer.Write("');" & vbCrLf & "          var amount = parseFloat(document.getElementById('")
        writer.Write(uxamount.ClientID)
        writer.Write(
            "').value);" &
            vbCrLf & "          var radio = gridView.getElementsByTagName(""input"");" &
            vbCrLf & "          var k = 0;" &
            vbCrLf & "          for (var i = 0; i < radio.length; i++) {" &
            vbCrLf & "              if (radio[i].type == 'radio') {" &
            vbCrLf & "                  k = k + 1;" &
            vbCrLf & "                  if (radio[i].checked && amount > parseFloat(gridView.rows[k].cells[4].innerHTML)) {" &
            vbCrLf & "                      alert(""Insufficient balance of Account number: "" + gridView.rows[k].cells[1].innerHTML);" &
            vbCrLf & "                      return false;" &
            vbCrLf & "                  }" &
            vbCrLf & "              }" &
            vbCrLf & "          }" &
            vbCrLf & "     }" &
            vbCrLf & "    </script>" &
            vbCrLf & "    <div class=""ContainerDiv""  align=""left"" >" &
            vbCrLf & "        <fieldset>" &
            vbCrLf & "            <legend class=""SectionHeading"" >Fund Transfer </legend>" &
            vbCrLf & "            <table cellpadding=""2"" cellspacing=""5"" width=""100%"">" &
            vbCrLf & "                <tr>" &
            vbCrLf & "                    <td colspan=""2"">" &
            vbCrLf & "                        ")
        parameterContainer.Controls(0).RenderControl(writer)
        writer.Write(vbCrLf & "                        ")
        parameterContainer.Controls(1).RenderControl(writer)
        writer.Write(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr style=""display: none;"">" & vbCrLf & vbCrLf & vbCrLf & "                    <td>Account Number:<span style=""color: red"">*</span>" & vbCrLf & "                    </td>" & vbCrLf & "                    <td>" & vbCrLf & "                        ")
        parameterContainer.Controls(2).RenderControl(writer)
        writer.Write(vbCrLf & "                        ")
        parameterContainer.Controls(3).RenderControl(writer)
        writer.Write(
            vbCrLf & "                    </td>" &
            vbCrLf & "                </tr>" &
            vbCrLf & "                <tr>" &
            vbCrLf & "                    <td colspan=""2"">" &
            vbCrLf & "                        ")
        parameterContainer.Controls(4).RenderControl(writer)
        writer.Write(vbCrLf & "                        " & vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & vbCrLf & "                <tr>" & vbCrLf & "                    <td colspan=""2"" align=""center"">" & vbCrLf & "                        ")
        parameterContainer.Controls(5).RenderControl(writer)
        writer.Write(vbCrLf & "                        ")
        parameterContainer.Controls(6).RenderControl(writer)
        writer.Write(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "            " & vbCrLf & "        </fieldset>" & vbCrLf & "    </div>" & vbCrLf & "    ")
        parameterContainer.Controls(7).RenderControl(writer)
        writer.Write(vbCrLf & "    ")
        parameterContainer.Controls(8).RenderControl(writer)
        writer.Write(vbCrLf & "    ")
        parameterContainer.Controls(9).RenderControl(writer)
        writer.Write("    " & vbCrLf)
    End Sub

    Private Sub BuildControlTree(target As fundtransferv1_aspx)
        target.MasterPageFile = "~/HelpDesk.master"
        target.Title = "Untitled Page"
        target.Theme = "bank_theme1"
        'Mono validates every grid row's radio button, posted or not, and each row's radio is a group of its own
        target.EnableEventValidation = False
        InitializeCulture()
        AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildContent)))
        Dim parser As IParserAccessor = target
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
        AddWrappedFileDependencies(fileDependencies)
        Request.ValidateInput()
    End Sub

    Public Overrides Function GetTypeHashCode() As Integer
        Return 1330066983
    End Function
End Class
End Namespace
