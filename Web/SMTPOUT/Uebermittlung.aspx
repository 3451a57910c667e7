<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Untitled Page" Inherits="SMTPOUT_Uebermittlung" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:Label ID="Label1" runat="server" Text="Wiederholungsintervall (Minuten):" />
    <asp:Label ID="Label2" runat="server" Text="Anzahl der Versuche:" /><br />
    <asp:TextBox ID="txtMins" runat="server" />
    <asp:TextBox ID="txtAttempt" runat="server" /><br />
    <asp:Label ID="Label3" runat="server" Text="Nach wieviel Stunden neu versuchen:" />
    <asp:Label ID="Label4" runat="server" Text="Anzahl der globalen Versuche:" /><br />
    <asp:TextBox ID="txtHours" runat="server" />
    <asp:TextBox ID="txtGlobalAttempt" runat="server" /><br />
    <asp:Button ID="btnSave" runat="server" Text="übernehmen" />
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
            <asp:MenuItem NavigateUrl="~/SMTPOUT/smtpout.aspx" Text="Proxy" Value="Proxy" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Filter.aspx" Text="Filter" Value="Filter" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Whitelist.aspx" Text="Whitelist" Value="Whitelist" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Blacklist.aspx" Text="Blacklist" Value="Blacklist" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Sperrwoerter.aspx" Text="Sperrwörter" Value="Sperrwörter" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Members.aspx" Text="Mitglieder" Value="Mitglieder" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Relay.aspx" Text="Relay" Value="Relay" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Uebermittlung.aspx" Selected="True" Text="Übermittlung" Value="Übermittlung" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/DNSCache.aspx" Text="DNS Cache" Value="DNS Cache" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
