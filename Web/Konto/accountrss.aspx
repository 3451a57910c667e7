<%@ Page Language="vb" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Inherits="newaccountrss" title="RSS Einstellungen" %>

<asp:Content runat="server" ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1">
    <fieldset style="width: 800px">
        <legend></legend>
        <div class="admin">
        <table width="100%">
            <tr>
                <td colspan="3">
                    <asp:GridView ID="GVRSS" AllowSorting="True" BorderColor="White" BorderStyle="None" BorderWidth="0px" CellPadding="2" PageSize="15" Width="100%" runat="server" AllowPaging="True">
                        <EmptyDataTemplate>
                            <asp:Label ID="Label10" runat="server" Text="Label">Keine RSS Felder eingetragen</asp:Label>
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
                    &nbsp;
                </td>
            </tr>
            <tr>
                <td colspan="3">
                    <asp:Button ID="btnDelete" runat="server" Text="löschen" />
                    <asp:Label ID="Label1" runat="server" Text="RSS Beschreibung:"></asp:Label><br />
                    <asp:TextBox ID="txtDescription" Width="296px" runat="server"></asp:TextBox><br />
                    <asp:Label ID="Label2" runat="server" Text="RSS Link:"></asp:Label><br />
                    <asp:TextBox ID="txtLink" Width="296px" runat="server" Text="http://"></asp:TextBox><br />
                    <asp:Label ID="Label3" runat="server" Text="Aktualisierungsintervall:"></asp:Label><br />
                    <asp:RadioButtonList ID="RBLDays" runat="server" RepeatDirection="Horizontal">
                        <asp:ListItem Text="alle 5 Minuten"></asp:ListItem>
                        <asp:ListItem Text="stündlich"></asp:ListItem>
                        <asp:ListItem Text="täglich"></asp:ListItem>
                    </asp:RadioButtonList><br />
                    <asp:Button ID="btnAdd" runat="server" Text="RSS Eintrag hinzufügen" /></td>
            </tr>
        </table>
        <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" /></div>
    </fieldset>
          <asp:Label ID="Infomessage" runat="server" Text="Infomessage"></asp:Label></div>
</asp:Content>
<asp:Content ID="Content2" runat="server" ContentPlaceHolderID="ContentPlaceHolder2">
    <asp:Menu ID="MainMenu" DynamicEnableDefaultPopOutImage="False" style="z-index: 100; left: 216px; position: absolute; top: 40px"
        MaximumDynamicDisplayLevels="2" Orientation="Horizontal" runat="server" StaticEnableDefaultPopOutImage="False">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
