<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false"
    Inherits="SMTPIN_Filter" Title="Filtereinstellung" %>

<script runat="server">

</script>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">

 		
        

    
        <fieldset style="WIDTH: 584px; font-weight: bold;">
            <legend style="font-size: medium; font-variant: small-caps">
                Filtereinstellung </legend>
                        &nbsp;<asp:GridView ID="GVPlugin" runat="server" AllowSorting="True"
            BorderColor="White" BorderStyle="None" BorderWidth="0px" CellPadding="2"
            PageSize="15" Width="100%" AllowPaging="True">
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
            <EmptyDataTemplate>
                            <asp:Label ID="Label10" runat="server" Text="Label">Es konnten keine Filter gefunden werden.</asp:Label>
                        </EmptyDataTemplate>
        </asp:GridView>
        
        <div>
        <table>
            <tr>
                <td colspan="10" style="text-align: left">
                    <asp:Label ID="Label1" runat="server" Text="Verhalten, wenn der Filter eine SPAM Mail findet:"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp;
                    <asp:Label ID="Label2" runat="server" Text="Verhalten, wenn der Filter keine SPAM Mail findet:" Width="256px"></asp:Label><br />
                    <asp:DropDownList ID="ddlSPAM" runat="server">
                        <asp:ListItem Text="TESTWERT"></asp:ListItem>
                    </asp:DropDownList>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                    <asp:DropDownList ID="ddlNoSPAM" runat="server">
                        <asp:ListItem Text="TESTWERT"></asp:ListItem>
                    </asp:DropDownList>
                </td>
            </tr>
            <tr>
                <td colspan="10" style="text-align: left">
                    <asp:Label ID="Label3" runat="server" Text="Filterschwellenwert:"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp;&nbsp;
                    <asp:Label ID="Label4" runat="server" Text="Methode des lernenden Filters:" Width="192px"></asp:Label><br />
                    <asp:DropDownList ID="ddlSchwelle" runat="server" Width="64px">
                        <asp:ListItem Text="0"></asp:ListItem>
                        <asp:ListItem Text="25%"></asp:ListItem>
                        <asp:ListItem Text="50%"></asp:ListItem>
                        <asp:ListItem Text="75%"></asp:ListItem>
                        <asp:ListItem Text="100%"></asp:ListItem>
                    </asp:DropDownList>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:DropDownList ID="ddlFilterMethod" runat="server">
                        <asp:ListItem Text="Bayesian"></asp:ListItem>
                        <asp:ListItem Text="Alternativ"></asp:ListItem>
                    </asp:DropDownList>
                </td>
             </tr>
             <tr>
                <td colspan="10" style="text-align: left">
                    <asp:CheckBoxList ID="CBLConfig" runat="server" Width="296px">
                        <asp:ListItem Text="Gefilterte Mails als SPAM im Betreff zustellen"></asp:ListItem>
                        <asp:ListItem Text="Lerne automatisch von meinen Freunden"></asp:ListItem>
                        <asp:ListItem Text="Lerne automatisch von blockierten Sendern"></asp:ListItem>
                        <asp:ListItem Text="Lerne von wiederversendeten SPAM Mails"></asp:ListItem>
                        <asp:ListItem Text="Ignoriere HTML-Tags (Sperrwort Filter)"></asp:ListItem>
                        <asp:ListItem Text="Anhänge extrahieren"></asp:ListItem>
                    </asp:CheckBoxList><asp:Button ID="btnSave" runat="server" Text="übernehmen" /></td>
            </tr>
            <tr>
                <td colspan="3" style="width: 621px; text-align: left">
                    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label></td>
            </tr>
        </table>
        <br />
    </div>
    </fieldset>
          <asp:Label ID="Infomessage" runat="server" Text="Infomessage"></asp:Label></div>
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="server">
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" StaticEnableDefaultPopOutImage="False"
        style="z-index: 100;
        left: 216px; position: absolute; top: 40px" Width="20px" Orientation="Horizontal" MaximumDynamicDisplayLevels="2">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem NavigateUrl="~/SMTPIN/smtpin.aspx" Text="Allgemein" Value="Allgemein">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPIN/Proxy.aspx" Selected="True" Text="Proxy und Filter" Value="Zeitplanung">
            </asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
        </asp:Menu>
    <table style="z-index: 102; left: 248px; width: 576px; position: absolute; top: 64px;
        border-collapse: collapse; height: 1px">
        <tr>
            <td colspan="8" rowspan="3" style="width: 574px; height: 15px">
                <asp:LinkButton ID="LinkButton1" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Proxy.aspx">Proxyeigenschaften</asp:LinkButton>&nbsp;
                <asp:LinkButton ID="LinkButton2" runat="server" Font-Bold="True" ForeColor="57, 110, 170" PostBackUrl="~/SMTPIN/Filter.aspx">Filtereigenschaften</asp:LinkButton>&nbsp;
                <asp:LinkButton ID="LinkButton3" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Whitelist.aspx">Whitelist</asp:LinkButton>&nbsp;
                <asp:LinkButton ID="LinkButton4" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Blacklist.aspx">Blacklist</asp:LinkButton>&nbsp;
                <asp:LinkButton ID="LinkButton5" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Members.aspx">Mitglieder</asp:LinkButton>
                <asp:LinkButton ID="LinkButton6" runat="server" Font-Bold="True" ForeColor="White" PostBackUrl="~/SMTPIN/Relay.aspx">Relay</asp:LinkButton>
            </td>
        </tr>
        <tr>
        </tr>
        <tr>
        </tr>
    </table>
</asp:Content>
