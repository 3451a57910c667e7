<%@ page language="VB" autoeventwireup="false" masterpagefile="~/MasterPage.master" title="DNS Blacklist Filter" inherits="SpamFilter_DNSBlacklistFilter" %>
<asp:Content ID="Content3" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    <div id='fieldset'>
    <fieldset id='fit60' style='width:100%'><legend>DNS Blacklist Filter</legend>
            <table style="width: 100%">
                <tr>
                    <td colspan="3" style="width: 100%;">
                        <asp:GridView ID="GVFilter" runat="server" AllowPaging="True" AllowSorting="True" AutoGenerateColumns="False" BorderColor="White" BorderStyle="None" BorderWidth="0px" CellPadding="2" Font-Size="X-Small" PageSize="30" Width="100%">
                            <EmptyDataTemplate>
                                    <asp:Label ID="Label10" runat="server" Text="Label">Kein Blacklistfilter vorhanden.</asp:Label>
                                </EmptyDataTemplate>
                            <PagerSettings Visible="False" />
                            <Columns>
                                <asp:CheckBoxField DataField="Aktiv" HeaderText="Aktiv" SortExpression="Aktiv" />
                                <asp:BoundField DataField="Name" HeaderText="Name" SortExpression="Beschreibung" />
                                <asp:BoundField DataField="Domäne" HeaderText="Domäne" SortExpression="Regular Expression" />
                                <asp:BoundField DataField="URL" HeaderText="URL" ReadOnly="True" SortExpression="Wahrscheinlichkeit" />
                                <asp:BoundField DataField="Beschreibung" HeaderText="Beschreibung" ReadOnly="True" SortExpression="Feld" />
                                <asp:CommandField ShowEditButton="True" />
                            </Columns>
                            <RowStyle CssClass="row1" HorizontalAlign="Center" />
                            <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                            <PagerStyle Font-Size="Small" />
                        </asp:GridView>
                        &nbsp;&nbsp;
                    </td>
                </tr>
                <tr>
                    <td style="text-align: right; height: 10px; width: 75px;">
                        <asp:Button ID="Button1" runat="server" Text="hinzufügen" />
                        &nbsp;&nbsp;
                        <asp:Button ID="Button2" runat="server" Text="bearbeiten" />
                        &nbsp; &nbsp;<asp:Button ID="Button3" runat="server" Text="löschen" /></td>
                    <td style="width: 31px; height: 10px; text-align: center">
                        <asp:Button ID="Button4" runat="server" Text="Listen laden" /></td>
                    <td style="width: 6px; height: 10px; text-align: center">
                        <asp:TextBox ID="TextBox1" runat="server" Width="144px"></asp:TextBox></td>
                    <td style="width: 55px; height: 10px; text-align: left">
                        <asp:Button ID="Button5" runat="server" Text="übernehmen" /></td>
                    <td style="width: 6px; height: 10px; text-align: center">
                        <asp:Button ID="Button6" runat="server" Text="löschen" /></td>
                </tr>
                <tr>
                    <td colspan="3" style="height: 10px; text-align: left">
                        <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" /></td>
                </tr>
            </table>
        </div>
    </fieldset>
    </div>
</asp:Content>

<asp:Content ID="Content1" runat="server" ContentPlaceHolderID="ContentPlaceHolder2">
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2" Orientation="Horizontal" StaticEnableDefaultPopOutImage="False" Style="z-index: 100;
        left: 216px; position: absolute; top: 40px">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem NavigateUrl="~/SpamFilter/plugins.aspx" Text="RegExp Filter" 
                Value="RegExp Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Links.aspx" Text="Links Filter" 
                Value="Links Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Charakter.aspx" 
                Text="Charakterset Filter" Value="Charakterset Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Attachment.aspx" 
                Text="Attachment Filter" Value="Attachment Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSMX.aspx" Text="DNSMX Entry Filter" 
                Value="DNSMX Entry Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSBlacklistFilter.aspx" 
                Text="DNS Blacklist Filter" Value="DNS Blacklist Filter" Selected="True">
            </asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
