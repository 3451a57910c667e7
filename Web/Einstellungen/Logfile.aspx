<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="Logfile" Title="Logfile" ValidateRequest="false" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:TextBox ID="txtLog" runat="server" Height="696px" TextMode="MultiLine" Width="1000px"></asp:TextBox>
    <asp:Menu ID="MainMenu" runat="server" Orientation="Horizontal" Style="z-index: 100;
        left: 216px; position: absolute; top: 40px" StaticEnableDefaultPopOutImage="False"
        DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem Text="Admin-Log" Value="0"></asp:MenuItem>
            <asp:MenuItem Text="Receive-Log" Value="1"></asp:MenuItem>
            <asp:MenuItem Text="Send-Log" Value="2"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
