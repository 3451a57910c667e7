<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="newaccount" Title="Konten" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:GridView ID="GVKonten" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None"
        BorderWidth="0px" CellPadding="2" PageSize="20" Width="100%" AllowPaging="True" AutoGenerateEditButton="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Es wurden noch keine Konten angelegt</asp:Label>
        </EmptyDataTemplate>
        <RowStyle CssClass="row1" HorizontalAlign="Center" />
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
        <PagerStyle Font-Size="Small" />
    </asp:GridView>
    <asp:Label ID="Label1" runat="server" Text="Name:"></asp:Label>
    <asp:TextBox ID="txtName" runat="server"></asp:TextBox>
    <asp:Button ID="btnNew" runat="server" Text="Neues Konto erstellen" Width="168px" />
    <br />
    <asp:Label ID="lblerror" runat="server" ForeColor="#C00000"></asp:Label>
</asp:Content>
