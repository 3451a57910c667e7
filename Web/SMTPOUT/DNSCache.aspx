<%@ Page Language="VB" EnableSessionState="True" MasterPageFile="~/MasterPage.master"
    AutoEventWireup="false" Inherits="SMTPOUT_DNSCache"
    Title="Untitled Page" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
<script language="javascript" type="text/javascript">
// <!CDATA[

function HR1_onclick() {

}

// ]]>
</script>

    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2"
        Orientation="Horizontal" StaticEnableDefaultPopOutImage="false" Style="z-index: 100;
        left: 216px; position: absolute; top: 40px">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="false" />
        <Items>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/smtpout.aspx" Text="Proxy" Value="Proxy">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Filter.aspx" Text="Filter" Value="Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Whitelist.aspx" Text="Whitelist" Value="Whitelist">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Blacklist.aspx" Text="Blacklist" Value="Blacklist">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Sperrwoerter.aspx" Text="Sperrwörter" Value="Sperrwörter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Members.aspx" Text="Mitglieder" Value="Mitglieder">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Relay.aspx" Text="Relay" Value="Relay">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Uebermittlung.aspx" Text="Übermittlung" Value="Übermittlung">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/DNSCache.aspx" Selected="True" Text="DNS Cache"
                Value="DNS Cache">
            </asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>

<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
            <p>
                    <asp:GridView ID="GVDNS" runat="server" AllowPaging="True" AllowSorting="True" 
                    BorderColor="White" BorderStyle="None" BorderWidth="0px" CellPadding="2" 
                    PageSize="15" Width="100%">
                        <RowStyle CssClass="row1" HorizontalAlign="Center" />
                        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                        <PagerStyle Font-Size="Small" />
                        <EmptyDataTemplate>
                        <asp:Label ID="Label10" runat="server" Text="Label">Es wurden keine Einträge im DNS Cache gefunden.</asp:Label>
                    </EmptyDataTemplate>
                    </asp:GridView>
                <hr id="HR1" size="1" style="width: 100%; height: 1px" width="500" onclick="return HR1_onclick()" />
                <asp:Button ID="btnDelete" runat="server" Text="löschen" />
                <asp:Button ID="btnRefresh" runat="server" Text="aktualisieren" />
                <asp:Button ID="btnDeleteAll" runat="server" Text="alle löschen" /></div>
            </fieldset>
            </div>
</asp:Content>
