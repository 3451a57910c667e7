<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="pop3admin" Title="pop3/imap Admin" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:ListBox ID="LBAccounts" runat="server" AutoPostBack="True" Height="536px" Width="120px"></asp:ListBox>
    <br />
    <asp:GridView ID="GVAdmin" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None"
        BorderWidth="0px" CellPadding="2" PageSize="20" Width="90%" AllowPaging="True" Font-Size="X-Small">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Sie haben keine neuen Emails</asp:Label>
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
    <asp:LinkButton ID="LBBack" runat="server">zurück</asp:LinkButton>
    <asp:LinkButton ID="LBVor" runat="server">vor</asp:LinkButton>
    <br />
    <asp:LinkButton ID="btnDelete" runat="server">Delete Mail</asp:LinkButton>
    <br />
    <asp:Label ID="lblTime" runat="server" ForeColor="RoyalBlue"></asp:Label>
    <asp:Label ID="lblMails" runat="server" ForeColor="RoyalBlue"></asp:Label>
    <br />
    <asp:Label ID="lblerror" runat="server" ForeColor="DarkRed"></asp:Label>
</asp:Content>
