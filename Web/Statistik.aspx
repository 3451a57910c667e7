<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="Statistik" Title="Statistik" %>
<%@ Register TagPrefix="cc1" Namespace="Visendo.WebControls" Assembly="Admin" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <div><fieldset><div>
    <asp:RadioButtonList ID="RBLtype" runat="server" AutoPostBack="True" RepeatDirection="Horizontal" Width="160px" Height="1px">
        <asp:ListItem Selected="True" Value="0">Inbound</asp:ListItem>
        <asp:ListItem Value="1">Outbound</asp:ListItem>
    </asp:RadioButtonList>
                            <asp:ListBox ID="LBUser" runat="server" Font-Bold="False" Font-Size="Small" ForeColor="RoyalBlue"
                                Height="240px" Width="248px" AutoPostBack="True"></asp:ListBox>
                &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;<cc1:WebChart ID="Chart" runat="server" LabelAlternate="Label1" LabelPrimary="Label2" Type="Bar" ShowValues="True" Visible="False" />
    <cc1:WebChart ID="Chart2" runat="server" Width="1232px" Height="40px" Visible="False" />
    <asp:Label ID="Label1" runat="server" Text="Intervall:"></asp:Label>
    <asp:Label ID="Label2" runat="server" Text="Modus:"></asp:Label><br />
                                        <asp:DropDownList ID="ddlIntervall" runat="server" AutoPostBack="True">
                                            <asp:ListItem>heute</asp:ListItem>
                                            <asp:ListItem>diese Woche</asp:ListItem>
                                            <asp:ListItem>diesen Monat</asp:ListItem>
                                            <asp:ListItem>dieses Jahr</asp:ListItem>
                                            <asp:ListItem>gesamt</asp:ListItem>
                                        </asp:DropDownList>
                                        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp;
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                                        <asp:DropDownList ID="ddlMode" runat="server" AutoPostBack="True">
                                            <asp:ListItem>Spam- und Gesamtanzahl</asp:ListItem>
                                            <asp:ListItem>Spam- und Gesamtgröße</asp:ListItem>
                                        </asp:DropDownList>
    <asp:Label ID="lblerror" runat="server" ForeColor="DarkRed"></asp:Label>
               
            </div>
           
            </fieldset>
            </div>
            
</asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
    &nbsp;
</asp:Content>
