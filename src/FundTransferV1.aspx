<%@ Page Language="vb" AutoEventWireup="false" CodeFile="FundTransferV1.aspx.vb" Inherits="FundTransferV1" MasterPageFile="~/HelpDesk.master" 
Theme="bank_theme1" Title="Untitled Page" %>

<%@ Register src="UserControls/PelraviaDatePicker.ascx" tagname="PelraviaDatePicker" tagprefix="uc1" %>

<asp:Content ContentPlaceHolderID="CPH_HelpDesk" ID="cphFund" runat="server" >

    <script type="text/javascript">
        function RadioCheck1(source) {

       var gv = document.getElementById("<% =uxCreditAccountGrid.ClientID %>");
       var message = document.getElementById("uxlblCreditAccountNo");
       var myvalue = source.value;
               
        var gridViewCtlId = "uxCreditAccountGrid";
        var radioButtons =document.getElementsByTagName("input");
         var k=0;
        for(var x = 0; x < radioButtons.length; x++)
        {
        if(radioButtons[x].type=="radio")
            {  if(radioButtons[x].id.indexOf(gridViewCtlId) != -1)
                {
                k=k+1;
                radioButtons[x].checked = radioButtons[x] == source;
                if (radioButtons[x].checked)
                    { document.getElementById('<%=uxlblCreditAccountNo.ClientID%>').innerHTML = gv.rows[k].cells[1].innerHTML + " " + gv.rows[k].cells[2].innerHTML;
              
                    }
                }
            }
        }
        }
 


     function checkvalidation ()
     {
       
         if (document.getElementById('<%=uxamount.ClientID%>').value =="")
         {
             alert("Please Enter the Account");
             return  false ;
         }
        

//         if (document.getElementById('<%=uxRemarks.ClientID%>').value ="")
//         {
//            alert("Please Enter the Remarks");
//            return false
//         }
         if (document.getElementById('<%=uxToAccountNumber.ClientID%>').value =="")
         {
            alert("Please Enter the Account No For Transfer Amount");
            return  false ;
         }
         else 
         {
     
         
          var gridView = document.getElementById('<%=uxCreditAccountGrid.ClientID%>');
          var Amount   = document.getElementById('<%=uxamount.ClientID%>');
          var creditAmount = Amount.Value;
          var Remark = document.getElementById('uxRemarks');

          var radio = gridView.getElementsByTagName("input");

          for (var i = 0; i < radio.length; i++) {
              
              // Loop through each checkbox.
              if (radio[i].type == 'radio' ) {

                  if (radio[i].checked == true) {

                      // If an item has been checked, then checked is = true.
                      checked = true
                      break;
                  }
              }
   
          }

       
             if (checked != true) {   // has anything been checked?
                 alert("Please select atleast one Account no For Credit");
                 return  false ;
             }

 
         }
    
     }

     function CompareAmount()
     {
          var gridView = document.getElementById('<%=uxCreditAccountGrid.ClientID%>');
          var amount = parseFloat(document.getElementById('<%=uxamount.ClientID%>').value);
          var radio = gridView.getElementsByTagName("input");
          var k = 0;
          for (var i = 0; i < radio.length; i++) {
              if (radio[i].type == 'radio') {
                  k = k + 1;
                  if (radio[i].checked && amount > parseFloat(gridView.rows[k].cells[4].innerHTML)) {
                      alert("Insufficient balance of Account number: " + gridView.rows[k].cells[1].innerHTML);
                      return false;
                  }
              }
          }
     }
    </script>
    <div class="ContainerDiv"  align="left" >
        <fieldset>
            <legend class="SectionHeading" >Fund Transfer </legend>
            <table cellpadding="2" cellspacing="5" width="100%">
                <tr>
                    <td colspan="2">
                        <asp:Panel ID="uxEntryPanel" runat="server" Width="100%">
                            <table class="inner-table"  width="100%">
                                <tr>
                                <td align="left" >Destination Account No:</td> </tr>
                                <br />
                                     <tr>
                                 <td>
                               <asp:GridView ID="uxCreditAccountGrid" runat="server" Width="100%" AutoGenerateColumns="false"
                                        PageSize="5" CellPadding="2" AllowPaging="true">
                                        <Columns>
                                            <asp:TemplateField HeaderStyle-HorizontalAlign="Center" HeaderStyle-CssClass="grid-1">
                                                <ItemTemplate>
                                                            <asp:RadioButton runat="server" ID="uxCrselectrdo" onclick="RadioCheck1(this);" AutoPostBack="false"
                                                                GroupName="gridradio" />
                                                            <asp:HiddenField ID="hidgridaccountId" runat="server" Value='<%#Convert.ToString(Eval("AccountId"))%>' />
                                                            <asp:HiddenField ID="uxFullAccountNumberHiddenInRow" runat="server" Value='<%#Convert.ToString(Eval("FullAccountNumber"))%>' />
                                                            <asp:HiddenField ID="uxAccountTypeCodeHiddenInRow" runat="server" Value='<%#Convert.ToString(Eval("AccountTypeCode"))%>' />
                                                        </ItemTemplate>
                                            </asp:TemplateField>
                                            <asp:BoundField HeaderText="Account Number" DataField="FullAccountNumber" HeaderStyle-CssClass="grid-1"
                                                HeaderStyle-HorizontalAlign="Left" ItemStyle-HorizontalAlign="Left" />
                                            <asp:BoundField HeaderText="Account Type" DataField="AccountType" HeaderStyle-CssClass="grid-1"
                                                HeaderStyle-HorizontalAlign="Left" />
                                            <asp:BoundField HeaderText="Branch Name" DataField="BranchName" HeaderStyle-CssClass="grid-1"
                                                HeaderStyle-HorizontalAlign="Left" />
                                            <asp:BoundField HeaderText="Balance" DataField="Balance" HeaderStyle-HorizontalAlign="Center"
                                                ItemStyle-HorizontalAlign="Center" HeaderStyle-CssClass="grid-1" DataFormatString="{0:#0.00}" />
                                        </Columns>
                                    </asp:GridView>
                                </td>
                                </tr>
                                <br />
                                <tr>
                                      <td>
                                    <asp:Label ID="uxlblCreditAccountNo" runat="server" Font-Bold="true"/>
                                      </td>
                                </tr>

                                <tr>
                                    <td>Account Number:<span style="color: red">*</span>
                                    </td>
                                    <td>
                                        <asp:TextBox ID="uxToAccountNumber" runat="server" CssClass="input" MaxLength="11"
                                             OnChange="checkvalidation();"></asp:TextBox> 
                                                        <asp:Button ID="uxGoToAc" runat="server" Text="Go" CssClass="submit" ValidationGroup="to_account" />
                                                        <asp:Label ID="uxToAccountInfo" runat="server" />
                                                             <asp:RequiredFieldValidator ID="rfvtoAccountNumber" runat="server" ControlToValidate="uxToAccountNumber"
                                            Display="Dynamic" ErrorMessage="Enter the  Account Number." />
                            
                                    </td>
                                </tr>
                                <tr>
                                    <td>Amount:<span style="color: red">*</span>
                                    </td>
                                    <td>
                                        <asp:TextBox ID="uxamount" runat="server" CssClass="input" onKeyPress="return MaskMoney(event);"
                                             AutoPostBack="false" OnChange="CompareAmount();"></asp:TextBox> 
                                                        <asp:RequiredFieldValidator ID="uxreqamount" runat="server" ControlToValidate="uxamount"
                                            Display="Dynamic" ErrorMessage="Enter the Amount." />
                                    </td>
                                </tr>
                                <tr>
                                    <td>Remarks:<span style="color: red">*</span>
                                    </td>
                                    <td>
                                        <asp:TextBox ID="uxRemarks" runat="server" CssClass="input" TextMode="MultiLine"
                                            MaxLength="500" Height="50px"></asp:TextBox>
                                                       <asp:RequiredFieldValidator ID="uxvReqRemarks" runat="server" ControlToValidate="uxRemarks"
                                            Display="Dynamic" ErrorMessage="Enter the Remarks." />
                                    </td>
                                </tr>
                            </table>
                        </asp:Panel>
                        <asp:Panel ID="uxCredentialPanel" runat="server" Visible="false">
                            <table class="inner-table" >
                                <tr>
                                    <td align="left">
                                        Your Online Banking User Name:<span style="color: red">*</span>
                                    </td>
                                    <td align="left">
                                        <asp:TextBox ID="uxLoginId" runat="server" CssClass="input" Width="200px" MaxLength="500"
                                            Height="25px"></asp:TextBox>
                                        <br />
                                    </td>
                                </tr>
                                <tr>
                                    <td align="left">
                                        Transaction Password:<span style="color: red">*</span>
                                    </td>
                                    <td align="left">
                                        <asp:TextBox ID="uxTranPwd" runat="server" CssClass="input" Width="200px" MaxLength="500"
                                            Height="25px" TextMode="Password"></asp:TextBox>
                                    </td>
                                </tr>
                            </table>
                        </asp:Panel>
                    </td>
                </tr>
                <tr style="display: none;">


                    <td>Account Number:<span style="color: red">*</span>
                    </td>
                    <td>
                        <asp:TextBox ID="uxAccNumberFordisplay" runat="server" Font-Size="8pt" Height="25px"
                            Width="200px" MaxLength="15" AutoPostBack="false"></asp:TextBox>
                        <asp:Button ID="uxGo" runat="server" Text="Go" CssClass="submit" />
                    </td>
                </tr>
                <tr>
                    <td colspan="2">
                        <asp:Panel ID="uxAccountdetailPnl" runat="server" Visible="false">
                            <table class="inner-table" cellpadding="2" cellspacing="1" width="100%">
                                <tr>
                                    <td class="bold">
                                        <asp:Label ID="uxClientAccountTitle" runat="server" />
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientName" runat="server" Width="272px" />
                                    </td>
                                    <td class="bold">Branch Name
                                    </td>
                                    <td>
                                        <asp:Label ID="uxBranchName" runat="server" Width="248px" />
                                    </td>
                                </tr>
                                <tr>
                                    <td class="bold">Address-1:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientAddress1" runat="server" Width="267px" />
                                    </td>
                                    <td class="bold">City:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientCity" runat="server" />
                                    </td>
                                </tr>
                                <tr>
                                    <td class="bold">Address-2:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientAddress2" runat="server" Width="268px" />
                                    </td>
                                    <td class="bold">Country:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientCountry" runat="server" Width="124px" />
                                    </td>
                                </tr>
                                <tr>
                                    <td class="bold">Telephone:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientTelephone" runat="server" Width="150px" />
                                    </td>
                                    <td class="bold">Mobile:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientMobile" runat="server" />
                                    </td>
                                </tr>
                                <tr>
                                    <td class="bold">Email:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientEmail" runat="server" />
                                    </td>
                                    <td class="bold">Date Of Birth:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxDateOfBirth" runat="server" />
                                    </td>
                                </tr>
                                <tr>
                                    <td class="bold">Currency:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxCurrency" runat="server" Width="267px" />
                                    </td>
                                    <td class="bold">Nationality:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientNationality" runat="server" Width="136px" />
                                    </td>
                                </tr>
                                <tr>
                                    <td class="bold">Account Open-Date:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientAccountOpenDate" runat="server" Width="187px" />
                                    </td>
                                    <td class="bold">Balance:
                                    </td>
                                    <td>
                                        <asp:Label ID="uxClientBalance" runat="server" />
                                    </td>
                                </tr>
                                <tr>
                                    <td class="bold">Details:
                                    </td>
                                    <td>
                                        <asp:LinkButton ID="uxJointDetailLink" runat="server" Font-Bold="true">[Joint]</asp:LinkButton><asp:LinkButton ID="uxNomineeDetailsLink" runat="server" Font-Bold="true">[Nominee]</asp:LinkButton>&nbsp;
                                    </td>
                                </tr>


                            </table>
                        </asp:Panel>
                        
                    </td>
                </tr>

                <tr>
                    <td colspan="2" align="center">
                        <asp:Button ID="uxSubmit" runat="server" Text="Submit" CssClass="submit" />
                        <asp:Button ID="uxCancel" runat="server" Text="Cancel" CssClass="submit" CausesValidation="false" />
                    </td>
                </tr>
            </table>
            
        </fieldset>
    </div>
    <asp:HiddenField ID="uxFullAccountNumberHidden" runat="server" />
    <asp:HiddenField ID="uxAccountTypeCodeHidden" runat="server" />
    <asp:HiddenField ID="uxEntryModeHidden" runat="server" />    
</asp:Content>
