<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Links Filter" Inherits="SpamFilter_Links" %>
<asp:Content ID="Content3" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:CheckBox ID="cbSearchHTMLWeblinks" runat="server" Text="Suche in HTML Seiten nach Werbelinks" /><br />
    <asp:Label ID="Label1" runat="server" Text="Bei mehr als " />
    <asp:TextBox ID="txtLinksAmount" runat="server" Width="48px" />
    <asp:Label ID="Label2" runat="server" Text="Links als SPAM markieren" /><br />
    <asp:CheckBox ID="cbSearchHTMLEmaillinks" runat="server" Text="Suche in HTML Emails nach Emaillinks" /><br />
    <asp:Label ID="Label3" runat="server" Text="Bei mehr als " />
    <asp:TextBox ID="txtLinksAmount2" runat="server" Width="48px" />
    <asp:Label ID="Label4" runat="server" Text="Links als SPAM markieren" /><br />
    <asp:CheckBox ID="cbSearchHTMLPics" runat="server" Text="Suche in HTML Emails nach externen Links zu Bildern" /><br />
    <asp:Label ID="Label5" runat="server" Text="Bei mehr als " />
    <asp:TextBox ID="txtMailAmount3" runat="server" Width="48px" />
    <asp:Label ID="Label6" runat="server" Text="Links als SPAM markieren" /><br />
    <asp:CheckBox ID="cbObjectTags" runat="server" Text='Suche in HTML Emails "Object Tags"  mit externem Links' /><br />
    <asp:Label ID="Label7" runat="server" Text="Spamwahrscheinlichkeit:" />
    <asp:TextBox ID="txtProbability" runat="server" Width="40px" />%<br />
    <asp:Button ID="Button1" runat="server" Text="übernehmen" />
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
            <asp:MenuItem NavigateUrl="~/SpamFilter/Links.aspx" Selected="True" Text="Links Filter" Value="Links Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/Charakter.aspx" Text="Charakterset Filter" Value="Charakterset Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/Attachment.aspx" Text="Attachment Filter" Value="Attachment Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSMX.aspx" Text="DNSMX Entry Filter" Value="DNSMX Entry Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSBlacklistFilter.aspx" Text="DNS Blacklist Filter" Value="DNS Blacklist Filter" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
