<%@ Page Language="vb" MasterPageFile="~/MasterPage.master" AutoEventWireup="false"
    Inherits="clients" Title="Clients" %>

<asp:Content ID="Content1" runat="server" ContentPlaceHolderID="ContentPlaceHolder1">
    <link rel="stylesheet" type="text/css" href="../datepicker/dhtmlgoodies_calendar.css" media="screen"></link>    
    <script type="text/javascript" src="../datepicker/dhtmlgoodies_calendar.js"></script>
    <div id="admin_bereich">
    <fieldset>
        <legend>Clients</legend>
        <div id="datebereich_admin" style="text-align: left; margin-left: 20px;">
            <table border="0" style="width: 700px;">
                <tr>
                    <td colspan="3">
                        <asp:GridView ID="GVClients" runat="server" AllowPaging="True" AllowSorting="true"
                            BorderColor="White" BorderStyle="None" BorderWidth="0px" CellPadding="2" Height="16px"
                            PageSize="20" Width="100%">
                            <EmptyDataTemplate>
                            <asp:Label ID="Label10" runat="server" Text="Label">Es wurden noch keine Clients angelegt</asp:Label>
                        </EmptyDataTemplate>
                            <Columns>   
                            <asp:TemplateField>
                                <ItemTemplate>
                                    <asp:CheckBox ID="Checkclient" runat="server" />
                                </ItemTemplate>
                            </asp:TemplateField>                         
                            </Columns>
                            <RowStyle CssClass="row1" HorizontalAlign="Center" />
                            <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                            <PagerStyle Font-Size="Small" />
                        </asp:GridView> 
                       <br /><asp:Label ID="lblPageClient" runat="server"  ForeColor="#4169e1"></asp:Label>
                    <asp:Label ID="lblClientNumber" runat="server"  ForeColor="#4169e1"></asp:Label><br /><br />
                    <asp:Button ID="btnDelete" runat="server" Text="löschen" /></td>
            </tr>
            <tr>
                <td colspan="3" style="height: 15px">
                    <asp:Label ID="lblerror" runat="server" ForeColor="#C00000"></asp:Label></td>
            </tr>
        </table>
    </div>
    </fieldset>
    </div>
</asp:Content>
