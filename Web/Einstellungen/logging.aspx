<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="logging" Title="Log & Archivierung" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <table>
        <tr>
            <td colspan="3">
                <asp:Label ID="Label1" runat="server" Text="Hier können Sie Ihre Einstellungen für Log &amp; Archivierung bearbeiten"></asp:Label><br />
            </td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:Label ID="Label2" runat="server" Text="Logging:"></asp:Label></td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:CheckBox ID="cbLogKürzen" runat="server" Text="Logs verkürzen ab Größe" />
                <asp:TextBox ID="txtSize" runat="server" Width="112px"></asp:TextBox>KByte<br />
                <asp:CheckBox ID="cbDetail" runat="server" Text="Sender und Receiver Log detaillierter erstellen" Width="256px" /><br />
                <asp:Label ID="Label3" runat="server" Text="Logging Level:"></asp:Label><br />
                <asp:DropDownList ID="ddlLog" runat="server">
                    <asp:ListItem>Standard</asp:ListItem>
                    <asp:ListItem>Mittel</asp:ListItem>
                    <asp:ListItem>Detail</asp:ListItem>
                </asp:DropDownList>
                <asp:Button ID="btnOpen" runat="server" Text="Logs öffnen" /></td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:Label ID="Label4" runat="server" Text="Archivierung:"></asp:Label></td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:CheckBox ID="cbLogToday" runat="server" Text="Log von heute behalten" />
                <asp:CheckBox ID="cbActivateArchiving" runat="server" Text="Logarchivierung aktivieren und" />
                <asp:DropDownList ID="ddlTime" runat="server">
                    <asp:ListItem Value="1">täglich</asp:ListItem>
                    <asp:ListItem Value="7">wöchentlich</asp:ListItem>
                    <asp:ListItem Value="30">monatlich</asp:ListItem>
                </asp:DropDownList>
                ausführen<br />
                <asp:Button ID="btnArchiv" runat="server" Text="Logs archivieren" />
                <asp:Label ID="lblInfo" runat="server" ForeColor="Green"></asp:Label><br />
                <asp:Label ID="Label5" runat="server" Text="Archivierungsverzeichnis:"></asp:Label><br />
                <asp:TextBox ID="txtFolder" runat="server" Width="344px"></asp:TextBox><br />
                <asp:CheckBox ID="cbDelete" runat="server" Text="Logs nach der Archivierung löschen" /></td>
        </tr>
        <tr>
            <td colspan="3">
                <asp:Button ID="btnSave" runat="server" Text="übernehmen" /></td>
        </tr>
    </table>
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label>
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
            <asp:MenuItem NavigateUrl="~/Einstellungen/logging.aspx" Selected="True" Text="Log&amp;Archivierung" Value="Log&amp;Archivierung"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/network.aspx" Text="Netzwerk" Value="Netzwerk"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/MailArchiving.aspx" Text="EmailArchivierung" Value="Email Archivierung"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
