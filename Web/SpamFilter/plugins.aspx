<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" title="RegularExpression Filter" 
    Inherits="plugins" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">

    <!-- MAIN BODY -->
<!-- MAIN BODY -->
    <div class="content">

    <fieldset>

        <table style="width: 100%">

            <!-- Treebeard type content goes here, make sure the h1 title stays with the div.content, also remember that the < operator should be changed to &lt; and > to &gt; to display tags as HTML -->

            <tr>
                <td colspan="3">                    
                <asp:GridView ID="GVFilter" runat="server" AllowSorting="True" AutoGenerateColumns="False"
                    BorderColor="White" BorderStyle="None" BorderWidth="0px" CellPadding="2" PageSize="30"
                    Width="100%" AllowPaging="True">
                    <Columns>
                        <asp:BoundField DataField="Name" HeaderText="Name" ReadOnly="True" SortExpression="Name" />
                        <asp:BoundField DataField="Beschreibung" HeaderText="Beschreibung" SortExpression="Beschreibung" />
                        <asp:BoundField DataField="Regular Expression" HeaderText="Regular Expression" SortExpression="Regular Expression" />
                        <asp:BoundField DataField="Wahrscheinlichkeit" HeaderText="Wahrscheinlichkeit" ReadOnly="True" SortExpression="Wahrscheinlichkeit" />
                        <asp:BoundField DataField="Feld" HeaderText="Feld" ReadOnly="True" SortExpression="Feld" />
                        <asp:CommandField ShowEditButton="True" />
                    </Columns>
                    <RowStyle CssClass="row1" HorizontalAlign="Center" />
                    <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                    <PagerSettings Visible="False" />
                    <PagerStyle Font-Size="Small" />
                    <EmptyDataTemplate>
                            <asp:Label ID="Label10" runat="server" Text="Label">Es existieren keine Plugins.</asp:Label>
                        </EmptyDataTemplate>
                </asp:GridView>
</td>                
            </tr>
            <tr>
                <td style="width: 344px; height: 10px">
                 
                </td>
                <td style="width: 31px; height: 10px; text-align: center;">
                    <asp:Button ID="Button1" runat="server" Text="hinzufügen" />
                    &nbsp;&nbsp;
                    <asp:Button ID="Button2" runat="server" Text="bearbeiten" />
                    &nbsp; &nbsp;<asp:Button ID="Button3" runat="server" Text="löschen" /></td>
                <td style="width: 31px; height: 10px; text-align: center;">
                    <asp:Button ID="Button4" runat="server" Text="Listen laden" /></td>
                <td style="width: 6px; height: 10px; text-align: center;">
                    <asp:TextBox ID="TextBox1" runat="server" Width="144px"></asp:TextBox></td>
            </tr>
            <tr>
                <td style="width: 344px; height: 10px">
                </td>
                <td style="width: 31px; height: 10px; text-align: center">
                    <asp:Button ID="Button5" runat="server" Text="übernehmen" /></td>
                <td style="width: 6px; height: 10px; text-align: center">
                    <asp:Button ID="Button6" runat="server" Text="löschen" /></td>
            </tr>
            <tr>
                <td colspan="3" style="height: 10px; text-align: left">
                    <asp:Label ID="lblerror" runat="server" ForeColor="DarkRed"></asp:Label></td>
            </tr>
        </table>
    </div>
    </fieldset>
    </div>
</asp:Content>

<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" Runat="Server">
    <asp:Menu CssClass="none" ID="MainMenu" runat="server" Orientation="Horizontal" DynamicEnableDefaultPopOutImage="False"
        StaticEnableDefaultPopOutImage="False" Style="z-index: 100;
        left: 216px; position: absolute; top: 40px" MaximumDynamicDisplayLevels="2">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem Selected="True" NavigateUrl="~/SpamFilter/plugins.aspx" Text="RegExp Filter"
                Value="RegExp Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Links.aspx" Text="Links Filter" Value="Links Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Charakter.aspx" Text="Charakterset Filter"
                Value="Charakterset Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Attachment.aspx" Text="Attachment Filter"
                Value="Attachment Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSMX.aspx" Text="DNSMX Entry Filter" Value="DNSMX Entry Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSBlacklistFilter.aspx" Text="DNS Blacklist Filter"
                Value="DNS Blacklist Filter"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:menu>
</asp:Content>
