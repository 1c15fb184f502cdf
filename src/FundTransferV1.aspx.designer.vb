Partial Public Class FundTransferV1

    '''<summary>
    '''uxCreditAccountGrid control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCreditAccountGrid As Global.System.Web.UI.WebControls.GridView

    '''<summary>
    '''uxlblCreditAccountNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxlblCreditAccountNo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxToAccountNumber control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxToAccountNumber As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxGoToAc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxGoToAc As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxToAccountInfo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxToAccountInfo As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''rfvtoAccountNumber control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rfvtoAccountNumber As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxamount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxamount As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxreqamount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxreqamount As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxRemarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxRemarks As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxvReqRemarks control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxvReqRemarks As Global.System.Web.UI.WebControls.RequiredFieldValidator

    '''<summary>
    '''uxEntryPanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxEntryPanel As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''uxLoginId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxLoginId As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxTranPwd control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxTranPwd As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxCredentialPanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCredentialPanel As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''uxAccNumberFordisplay control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxAccNumberFordisplay As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''uxGo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxGo As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxClientAccountTitle control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientAccountTitle As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxBranchName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxBranchName As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientAddress1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientAddress1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientCity control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientCity As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientAddress2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientAddress2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientCountry control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientCountry As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientTelephone control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientTelephone As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientMobile control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientMobile As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientEmail control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientEmail As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxDateOfBirth control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxDateOfBirth As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxCurrency control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCurrency As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientNationality control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientNationality As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientAccountOpenDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientAccountOpenDate As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxClientBalance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxClientBalance As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''uxJointDetailLink control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxJointDetailLink As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''uxNomineeDetailsLink control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxNomineeDetailsLink As Global.System.Web.UI.WebControls.LinkButton

    '''<summary>
    '''uxAccountdetailPnl control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxAccountdetailPnl As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''uxSubmit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxSubmit As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxCancel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxCancel As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''uxFullAccountNumberHidden control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxFullAccountNumberHidden As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''uxAccountTypeCodeHidden control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxAccountTypeCodeHidden As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''uxEntryModeHidden control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents uxEntryModeHidden As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(MyBase.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    '''<summary>
    '''Master property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Public Shadows ReadOnly Property Master() As Global.ASP.helpdesk_master
        Get
            Return CType(MyBase.Master, Global.ASP.helpdesk_master)
        End Get
    End Property
End Class
