<%@ Page Title="" Language="VB" MasterPageFile="~/HelpDesk.master" AutoEventWireup="false"
    Inherits="CorporateLoginUsers" Theme="bank_theme1" CodeFile="CorporateLoginUsers.aspx.vb" %>

<asp:Content ID="Content1" runat="server" ContentPlaceHolderID="CPH_HelpDesk">


    <asp:ValidationSummary ID="vldSummary" runat="server" DisplayMode="BulletList" ShowMessageBox="True"
        ShowSummary="False" HeaderText="Please refer following error(s)." />
    <asp:Label ID="uxMessageInfo" runat="server" Text="Label" Visible="false" Font-Bold="True"
        ForeColor="Red"></asp:Label>
    <table style="width: 100%; height: 100%" cellpadding="0" cellspacing="0">
        <tbody>
            <tr class="OraMainTitle">
                <td class="OraMainTitle" colspan="3" height="16" style="border-bottom-style: solid;
                    border-bottom-width: 1px; border-bottom-color: #336699">
                    Corporate Login Name And Password
                </td>
            </tr>
            <tr valign="top">
                <td class="OraMainTitle" style="border-bottom-style: solid; border-bottom-width: 1px;
                    border-bottom-color: #336699">
                </td>
            </tr>
            <tr valign="top">
                <td class="Content" width="100%" colspan="3" valign="top">
                    <table style="width: 100%" cellpadding="3" cellspacing="0" border="0" align="center">
                        <tbody>
                            <tr class="bg1">
                                <td nowrap>
                                    &nbsp;LoginName&nbsp;&nbsp;<span style="font-size: small; font-weight: bold; font-style: italic;
                                        color: #FF0066; font-family: Times New Roman;">All fields are mandatory</span>&nbsp;
                                    &lt;&lt;
                                </td>
                                <td>
                                    <asp:TextBox ID="uxLoginName" runat="server" Width="223px"></asp:TextBox>
                                    <asp:RequiredFieldValidator ID="uxvReqLoginName" runat="server" ControlToValidate="uxLoginName"
                                        ErrorMessage="*"></asp:RequiredFieldValidator>
                                </td>
                            </tr>
                            <tr class="bg2">
                                <td nowrap>
                                    &nbsp;Password&nbsp; &gt;&gt;
                                </td>
                                <td>
                                    <asp:TextBox ID="uxPassword" runat="server" Width="223px" TextMode="Password" MaxLength="50"></asp:TextBox>
                                    <asp:RequiredFieldValidator ID="uxvReqPassword" runat="server" ControlToValidate="uxPassword"
                                        ErrorMessage="*"></asp:RequiredFieldValidator>
                                </td>
                            </tr>
                            <tr class="bg1">
                                <td nowrap>
                                    &nbsp;Confirm&nbsp;Password&nbsp; &gt;&gt;
                                </td>
                                <td>
                                    <asp:TextBox ID="uxConfirmPassword" runat="server" Width="223px" TextMode="Password"
                                        MaxLength="50"></asp:TextBox>
                                    <asp:RequiredFieldValidator ID="uxvReqConfirmPassword" runat="server" ControlToValidate="uxConfirmPassword"
                                        ErrorMessage="*"></asp:RequiredFieldValidator>
                                </td>
                            </tr>
                            <tr class="bg2">
                                <td nowrap>
                                    &nbsp;Transaction&nbsp;Password&nbsp; &gt;&gt;
                                </td>
                                <td>
                                    <asp:TextBox ID="uxTranPass" runat="server" Width="223px" TextMode="Password" MaxLength="50"></asp:TextBox>
                                    <asp:RequiredFieldValidator ID="uxruxTranPass" runat="server" ControlToValidate="uxTranPass"
                                        ErrorMessage="*"></asp:RequiredFieldValidator>
                                </td>
                            </tr>
                            <tr class="bg1">
                                <td nowrap>
                                    &nbsp;Confirm&nbsp;Trans.&nbsp;PassWord&nbsp; &gt;&gt;
                                </td>
                                <td>
                                    <asp:TextBox ID="uxTranConfPass" runat="server" Width="223px" TextMode="Password"
                                        MaxLength="50"></asp:TextBox>
                                    <asp:RequiredFieldValidator ID="uxruxTranConfPass" runat="server" ControlToValidate="uxTranConfPass"
                                        ErrorMessage="*"></asp:RequiredFieldValidator>
                        </td>

                    </tr>

                    <tr class="bg2">

                        <td colspan="2" style="text-align: center" align="right">
                            <asp:Button ID="uxSubmit" runat="server" class="submit" Text="Submit" />
                            <asp:Button ID="uxCancel" runat="server" class="submit" Text="Cancel" CausesValidation="false" />
                                </td>
                            </tr>
                        </tbody>
                    </table>
                </td>
            </tr>
        </tbody>
    </table>
</asp:Content>
