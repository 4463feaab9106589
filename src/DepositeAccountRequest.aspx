<%@ Page Title="" Language="VB" AutoEventWireup="false" MasterPageFile="~/HelpDesk.master" Inherits="DepositeAccountRequest" CodeFile="DepositeAccountRequest.aspx.vb" Theme="bank_theme1" %>

<asp:Content ContentPlaceHolderID="CPH_HelpDesk" runat="server">
    <div class="row">
        <div class="col-sm-12 bold">
            <div class="">
                <fieldset class="scheduler-border">
                    <div>
                        <table class="table table-bordered" style="margin-bottom: 0">
                            <tr class="bg1">
                                <td colspan="2">
                                    <asp:Label ID="uxMessageInfo" runat="server" Text="Label" Visible="False" Font-Bold="True" ForeColor="Red"></asp:Label>
                                </td>

                            </tr>
                            <tr class="bg2">
                                <td class="bold" style="text-align: left; width: 200px">
                                    <asp:Literal ID="uxLoanTypeLiteral" runat="server" Text='Deposit Type:'></asp:Literal><span
                                        style="color: #ff0000" __designer:mapid="22">*</span>
                                </td>
                                <td style="text-align: left">
                                    <asp:DropDownList ID="uxDepositeType" runat="server" CssClass="form-control" CausesValidation="true"
                                        EnableTheming="true" Font-Bold="true" AppendDataBoundItems="True" AutoPostBack="True">
                                        <asp:ListItem Value="0" Selected="True">Select</asp:ListItem>

                                    </asp:DropDownList>
                                </td>
                            </tr>
                            <tr class="bg1">
                                <td class="bold" style="text-align: left; width: 200px">
                                    <asp:Literal ID="Literal1" runat="server" Text='Currency :'></asp:Literal><span style="color: red">*</span>
                                </td>
                                <td style="text-align: left">
                                    <asp:DropDownList ID="uxCurrencyType" runat="server" CssClass="form-control" CausesValidation="true"
                                        EnableTheming="true" Font-Bold="true"
                                        AppendDataBoundItems="True" AutoPostBack="True">
                                        <asp:ListItem Selected="True" Value="0">Select</asp:ListItem>
                                    </asp:DropDownList>
                                </td>
                            </tr>
                            

                            <tr id="uxAccFreqRow" runat="server" class="bg2" visible="False">
                                <td class="bold" style="text-align: left; width: 250px">
                                    <asp:Literal ID="Literal2" runat="server" Text='Account Statement Frequency :'></asp:Literal><span style="color: red">*</span>
                                </td>
                                <td style="text-align: left">
                                    <asp:DropDownList ID="uxAccStatementFrequency" runat="server" CssClass="form-control" CausesValidation="true"
                                        EnableTheming="true" Font-Bold="true" AppendDataBoundItems="True">
                                        <asp:ListItem Value="0" Selected="True">Select</asp:ListItem>
                                    </asp:DropDownList>
                                </td>
                            </tr>

                            <tr id="uxLinkAccRow" runat="server" class="bg2" visible="False">
                                <td class="bold" style="text-align: left; width: 250px">
                                    <asp:Literal ID="Literal5" runat="server" Text='Link Checking Account:'></asp:Literal><span style="color: red">*</span>
                                </td>
                                <td style="text-align: left">
                                    <asp:DropDownList ID="uxLinkCheckingAccount" runat="server" CssClass="form-control" CausesValidation="true"
                                        EnableTheming="true" Font-Bold="true" AppendDataBoundItems="True">
                                        <asp:ListItem Value="0" Selected="True">Select</asp:ListItem>
                                    </asp:DropDownList>
                                </td>
                            </tr>

                            <tr id="uxPeriodRow" runat="server" class="bg2" visible="False">
                                <td class="bold">Period in Months:<span style="color: red">*</span>
                                </td>
                                <td>
                                    <asp:TextBox ID="uxPeriodInMonths" runat="server" CssClass="form-control" MaxLength="3"></asp:TextBox>
                                </td>
                            </tr>

                            <tr id="uxDepAmountRow" runat="server" class="bg2" visible="False">
                                <td class="bold">Deposit Amount:<span style="color: red">*</span>
                                </td>
                                <td>
                                    <asp:TextBox ID="uxDepositAmount" runat="server" CssClass="form-control" MaxLength="20"></asp:TextBox>
                                </td>
                            </tr>

                            <tr class="bg2">
                                <td class="bold" style="text-align: left; width: 200px">
                                    <asp:Literal ID="Literal3" runat="server" Text='Remarks :'></asp:Literal>
                                </td>
                                <td style="text-align: left">
                                    <asp:TextBox ID="uxRemarks" runat="server" Width="600px" Style="margin-bottom: -15px;" TextMode="MultiLine" MaxLength="500" CssClass="form-control"></asp:TextBox>
                                </td>
                            </tr>
                            <tr>
                                <td></td>
                            </tr>
                            <tr id="uxChequebookRow" runat="server" class="bg2" visible="False">

                                <td colspan="2" class="bold" style="text-align: left; width: 200px">
                                    <asp:CheckBox ID="uxChequeBookrequired" runat="server" Text="Is Check Book Required?" />

                                </td>
                            </tr>
                            <tr class="bg2">

                                <td colspan="2" style="text-align: right;">
                                    <asp:Button ID="uxSave" runat="server" Text="Submit" CssClass="btn btn-default" />
                                    <asp:Button ID="uxUpdate" runat="server" Text="Update" CssClass="btn btn-default" />
                                    <asp:Button ID="uxDelete" runat="server" Text="Delete" CssClass="btn btn-default" CausesValidation="False" />
                                    <asp:Button ID="uxCancel" runat="server" Text="Cancel" CssClass="btn btn-default" CausesValidation="False" />
                                </td>
                            </tr>
                        </table>
                    </div>
                </fieldset>
            </div>
        </div>
    </div>
</asp:Content>
