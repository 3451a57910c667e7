<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="network" Title="Netzwerkeinstellungen" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <table>
        <tr>
            <td>
                <asp:TextBox ID="txtPortPlugin" runat="server"></asp:TextBox></td>
            <td>
                <asp:Button ID="btnPortPlugin" runat="server" Text="Check Port" /></td>
            <td>
                <asp:Label ID="Label1" runat="server" Text="Zur Kommunikation mit dem Outlook Plugin"></asp:Label></td>
        </tr>
        <tr>
            <td>
                <asp:TextBox ID="txtPortAdmin" runat="server"></asp:TextBox></td>
            <td>
                <asp:Button ID="btnPortAdmin" runat="server" Text="Check Port" /></td>
            <td>
                <asp:Label ID="Label2" runat="server" Text="Verbindungsport für Remote-Administation eines Lanmetor Antispam Desktop"></asp:Label></td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:DropDownList ID="ddlIP" runat="server" Width="120px"></asp:DropDownList>
                <asp:CheckBox ID="cbIP" runat="server" Text="Alle IPs verwenden" /></td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:Button ID="btnSave" runat="server" Text="übernehmen" /></td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label><br />
                <asp:Label ID="lblInfo" runat="server" ForeColor="Green"></asp:Label></td>
        </tr>
    </table>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
    <asp:Menu ID="MainMenu" runat="server" Orientation="Horizontal" Style="z-index: 100;
        left: 216px; position: absolute; top: 40px" StaticEnableDefaultPopOutImage="False"
        DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem NavigateUrl="~/Einstellungen/Parser.aspx" Text="Parser" Value="Parser"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/logging.aspx" Text="Log&amp;Archivierung" Value="Log&amp;Archivierung"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/network.aspx" Selected="True" Text="Netzwerk" Value="Netzwerk"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/MailArchiving.aspx" Text="EmailArchivierung" Value="Email Archivierung"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
