<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Vergleich" Inherits="SpamFilter_vergleich" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVVergleich" runat="server" AllowSorting="True" AutoGenerateColumns="False" BorderColor="White"
        BorderStyle="None" BorderWidth="0px" CellPadding="2" PageSize="15" Width="100%" AllowPaging="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">0 gleiche Einträge</asp:Label>
        </EmptyDataTemplate>
        <Columns>
            <asp:BoundField DataField="Sperrwort" HeaderText="Sperrwort" ReadOnly="True" SortExpression="Id" />
            <asp:BoundField DataField="GOOD#" HeaderText="GOOD#" SortExpression="Description" />
            <asp:BoundField DataField="BAD#" HeaderText="BAD#" SortExpression="ManagerUserName" />
            <asp:BoundField DataField="GOOD%" HeaderText="GOOD%" ReadOnly="True" SortExpression="ActualDuration" />
            <asp:BoundField DataField="BAD%" HeaderText="BAD%" ReadOnly="True" SortExpression="ActualDuration" />
        </Columns>
        <RowStyle CssClass="row1" HorizontalAlign="Center" />
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
        <PagerStyle Font-Size="Small" />
    </asp:GridView>
    <asp:Button ID="btnDeleteWhite" runat="server" Text="aus Good-Liste entfernen" />
    <asp:Button ID="btnDeleteBlack" runat="server" Text="aus Bad-Liste entfernen" />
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
            <asp:MenuItem NavigateUrl="~/SpamFilter/goodkeylist.aspx" Text="Good Keylist" Value="Good Keylist" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/badkeylist.aspx" Text="Bad Keylist" Value="Bad Keylist" />
            <asp:MenuItem NavigateUrl="~/SpamFilter/vergleich.aspx" Selected="True" Text="Vergleich" Value="Vergleich" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
