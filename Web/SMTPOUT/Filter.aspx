<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Inherits="SMTPOUT_Filter" Title="Filtereinstellung" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVPlugin" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None"
        BorderWidth="0px" CellPadding="2" PageSize="5" Width="100%" AllowPaging="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Die Filter konnten nicht geladen werden</asp:Label>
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
    <asp:Label ID="Label1" runat="server" Text="Verhalten, wenn der Filter eine SPAM Mail findet:" />
    <asp:Label ID="Label2" runat="server" Text="Verhalten, wenn der Filter keine SPAM Mail findet:" Width="256px" /><br />
    <asp:DropDownList ID="ddlSPAM" runat="server">
        <asp:ListItem Text="TESTWERT" />
    </asp:DropDownList>
    <asp:DropDownList ID="ddlNoSPAM" runat="server">
        <asp:ListItem Text="TESTWERT" />
    </asp:DropDownList><br />
    <asp:CheckBox ID="cbSendSpam" runat="server" Text="Gefilterte Mails als SPAM im Betreff zustellen." /><br />
    <asp:Label ID="Label3" runat="server" Text="Filterschwellenwert:" />
    <asp:DropDownList ID="ddlSchwelle" runat="server" Width="64px">
        <asp:ListItem Text="0" />
        <asp:ListItem Text="25%" />
        <asp:ListItem Text="50%" />
        <asp:ListItem Text="75%" />
        <asp:ListItem Text="100%" />
    </asp:DropDownList><br />
    <asp:CheckBoxList ID="CBLOptions" runat="server" Width="296px">
        <asp:ListItem Text="Empfänger E-Mail Adresse zu Freunden hinzufügen" />
        <asp:ListItem Text="Ignoriere HTML-Tags (Sperrwortfilter)" />
        <asp:ListItem Text="Attachments extrahieren" />
    </asp:CheckBoxList>
    <asp:Button ID="btnSave" runat="server" Text="übernehmen" />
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
            <asp:MenuItem NavigateUrl="~/SMTPOUT/smtpout.aspx" Text="Proxy" Value="Proxy" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Filter.aspx" Selected="True" Text="Filter" Value="Filter" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Whitelist.aspx" Text="Whitelist" Value="Whitelist" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Blacklist.aspx" Text="Blacklist" Value="Blacklist" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Sperrwoerter.aspx" Text="Sperrwörter" Value="Sperrwörter" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Members.aspx" Text="Mitglieder" Value="Mitglieder" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Relay.aspx" Text="Relay" Value="Relay" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Uebermittlung.aspx" Text="Übermittlung" Value="Übermittlung" />
            <asp:MenuItem NavigateUrl="~/SMTPOUT/DNSCache.aspx" Text="DNS Cache" Value="DNS Cache" />
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
