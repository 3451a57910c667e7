<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Blackliste" Inherits="newaccountblack" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:RadioButtonList ID="RadioButtonList1" runat="server" RepeatDirection="Horizontal">
        <asp:ListItem Text="Global" />
        <asp:ListItem Text="Extern" />
    </asp:RadioButtonList>
    <asp:GridView ID="GVBlack" runat="server" AllowSorting="True" BorderColor="White" BorderStyle="None" BorderWidth="0px"
        CellPadding="2" PageSize="15" Width="100%" AllowPaging="True">
        <EmptyDataTemplate>
            <asp:Label ID="Label10" runat="server" Text="Label">Es wurde kein Absender in die Blackliste eingetragen.</asp:Label>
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
    <asp:Label ID="Label1" runat="server" Text="Name:" />
    <asp:Label ID="Label2" runat="server" Text="Email:" /><br />
    <asp:TextBox ID="txtName" runat="server" />
    <asp:TextBox ID="txtMail" runat="server" />
    <asp:Button ID="btnInsert" runat="server" Text="Eintragen" />
    <asp:Button ID="btnDelete" runat="server" Text="Löschen" />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
    <asp:Label ID="Infomessage" runat="server" Text="Infomessage" />
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
    &nbsp;
</asp:Content>
