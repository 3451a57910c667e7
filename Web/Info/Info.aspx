<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" EnableSessionState="True" Inherits="Info" meta:resourcekey="PageResource1"
    Title="VMCSInfo" ValidateRequest="true" EnableViewState="true" Async="true" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <div style="float:left; margin-top: 0px;" align="center">
        <fieldset>
        <legend>Information</legend>
        <div style="width: 840px; overflow: auto; margin-top: 0px;" align="center">
        <table style="width: 100%">
            <tr>
                <td colspan="1">
                    <asp:Label ID="Label1" runat="server" Text="Lanmetor AntiSpam Server:" Width="192px"
                        meta:resourcekey="Label1Resource2"></asp:Label>
                </td>
                <td colspan="1">
                    <asp:Label ID="lbl1" runat="server" Text="Lanmetor AntiSpam Admin Version:" Width="192px"
                        meta:resourcekey="lbl1Resource1"></asp:Label>
                </td>
                <td colspan="1" style="vertical-align: top; text-align: left">
                    <asp:Label ID="lblAdmin" runat="server" meta:resourcekey="lblAdminResource1"></asp:Label>
                </td>
                <td colspan="1">
                    <asp:Label ID="lbl2" runat="server" Text="Lanmetor AntiSpam Server Version:" Width="192px"
                        meta:resourcekey="lbl2Resource1"></asp:Label>
                </td>
                <td colspan="1" style="vertical-align: top; text-align: left">
                    <asp:Label ID="lblServer" runat="server" meta:resourcekey="lblServerResource1"></asp:Label>
                </td>
                <td colspan="1">
                    <asp:Label ID="lbl3" runat="server" Text="Lanmetor Anitspam Plugins Version:" Width="192px"
                        meta:resourcekey="lbl3Resource1"></asp:Label>
                </td>
                <td colspan="1" style="vertical-align: top; text-align: left">
                    <asp:Label ID="lblPlugin" runat="server" meta:resourcekey="lblPluginResource1"></asp:Label>
                </td>
                <td colspan="1">
                    <asp:Label ID="lbl4" runat="server" Text="Lanmetor AntiSpam About Version:" Width="192px"
                        meta:resourcekey="lbl4Resource1"></asp:Label>
                </td>
                <td colspan="1" style="vertical-align: top; text-align: left">
                    <asp:Label ID="lblAbout" runat="server" meta:resourcekey="lblAboutResource1"></asp:Label>
                </td>
                <td colspan="1">
                    <asp:Label ID="Label10" runat="server" Text="Verfügbare Updates:" Width="112px"
                        meta:resourcekey="Label10Resource1"></asp:Label><br />
                    <br />
                </td>
            </tr>
            <tr>
                <td colspan="4">
                    <asp:GridView ID="GVUpdates" runat="server" AllowSorting="True" BorderColor="White"
                        BorderStyle="None" BorderWidth="0px" CellPadding="2" PageSize="5" Width="100%"
                        AllowPaging="True" meta:resourcekey="GVUpdatesResource1">
                        <RowStyle CssClass="row1" HorizontalAlign="Center" />
                        <Columns>
                            <asp:TemplateField meta:resourcekey="TemplateFieldResource1">
                                <ItemTemplate>
                                    <asp:CheckBox runat="server" ID="Check" meta:resourcekey="CheckResource1"></asp:CheckBox>
                                </ItemTemplate>
                            </asp:TemplateField>
                        </Columns>
                        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                        <EmptyDataTemplate>
                            <asp:Label ID="Label10" runat="server" Text="Label" meta:resourcekey="Label10Resource2">Keine neuen Updates verfügbar</asp:Label>
                        </EmptyDataTemplate>
                        <PagerStyle Font-Size="Small" />
                    </asp:GridView>
                    <br />
                </td>
            </tr>
            <tr>
                <td colspan="4">
                    <asp:Button ID="btnInstall" runat="server" Text="Install updates" 
                        meta:resourcekey="btnInstallResource1" /><br />
                </td>
            </tr>
            <tr>
                <td colspan="4">
                    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" 
                        meta:resourcekey="lblErrorResource1"></asp:Label>
                </td>
            </tr>
        </table>
    </div>
    </fieldset>
    </div>
</asp:Content>
