<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="DNS MX Entry Filter" Inherits="SpamFilter_DNSMX" %>
<asp:Content ID="Content3" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:CheckBox ID="cbMXRequest" runat="server" Text="Check Sender Email" /><br />
    <asp:Label ID="Label1" runat="server" Text="MX Request Timeout:" /><br />
    <asp:TextBox ID="txtRequest" runat="server" Width="56px" /><br />
    <asp:Label ID="Label2" runat="server" Text="Spam Wahrscheinlichkeit:" /><br />
    &nbsp;
    <asp:TextBox ID="txtPropability" runat="server" Width="56px" /><br />
    <asp:Button ID="Button1" runat="server" Text="übernehmen" Width="88px" />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
</asp:Content>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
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
            <asp:MenuItem NavigateUrl="~/SpamFilter/plugins.aspx" Text="RegExp Filter" Value="RegExp Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/Links.aspx" Text="Links Filter" Value="Links Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/Charakter.aspx" Text="Charakterset Filter" Value="Charakterset Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/Attachment.aspx" Text="Attachment Filter" Value="Attachment Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSMX.aspx" Selected="True" Text="DNSMX Entry Filter" Value="DNSMX Entry Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSBlacklistFilter.aspx" Text="DNS Blacklist Filter" Value="DNS Blacklist Filter" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
