<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Proxy" Inherits="Proxy" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:CheckBox ID="cbInboundGateway" runat="server" Text="SMTP Inbound Gateway aktivieren" Width="200px" /><br />
    <asp:Label ID="Label2" runat="server" Text="Max. Anzahl von Mails:" /><br />
    <asp:TextBox ID="txtAmount" runat="server" /><br />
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
            <asp:MenuItem NavigateUrl="~/SMTPIN/smtpin.aspx" Text="Allgemein" Value="Allgemein" />
            <asp:MenuItem NavigateUrl="~/SMTPIN/Proxy.aspx" Selected="True" Text="Proxy und Filter" Value="Zeitplanung" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
    <asp:LinkButton ID="LinkButton1" runat="server" Font-Bold="True" ForeColor="#396EAA" PostBackUrl="~/SMTPIN/Proxy.aspx">Proxyeigenschaften</asp:LinkButton>
    <asp:LinkButton ID="LinkButton2" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Filter.aspx">Filtereigenschaften</asp:LinkButton>
    <asp:LinkButton ID="LinkButton3" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Whitelist.aspx">Whitelist</asp:LinkButton>
    <asp:LinkButton ID="LinkButton4" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Blacklist.aspx">Blacklist</asp:LinkButton>
    <asp:LinkButton ID="LinkButton5" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Members.aspx">Mitglieder</asp:LinkButton>
    <asp:LinkButton ID="LinkButton6" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Relay.aspx">Relay</asp:LinkButton>
</asp:Content>
