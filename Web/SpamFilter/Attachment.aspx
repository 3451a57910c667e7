<%@ Page Language="VB" AutoEventWireup="false" Inherits="SpamFilter_Attachment" Title="Attachment Filter"
    MasterPageFile="~/MasterPage.master" %>

<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" ID="Content3" runat="server">
    <div id="inhalt" style="text-align: center">
        <fieldset style="width: 800px; overflow: auto; background-color: #ffffff;">
            <div style="background-color: #fffdf3; text-align: left; margin-top: 0">
                <table style="width: 100%">
                    <tr>
                        <td colspan="3" style="height: 10px; text-align: center">
                            <asp:GridView ID="GVFilter" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None" BorderWidth="0px"
                                CellPadding="2" PageSize="5" Width="100%" AutoGenerateColumns="False" AllowPaging="True">
                                <EmptyDataTemplate>
                                    <asp:Label runat="server" ID="Label10" Text="Label">Es wurden noch keine Anhänge eingetragen.</asp:Label>
                                </EmptyDataTemplate>
                                <Columns>
                                    <asp:BoundField DataField="Spam Anhänge" HeaderText="Spam Anhänge" ReadOnly="True"
                                        SortExpression="Name" />
                                    <asp:BoundField DataField="Quelle" HeaderText="Quelle" SortExpression="Codierung" />
                                    <asp:CommandField ShowDeleteButton="True" />
                                </Columns>
                                <RowStyle CssClass="row1" HorizontalAlign="Center" />
                                <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                                <PagerStyle Font-Size="Small" />
                            </asp:GridView>
                            <asp:CheckBox ID="cbAtt" runat="server" Text="Alle Attachments filtern außer die Folgenden"
                                AutoPostBack="true" /></td>
                    </tr>
                    <tr>
                        <td colspan="3" style="height: 10px; text-align: center"><asp:GridView ID="GVFilter2" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None" BorderWidth="0px"
                                CellPadding="2" PageSize="5" Width="100%" AutoGenerateColumns="False" AllowPaging="True">
                            <EmptyDataTemplate>
                                <asp:Label runat="server" ID="Label10" Text="Label">Es wurden noch keine Anhänge eingetragen.</asp:Label>
                            </EmptyDataTemplate>
                                <Columns>
                                    <asp:BoundField DataField="Erlaubte Anhänge" HeaderText="Erlaubte Anhänge" ReadOnly="True"
                                        SortExpression="Name" />
                                    <asp:BoundField DataField="Quelle" HeaderText="Quelle" SortExpression="Codierung" />
                                    <asp:CommandField ShowDeleteButton="True" />
                                </Columns>
                                <RowStyle CssClass="row1" HorizontalAlign="Center" />
                                <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                                <PagerStyle Font-Size="Small" />
                            </asp:GridView>
                            &nbsp;</td>
                    </tr>
                    <tr>
                        <td colspan="3" style="height: 10px; text-align: center">
                            <asp:Label ID="Label1" runat="server" Text="SPAM Wahrscheinlichkeit:"></asp:Label>
                            <asp:TextBox ID="txtSpam" runat="server" Width="48px"></asp:TextBox>&nbsp;<asp:Label
                                ID="Label2" runat="server" Text="Anhang (Datei oder Endung):"></asp:Label>
                            &nbsp; &nbsp; &nbsp; &nbsp;<asp:TextBox ID="TextBox2" runat="server" Width="88px"></asp:TextBox>
                            <asp:Button ID="btnAdd" runat="server" Text="hinzufügen" />
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;<asp:Button ID="Button5" runat="server"
                                Text="übernehmen" /><asp:Label runat="server" ID="lblError" ForeColor="DarkRed"></asp:Label></div>
    </fieldset>
    </div>
</asp:Content>
<asp:Content ID="Content4" ContentPlaceHolderID="ContentPlaceHolder2" runat="server">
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
            <asp:MenuItem NavigateUrl="~/SpamFilter/Charakter.aspx" Text="Charakterset Filter"
                Value="Charakterset Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/Attachment.aspx" Selected="True" Text="Attachment Filter"
                Value="Attachment Filter"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSMX.aspx" Text="DNSMX Entry Filter" Value="DNSMX Entry Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SpamFilter/DNSBlacklistFilter.aspx" Text="DNS Blacklist Filter"
                Value="DNS Blacklist Filter"></asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
