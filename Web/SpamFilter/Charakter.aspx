<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master"
    Title="Charakterset Filter" Inherits="SpamFilter_Charakter" %>
<asp:Content ID="Content3" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <p style="color: #000000">
        <strong>Charakterset Filter</strong>
    </p>
    <div>
        <fieldset style="width: 100%;">
            <legend>
                <img align="middle" alt="Administrator" border="0" src="../Images/plugins.gif" />
                Charaktersets </legend>
            <div style="padding: 3px">
                <table style="width: 100%; border-right: #c0c0ff 1px solid; border-top: #c0c0ff 1px solid; font-size: 8pt; border-left: #c0c0ff 1px solid; border-bottom: #c0c0ff 1px solid;"
                    cellpadding="2" cellspacing="0">
                    <tr>
                        <td style="height: 10px">
                            <asp:GridView ID="GVFilter" runat="server"
                                AllowSorting="True" AutoGenerateColumns="False" BorderColor="White" BorderStyle="None"
                                BorderWidth="0px" CellPadding="2" PageSize="15" Width="100%" AllowPaging="True">
                                <EmptyDataTemplate>
                                    <asp:Label ID="Label10" runat="server" Text="Label">Der Charaktersetfilter ist leer.</asp:Label>
                                </EmptyDataTemplate>
                                <Columns>
                                    <asp:CheckBoxField />
                                    <asp:BoundField DataField="Zeichensatzname" HeaderText="Zeichensatzname" SortExpression="Zeichensatzname" />
                                    <asp:BoundField DataField="Zeichensatzcodierung" HeaderText="Zeichensatzcodierung"
                                        SortExpression="Zeichensatzcodierung" />
                                    <asp:CommandField EditImageUrl="~/Images/icon_edit.gif" ShowEditButton="True" />
                                </Columns>
                                <RowStyle CssClass="row1" HorizontalAlign="Center" />
                                <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                                <PagerStyle Font-Size="Small" />
                            </asp:GridView>
                            <asp:Button ID="Button3" runat="server" Text="löschen" />
                        </td>
                    </tr>
                    <tr>
                        <td style="text-align: right">
                            <asp:Label ID="Label1" runat="server" Text="SPAM Wahrscheinlichkeit:" />
                            <asp:TextBox ID="txtPropability" runat="server" Width="48px"></asp:TextBox>
                            <br />
                            <asp:Label ID="Label2" runat="server" Text="Name des Zeichensatzes:" />
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                            &nbsp;
                            <asp:Label ID="Label3" runat="server" Text="Zeichensatzcodierung:" />
                            <br />
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                            <asp:TextBox ID="TextBox2" runat="server"></asp:TextBox>
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                            <asp:TextBox ID="TextBox3" runat="server"></asp:TextBox>
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;&nbsp; &nbsp;
                            <asp:Button ID="Button1" runat="server" Text="hinzufügen" Width="104px" />
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;</td>
                    </tr>
                    <tr>
                        <td colspan="3" style="height: 10px; text-align: right">
                            <asp:Button ID="Button5" runat="server" Text="übernehmen" />
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;&nbsp; &nbsp; &nbsp;&nbsp;
                        </td>
                    </tr>
                </table>
                <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label></div>
    </fieldset>
    </div>
</asp:Content>



<asp:Content ID="Content4" runat="server" ContentPlaceHolderID="ContentPlaceHolder2">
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
            <asp:MenuItem NavigateUrl="~/SpamFilter/plugins.aspx" Text="RegExp Filter" Value="RegExp Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Links.aspx" Text="Links Filter" Value="Links Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Charakter.aspx" Selected="True" Text="Charakterset Filter"
                Value="Charakterset Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Attachment.aspx" Text="Attachment Filter"
                Value="Attachment Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSMX.aspx" Text="DNSMX Entry Filter" Value="DNSMX Entry Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSBlacklistFilter.aspx" Text="DNS Blacklist Filter"
                Value="DNS Blacklist Filter"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
