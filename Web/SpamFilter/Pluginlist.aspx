<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Pluginlist" Inherits="SpamFilter_Pluginlist" %>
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
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSMX.aspx" Text="DNSMX Entry Filter" Value="DNSMX Entry Filter" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSBlacklistFilter.aspx" Text="DNS Blacklist Filter" Value="DNS Blacklist Filter" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVPlugin" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None" BorderWidth="0px"
        CellPadding="2" PageSize="15" Width="120%" AllowPaging="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Es existieren keine Plugins.</asp:Label>
        </EmptyDataTemplate>
        <RowStyle CssClass="row1" HorizontalAlign="Left" />
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Left" />
        <PagerStyle Font-Size="Small" />
    </asp:GridView>
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
</asp:Content>
