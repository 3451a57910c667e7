<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Blackliste" Inherits="newaccountblack" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVBlack" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None" BorderWidth="0px"
        CellPadding="2" PageSize="15" Width="100%" AllowPaging="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Es gibt keine Absender die in die Blackliste eingetragen wurden.</asp:Label>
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
    <asp:Label ID="Label1" runat="server" Text="Name:" />
    <asp:Label ID="Label2" runat="server" Text="Email:" /><br />
    <asp:TextBox ID="txtName" runat="server" />
    <asp:TextBox ID="txtMail" runat="server" />
    <asp:Button ID="btnInsert" runat="server" Text="Eintragen" />
    <asp:Button ID="btnDelete" runat="server" Text="Löschen" />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
    <asp:Label ID="Infomessage" runat="server" Text="Infomessage" />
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
    <asp:LinkButton ID="LinkButton4" runat="server" Font-Bold="True" ForeColor="#396EAA" PostBackUrl="~/SMTPIN/Blacklist.aspx">Blacklist</asp:LinkButton>
    <asp:LinkButton ID="LinkButton5" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Members.aspx">Mitglieder</asp:LinkButton>
    <asp:LinkButton ID="LinkButton6" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Relay.aspx">Relay</asp:LinkButton>
</asp:Content>
