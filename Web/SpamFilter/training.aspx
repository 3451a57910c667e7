<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Training" Inherits="training"
    EnableSessionState="True" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVTraining" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None"
        BorderWidth="0px" CellPadding="2" PageSize="15" Width="141%" AllowPaging="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Sie haben keine Mails von denen Sie lernen könnten.</asp:Label>
        </EmptyDataTemplate>
        <RowStyle CssClass="row1" HorizontalAlign="Center" />
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
                    <asp:CheckBox ID="Check" runat="server" />
                </ItemTemplate>
            </asp:TemplateField>
        </Columns>
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
        <PagerStyle Font-Size="Small" />
    </asp:GridView>
    <asp:LinkButton ID="btnOpen" runat="server">öffnen</asp:LinkButton>
    <asp:Button ID="btnNoSpam" runat="server" Text="Als kein Spam markieren und lernen" Width="232px" />
    <asp:Button ID="btnSpam" runat="server" Text="Als Spam markieren und lernen" Width="232px" />
    <asp:Button ID="btnBlack" runat="server" Text="Zur Blacklist hinzufügen und lernen" Width="232px" />
    <asp:Button ID="btnWhite" runat="server" Text="Zur Whitelist hinzufügen und lernen" Width="232px" />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
</asp:Content>
