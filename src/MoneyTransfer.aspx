<%@ Page Title="Untitled Page" Language="vb" AutoEventWireup="false" MasterPageFile="~/HelpDesk.master"
    Theme="bank_theme1" CodeFile="MoneyTransfer.aspx.vb" Inherits="MoneyTransfer" %>
<asp:Content ContentPlaceHolderID="CPH_HelpDesk" ID="Content1" runat="server">
    <table width="100%" align="center" cellpadding="5" cellspacing="2" border="0">
        <tr>
            <td align="center">
                <asp:RadioButtonList ID="uxRadio" AutoPostBack="true" runat="server" RepeatColumns="2">
                    <asp:ListItem Value="0" Selected="true">InterBank Fund Transfer</asp:ListItem>
                    <asp:ListItem Value="1">IntraBank Fund Transfer</asp:ListItem>
                </asp:RadioButtonList>
            </td>
        </tr>
    </table>
    <asp:MultiView ID="uxMultiview" runat="server">
        <asp:View ID="uxViewInterbank" runat="server">
        
            <table width="100%;">
                <tr class="bg2">
                    <td class="bold">
                        Account Number:
                    </td>
                    <td>
                        <asp:TextBox ID="uxInterAccNo" runat="server" Enabled="false" Width="300px" MaxLength="15"></asp:TextBox>
                    </td>
                </tr>
                <tr class="bg1">
                    <td class="bold">
                        Bank Name:
                    </td>
                    <td>
                        <asp:DropDownList ID="uxBank" runat="server" DataTextField="BankName" AppendDataBoundItems="True">
                            <asp:ListItem Value="0">Select</asp:ListItem>
                        </asp:DropDownList>
                    </td>
                </tr>
                <tr class="bg2">
                    <td class="bold">
                        IFSC Code:
                    </td>
                    <td>
                        <asp:TextBox ID="uxIfscCode" runat="server" MaxLength="11"></asp:TextBox>
                    </td>
                </tr>
                <tr class="bg1">
                    <td class="bold">
                        Beneficiary<span class="datafielderror"> * </span>:
                    </td>
                    <td>
                        <asp:TextBox ID="uxInterBenAccNo" runat="server" MaxLength="15" Width="300px"></asp:TextBox>
                    </td>
                </tr>
                <tr class="bg2">
                    <td class="bold">
                        Amount:
                    </td>
                    <td>
                        <asp:TextBox ID="uxInterAmount" onKeyPress="return MaskMoney(event);" runat="server" MaxLength="15" Width="300px"></asp:TextBox>
                    </td>
                </tr>
                <tr class="bg1">
                    <td class="bold">
                        Remarks:
                    </td>
                    <td>
                        <asp:TextBox ID="uxInterRemark" runat="server" Width="300px"></asp:TextBox>
                    </td>
                </tr>
                <tr class="bg2">
                    <td colspan="2" align="right">
                        <asp:Button ID="uxSaveInter" runat="server" Text="Transfer" CssClass="submit" CausesValidation="false" />
                        <asp:Button ID="uxCancelInter" runat="server" Text="Cancel" CssClass="submit" CausesValidation="false" />
                    </td>
                </tr>
            </table>
            </div>
        </asp:View>
        <asp:View ID="uxViewIntrabank" runat="server">
            <div>
                <table width="100%;">
                    <tr class="bg1">
                        <td class="bold">
                            Account Number:
                            <asp:RequiredFieldValidator ID="uxReqAccountNumber" ControlToValidate="uxAccountNumber"
                                ErrorMessage="*" runat="server"></asp:RequiredFieldValidator>
                        </td>
                        <td>
                            <asp:TextBox ID="uxAccountNumber" runat="server" MaxLength="15" Enabled="false"
                                Width="300px"></asp:TextBox>
                        </td>
                    </tr>
                    <tr class="bg2">
                        <td class="bold">
                            Branch:
                        </td>
                        <td>
                            <asp:DropDownList ID="uxBranch" runat="server" DataValueField="orgelementId" DataTextField="Name"
                                AppendDataBoundItems="True">
                                <asp:ListItem Value="0">Select Branch</asp:ListItem>
                            </asp:DropDownList>
                        </td>
                    </tr>
                    <tr class="bg1">
                        <td class="bold">
                            Beneficiary<span class="datafielderror"> * </span>:
                        </td>
                        <td>
                            <asp:DropDownList ID="uxBenAccNo" DataValueField="AccountId" DataTextField="AccountNumberWithHead"
                                AutoPostBack="true" runat="server" AppendDataBoundItems="True" Width="300px">
                                <asp:ListItem Value="0">Select</asp:ListItem>
                            </asp:DropDownList>
                        </td>
                    </tr>
                    <tr class="bg2">
                        <td class="bold">
                            Amount:
                            <asp:RequiredFieldValidator ID="uxReqAmount" ControlToValidate="uxAmount" ErrorMessage="*"
                                runat="server"></asp:RequiredFieldValidator>
                        </td>
                        <td>
                            <asp:TextBox ID="uxAmount" onKeyPress="return MaskMoney(event);" runat="server" MaxLength="15" Width="300px"></asp:TextBox>
                        </td>
                    </tr>
                    <tr class="bg1">
                        <td class="bold">
                            Remarks:
                        </td>
                        <td>
                            <asp:TextBox ID="uxRemarks" runat="server" Width="300px"></asp:TextBox>
                        </td>
                    </tr>
                    <tr>
                        <td colspan="2" align="right">
                            <asp:Button ID="uxSave" runat="server" CssClass="submit" Text="Transfer" />
                            <asp:Button ID="uxAddBen" runat="server" CssClass="submit" Text="Add Beneficiary" />
                            <asp:Button ID="uxCancel" runat="server" CssClass="submit" Text="Cancel" CausesValidation="false" />
                        </td>
                    </tr>
                </table>
            </div>
        </asp:View>
    </asp:MultiView>
</asp:Content>
