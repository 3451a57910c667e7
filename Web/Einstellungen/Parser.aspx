<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="Parser" Title="Parsereinstellungen" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <table>
        <tr>
            <td colspan="4">
                <asp:Label ID="Label1" runat="server" Text="Wählen Sie hier welche Felder des Email Headers ausgewertet werden sollen und setzen Sie die Timeouts für die Verbindung"></asp:Label><br />
            </td>
        </tr>
        <tr>
            <td colspan="4">
                <asp:CheckBoxList ID="CBLFilter1" runat="server" Width="631px" RepeatColumns="3">
                    <asp:ListItem>To</asp:ListItem>
                    <asp:ListItem>CC</asp:ListItem>
                    <asp:ListItem>Bcc</asp:ListItem>
                    <asp:ListItem>X-Rcpt-To</asp:ListItem>
                    <asp:ListItem>X-Envelope-To</asp:ListItem>
                    <asp:ListItem>X-Recipient</asp:ListItem>
                    <asp:ListItem>X-To</asp:ListItem>
                    <asp:ListItem>Delivered-To</asp:ListItem>
                    <asp:ListItem>Envelope-To</asp:ListItem>
                    <asp:ListItem>X-Original-To</asp:ListItem>
                    <asp:ListItem>Received</asp:ListItem>
                    <asp:ListItem>X-LYRIS</asp:ListItem>
                </asp:CheckBoxList>
            </td>
        </tr>
        <tr>
            <td colspan="4">
                <asp:Label ID="Label2" runat="server" Text="Timeouts:"></asp:Label></td>
        </tr>
        <tr>
            <td>
                <asp:Label ID="Label3" runat="server" Text="POP3 Timeout:" Width="80px"></asp:Label><br />
                <asp:TextBox ID="txtpop3Timeout" runat="server"></asp:TextBox></td>
            <td colspan="3">
                <asp:Label ID="Label6" runat="server" Text="Zeit bis Server antwortet"></asp:Label></td>
        </tr>
        <tr>
            <td>
                <asp:Label ID="Label4" runat="server" Text="SMTP Timeout:" Width="80px"></asp:Label><br />
                <asp:TextBox ID="txtSMTPTimeout" runat="server"></asp:TextBox></td>
            <td colspan="3">
                <asp:Label ID="Label7" runat="server" Text="Zeit bis Server antwortet"></asp:Label></td>
        </tr>
        <tr>
            <td>
                <asp:Label ID="Label5" runat="server" Text="POP3 Connection Timeout:" Width="152px"></asp:Label><br />
                <asp:TextBox ID="txtConnTimeout" runat="server"></asp:TextBox></td>
            <td colspan="3">
                <asp:Label ID="Label8" runat="server" Text="Wartezeit nach Internet-Verbindungsanfrage"></asp:Label></td>
        </tr>
        <tr>
            <td colspan="4">
                <asp:Button ID="btnsave" runat="server" Text="übernehmen" /></td>
        </tr>
        <tr>
            <td colspan="4">
                <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label></td>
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
            <asp:MenuItem NavigateUrl="~/Einstellungen/Parser.aspx" Selected="True" Text="Parser" Value="Parser"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/logging.aspx" Text="Log&amp;Archivierung" Value="Log&amp;Archivierung"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/network.aspx" Text="Netzwerk" Value="Netzwerk"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/Einstellungen/MailArchiving.aspx" Text="EmailArchivierung" Value="Email Archivierung"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
