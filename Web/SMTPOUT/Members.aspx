<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Mitglieder" Inherits="SMTPOUT_Members" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVMember" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None"
        BorderWidth="0px" CellPadding="2" Width="100%" AllowPaging="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Keine Mitglieder eingetragen.</asp:Label>
        </EmptyDataTemplate>
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
                    <asp:CheckBox ID="Check" runat="server" />
                </ItemTemplate>
            </asp:TemplateField>
        </Columns>
        <RowStyle CssClass="row1" HorizontalAlign="Center" />
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
        <PagerStyle Font-Size="Small" />
    </asp:GridView>
    <asp:TextBox ID="txtInserts" runat="server" Width="248px" />
    <asp:Button ID="btnNew" runat="server" Text="hinzufügen" Width="96px" />
    <asp:Button ID="btnEdit" runat="server" Text="bearbeiten" /><br />
    <asp:Button ID="btnImport" runat="server" Text="importieren" />
    <asp:Button ID="btnDelete" runat="server" Text="löschen" Width="88px" />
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
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Members.aspx" Selected="True" Text="Mitglieder" Value="Mitglieder" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Relay.aspx" Text="Relay" Value="Relay" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Uebermittlung.aspx" Text="Übermittlung" Value="Übermittlung" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/DNSCache.aspx" Text="DNS Cache" Value="DNS Cache" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
