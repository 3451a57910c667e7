<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Untitled Page" Inherits="SpamFilter_badkeylist" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVBad" runat="server" AllowPaging="True" AllowSorting="True" BorderColor="White" BorderStyle="None"
        BorderWidth="0px" CellPadding="2" PageSize="15" Width="99%" style="text-align: left">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Sie haben keine Mails von denen Sie lernen könnten.</asp:Label>
        </EmptyDataTemplate>
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
                    <asp:CheckBox ID="Check" runat="server" />
                </ItemTemplate>
            </asp:TemplateField>
        </Columns>
        <RowStyle CssClass="row1" HorizontalAlign="Center" />
        <PagerStyle Font-Size="Small" />
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
    </asp:GridView>
    <asp:Button ID="Button1" runat="server" Text="OK" Width="56px" />
    <asp:Button ID="Button2" runat="server" Text="Abbruch" />
    <asp:Label ID="lblNumber" runat="server" ForeColor="RoyalBlue" />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
    &nbsp;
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
            <asp:MenuItem NavigateUrl="~/SpamFilter/goodkeylist.aspx" Text="Good Keylist" Value="Good Keylist" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/badkeylist.aspx" Selected="True" Text="Bad Keylist" Value="Bad Keylist" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/vergleich.aspx" Text="Vergleich" Value="Vergleich" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
