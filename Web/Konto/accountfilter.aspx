<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false"
    Inherits="newaccountfilter" Title="Filtereinstellung" Debug="true" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">

    <script src="../scripts/filter.js" type="text/javascript"></script>

    <fieldset class="rechteck">
        <legend id="legFilterList" style="color: White; background-color: #5588bb">&nbsp;Filterliste&nbsp;</legend>
        <div id="Div4" style="width: 100%; height: 662px; overflow: visible">


            <div id="Div2">
                <asp:GridView ID="GVPlugins" runat="Server" AllowSorting="True" BorderColor="White"
                    BorderStyle="None" BorderWidth="0px" CellPadding="2" PageSize="5" Width="100%"
                    AllowPaging="True">
                    <Columns>
                        <asp:TemplateField>
                            <ItemTemplate>
                                    <asp:CheckBox ID="Check" runat="server" />
                                </ItemTemplate>
                        </asp:TemplateField>
                    </Columns>
                    <RowStyle HorizontalAlign="Center" CssClass="row1" />
                    <PagerStyle Font-Size="Small" />
                    <HeaderStyle HorizontalAlign="Center" CssClass="grid-header" />
                    <EmptyDataTemplate>
                            <asp:Label ID="Label10" runat="server" Text="Label">Es wurden keine Filter gefunden</asp:Label>
                        </EmptyDataTemplate>
                </asp:GridView>
            </div>
        </div>
    </fieldset>
    <fieldset style="float: left" class="rechteck">
        <legend id="Legend2" style="color: White; background-color: #5588bb">&nbsp;Einstellungen&nbsp;</legend>
        <div id="Div1" style="z-index: 100; left: 0px; width: 100%; position: relative; top: 0px;
            padding-bottom: 0px; padding-right: 0px; padding-left: 0px; padding-top: 0px">
            <table>
                <tr>
                    <td>
                <div id="Div3" style="z-index: 100; left: 3px; width: 100%; position: relative; top: 30px;">
                    <asp:Label ID="Label22" runat="server" Text="Verhalten, wenn der Filter eine SPAM Mail findet:"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp;
                    <asp:Label ID="Label12" runat="server" Text="Verhalten, wenn der Filter keine SPAM Mail findet:"
                        Width="256px"></asp:Label><br />
                    <asp:DropDownList ID="ddlSPAM" runat="server">
                        <asp:ListItem Text="TESTWERT"></asp:ListItem>
                    </asp:DropDownList>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:DropDownList ID="ddlNoSPAM" runat="server">
                        <asp:ListItem Text="TESTWERT"></asp:ListItem>
                    </asp:DropDownList>
                </div>
                <div id="Div5" style="z-index: 100; left: 3px; width: 100%; position: relative;
                    top: 215px;">
                    <asp:Label ID="Label32" runat="server" Text="Filterschwellenwert:"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp;
                    <asp:Label ID="Label43" runat="server" Text="Methode des lernenden Filters:" Width="192px"></asp:Label><br />
                    <asp:DropDownList ID="ddlSchwelle" runat="server" Width="64px">
                        <asp:ListItem Text="0"></asp:ListItem>
                        <asp:ListItem Text="25%"></asp:ListItem>
                        <asp:ListItem Text="50%"></asp:ListItem>
                        <asp:ListItem Text="75%"></asp:ListItem>
                        <asp:ListItem Text="100%"></asp:ListItem>
                    </asp:DropDownList>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:DropDownList ID="ddlFilterMethod" runat="server">
                        <asp:ListItem Text="Bayesian"></asp:ListItem>
                        <asp:ListItem Text="Alternativ"></asp:ListItem>
                    </asp:DropDownList>
                    <br />
                    <asp:CheckBoxList ID="CBLConfig" runat="server" Width="304px" Height="256px">
                        <asp:ListItem Text="Gefilterte Mails als SPAM im Betreff zustellen"></asp:ListItem>
                        <asp:ListItem Text="Aggressiv vorgehen (SPAM direkt vom Server löschen)"></asp:ListItem>
                        <asp:ListItem Text="Lerne automatisch von meinen Freunden"></asp:ListItem>
                        <asp:ListItem Text="Lerne automatisch von blockierten Sendern"></asp:ListItem>
                        <asp:ListItem Text="Lerne von wiederversendeten SPAM Mails"></asp:ListItem>
                        <asp:ListItem Text="Unbekannte überprüfen (Whitelist)"></asp:ListItem>
                        <asp:ListItem Text="Ignoriere HTML-Tags (Sperrwort Filter)"></asp:ListItem>
                        <asp:ListItem Text="Anhänge extrahieren"></asp:ListItem>
                    </asp:CheckBoxList>
                </div>
                <asp:Button ID="btnSave" runat="server" Text="übernehmen" /></td>
            </tr>
        </table>
        <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label></div>
    </fieldset>
          <asp:Label ID="Infomessage" runat="server" Text="Infomessage"></asp:Label></div>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderId="ContentPlaceHolder2" runat="server">
    <asp:Menu style="z-index: 100; left: 216px; position: absolute; top: 40px" 
        ID="MainMenu" runat="server" 
        DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2" 
        Orientation="Horizontal" StaticEnableDefaultPopOutImage="False">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
