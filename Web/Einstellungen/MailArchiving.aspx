<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false"
    Inherits="Einstellungen_MailArchiving" Title="Email Archivierung" %>

<asp:Content ID="Content1" runat="server" contentplaceholderid="ContentPlaceHolder1">
    <fieldset >
        <legend>Einstellungen</legend>
        <div class="col_1">
        <table >
            <tr>
                <td style="height: 14px" valign="top">
                    <asp:Label ID="Label1" runat="server" Text="Hier können Sie Ihre Einstellung für die Archivierung der Emails bearbeiten"></asp:Label></td>
            </tr>
            <tr>
                <td colspan="3" style="height: 14px">
                    <asp:Label ID="Label2" runat="server" Text="Archivierung:"></asp:Label><br />
                    <br />
                    <asp:Button ID="btnArchive" runat="server" Text="Mails jetzt archivieren" />
                    <asp:CheckBox ID="cbKeepMails" runat="server" Text="Mails von heute behalten" /><br />
                    <br />
                    <asp:Label ID="Label3" runat="server" Text="Archivierungsverzeichnis:"></asp:Label><br />
                    <asp:TextBox ID="txtFolder" runat="server" Width="320px"></asp:TextBox><br />
                    <br />
                    <asp:CheckBox ID="cbActivate" runat="server" Text="Mailarchivierung aktivieren und" />&nbsp;<asp:DropDownList
                        ID="ddlTime" runat="server">
                        <asp:ListItem Value="1">täglich</asp:ListItem>
                        <asp:ListItem Value="7">wöchentlich</asp:ListItem>
                        <asp:ListItem Value="30">monatlich</asp:ListItem>
                    </asp:DropDownList>ausführen &nbsp;<br />
                    &nbsp;
                    <br />
                    <asp:CheckBox ID="cbDelete" runat="server" Text="Mails nach der Archivierung löschen" /></td>
            </tr>
            </td> </tr>
            
            <tr>
                <td colspan="3" style="height: 14px">
                <br />
                    &nbsp;</td>
            </tr>
            <tr>
                <td colspan="3" style="height: 14px">
                    <asp:Label ID="Label6" runat="server" Text="Statistik:"></asp:Label><br />
                    <br />
                    <asp:CheckBox ID="cbStatistik" runat="server" Text="Statistik für empfangene Mails jede Stunde aktualisieren (Reports.xml)" /></td>
            </tr>
            <tr>
                <td colspan="3" style="height: 14px">
                <br />
                    &nbsp;</td>
            </tr>
            <tr>
                <td colspan="3" style="height: 14px">
                    <asp:Button ID="btnSave" runat="server" Text="übernehmen" /></td>
            </tr>
        </table>
        <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label><br />
                    <asp:Label ID="lblInfo" runat="server" ForeColor="Green"></asp:Label></div>
    </fieldset>
    </div>
</asp:Content>
<asp:Content ID="Content2" runat="server" contentplaceholderid="ContentPlaceHolder2">
    <asp:Menu ID="MainMenu" Orientation="Horizontal" runat="server" Style="z-index: 100;
        left: 216px; position: absolute; top: 40px" StaticEnableDefaultPopOutImage="False"
        DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem
                        NavigateUrl="~/Einstellungen/Parser.aspx" Text="Parser" 
                        Value="Parser"></asp:MenuItem>
                    <asp:MenuItem NavigateUrl="~/Einstellungen/logging.aspx" Text="Log&amp;Archivierung"
                        Value="Log&amp;Archivierung"></asp:MenuItem>
                    <asp:MenuItem NavigateUrl="~/Einstellungen/network.aspx" Text="Netzwerk" Value="Netzwerk">
                    </asp:MenuItem>
                    <asp:MenuItem NavigateUrl="~/Einstellungen/MailArchiving.aspx" Selected="True" Text="EmailArchivierung"
                        Value="Email Archivierung"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
