<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Verbindungstest" Inherits="connection" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:DropDownList ID="ddltype" runat="server" Width="112px">
        <asp:ListItem Text="Inbound" />
        <asp:ListItem Text="Outbound" />
    </asp:DropDownList>
    <asp:Button ID="btnSMTPTest" runat="server" Text="SMTP Test" />
    <asp:Button ID="btnPOPTest" runat="server" Text="POP3/IMAP Test" /><br />
    <asp:TextBox ID="txtAusgabe" runat="server" Height="504px" TextMode="MultiLine" Width="944px" /><br />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
</asp:Content>
