<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Relay Restrictions" Inherits="Relay" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:Label ID="Label1" runat="server" Text="Wählen Sie welcher Computer über den virtuellen Server relayen darf:" /><br />
    <asp:CheckBoxList ID="cblRelay" runat="server" RepeatDirection="Horizontal" Width="288px">
        <asp:ListItem Text="Only the list below" />
        <asp:ListItem Text="All except the list below" />
    </asp:CheckBoxList>
    <asp:Label ID="Label2" runat="server" Text="Computers:" /><br />
    <asp:ListBox ID="lbIps" runat="server" Height="240px" Width="192px" /><br />
    <asp:RadioButton ID="rbOneCPU" runat="server" Enabled="False" Text="Ein Computer:" /><br />
    <asp:TextBox ID="txtIP" runat="server" Enabled="False" />
    <asp:Button ID="btnDNS" runat="server" Enabled="False" Text="DNS Lookup..." /><br />
    <asp:RadioButton ID="rbMoreCPU" runat="server" Text="Mehrere Computer:" /><br />
    <asp:Label ID="Label3" runat="server" Text="Subnet Adresse:" />
    <asp:Label ID="Label4" runat="server" Text="Subnet Mask:" /><br />
    <asp:TextBox ID="txtIP2" runat="server" Enabled="False" />
    <asp:TextBox ID="txtIP3" runat="server" Enabled="False" /><br />
    <asp:RadioButton ID="rbDomain" runat="server" Enabled="False" Text="Domäne" /><br />
    <asp:Label ID="Label5" runat="server" Text="Name:" /><br />
    <asp:TextBox ID="txtName" runat="server" Enabled="False" /><br />
    <asp:Button ID="btnAdd" runat="server" Enabled="False" Text="hinzufügen" />
    <asp:Button ID="btnRemove" runat="server" Text="löschen" /><br />
    <asp:CheckBox ID="CheckBox1" runat="server" Text="Erlaube allen Computern, welche sich erfolgreich auf den Relay angemeldet haben trotzdem Zugriff" />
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
    <asp:LinkButton ID="LinkButton1" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Proxy.aspx">Proxyeigenschaften</asp:LinkButton>
    <asp:LinkButton ID="LinkButton2" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Filter.aspx">Filtereigenschaften</asp:LinkButton>
    <asp:LinkButton ID="LinkButton3" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Whitelist.aspx">Whitelist</asp:LinkButton>
    <asp:LinkButton ID="LinkButton4" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Blacklist.aspx">Blacklist</asp:LinkButton>
    <asp:LinkButton ID="LinkButton5" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Members.aspx">Mitglieder</asp:LinkButton>
    <asp:LinkButton ID="LinkButton6" runat="server" Font-Bold="True" ForeColor="#396EAA" PostBackUrl="~/SMTPIN/Relay.aspx">Relay</asp:LinkButton>
</asp:Content>
