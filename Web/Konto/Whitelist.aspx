<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="newaccountwhite" Title="Whitelist" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVWhite" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None"
        BorderWidth="0px" CellPadding="2" PageSize="15" Width="100%" AllowPaging="True" style="vertical-align: top">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Es gibt keine Absender die in die Whitelist eingetragen wurden.</asp:Label>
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
    <asp:Label ID="Label1" runat="server" Text="Name:"></asp:Label>
    <asp:Label ID="Label2" runat="server" Text="Email:"></asp:Label>
    <br />
    <asp:TextBox ID="txtName" runat="server"></asp:TextBox>
    <asp:TextBox ID="txtMail" runat="server"></asp:TextBox>
    <asp:Button ID="btnInsert" runat="server" Text="Eintragen" />
    <asp:Button ID="btnDelete" runat="server" Text="Löschen" />
    <br />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label>
    <br />
    <asp:Label ID="Infomessage" runat="server" Text="Infomessage"></asp:Label>
</asp:Content>

<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2"
        Orientation="Horizontal" StaticEnableDefaultPopOutImage="False" style="z-index: 100; left: 216px; position: absolute; top: 40px">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
