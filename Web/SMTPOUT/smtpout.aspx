<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Proxy" Inherits="SMTPOUT_smtpout" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:CheckBoxList ID="CBLOptions" runat="server" AutoPostBack="True">
        <asp:ListItem Text="SMTP Outbound gateway aktivieren" />
        <asp:ListItem Text="Domänen Authentifizierung aktivieren" />
        <asp:ListItem Text="Statt Computername spezielle IP verwenden" />
    </asp:CheckBoxList>
    <asp:Label ID="Label1" runat="server" Text="Port:" /><br />
    <asp:TextBox ID="txtPort" runat="server" /><br />
    <asp:Label ID="Label2" runat="server" Text="IP-Adresse:" /><br />
    <asp:TextBox ID="txtIP" runat="server" /><br />
    <asp:CheckBox ID="CBAuth" runat="server" Text="SMTP Authentifizierung aktivieren" AutoPostBack="True" /><br />
    <asp:CheckBox ID="CBCram" runat="server" Text="CRAM MD5" />
    &nbsp; &nbsp;
    <asp:CheckBox ID="CBPlain" runat="server" Text="Login Plain" /><br />
    <asp:Label ID="Label3" runat="server" Text="Benutzer:" />
    <asp:Label ID="Label4" runat="server" Text="Passwort:" /><br />
    <asp:TextBox ID="txtUser" runat="server" />
    <asp:TextBox ID="txtPass" runat="server" /><br />
    <asp:Label ID="Label5" runat="server" Text="Domäne:" /><br />
    <asp:TextBox ID="txtDomain" runat="server" /><br />
    <asp:CheckBox ID="CBSmart" runat="server" Text="Smarthost aktivieren" AutoPostBack="True" /><br />
    <asp:Label ID="Label6" runat="server" Text="Smarthost:" /><br />
    <asp:TextBox ID="txtHost" runat="server" /><br />
    <asp:Label ID="Label7" runat="server" Text="Port:" /><br />
    <asp:TextBox ID="txtPort2" runat="server" /><br />
    <asp:CheckBox ID="CBAuth2" runat="server" Text="SMTP Authentifizierung" AutoPostBack="True" /><br />
    <asp:Label ID="Label8" runat="server" Text="Methode:" /><br />
    <asp:DropDownList ID="ddlMethode" runat="server">
        <asp:ListItem Text="NoLogin" />
        <asp:ListItem Text="CramMD5" />
        <asp:ListItem Text="AuthLogin" />
        <asp:ListItem Text="LoginPlain" />
        <asp:ListItem Text="NTLM" />
    </asp:DropDownList><br />
    <asp:Label ID="Label9" runat="server" Text="Benutzer:" /><br />
    <asp:TextBox ID="txtUser2" runat="server" /><br />
    <asp:Label ID="Label10" runat="server" Text="Passwort:" /><br />
    <asp:TextBox ID="txtPass2" runat="server" /><br />
    <asp:Button ID="btnTest" runat="server" Text="SMTP Einstellungen testen" Width="176px" /><br />
    <asp:Label ID="lblInfo" runat="server" /><br />
    <asp:Button ID="btnSave" runat="server" Text="übernehmen" Width="136px" />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2"
        Orientation="Horizontal" StaticEnableDefaultPopOutImage="False" Style="z-index: 100;
        left: 216px; position: absolute; top: 40px">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/smtpout.aspx" Selected="True" Text="Proxy" Value="Proxy" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Filter.aspx" Text="Filter" Value="Filter" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Whitelist.aspx" Text="Whitelist" Value="Whitelist" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Blacklist.aspx" Text="Blacklist" Value="Blacklist" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Sperrwoerter.aspx" Text="Sperrwörter" Value="Sperrwörter" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Members.aspx" Text="Mitglieder" Value="Mitglieder" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Relay.aspx" Text="Relay" Value="Relay" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Uebermittlung.aspx" Text="Übermittlung" Value="Übermittlung" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/DNSCache.aspx" Text="DNS Cache" Value="DNS Cache" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
