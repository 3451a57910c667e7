<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" CodeFile="AntiSpamNetwork.aspx.vb" Inherits="training" title="AntiSpam Netzwerk" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    <div id="systemfont" style="PADDING-RIGHT: 0px; PADDING-LEFT: 0px; FONT-WEIGHT: bold; FONT-SIZE: 11px; WIDTH: 768px; COLOR: navy; LINE-HEIGHT: normal; FONT-STYLE: normal; DISPLAY: block; TEXT-ALIGN: left; padding-top: 10px; text-decoration: none" class="container">
    <fieldset style="padding-right:40px; padding-left:40px; padding-bottom:40px; margin:0px 25px 0px 25px; padding-top:10px; " class="contentfield">
    <legend style="font-size:11px;" class="bodyline"><img alt="" src="/icons/paperInput.gif" />&nbsp;Statistiken</legend>

    <div id='gridframe'>
     <asp:GridView ID="GVTraining" runat="server"  AllowSorting="True" 
            AutoGenerateColumns="False" BorderColor="White" 
            BorderStyle="None" BorderWidth="0px" CellPadding="2" 
            Width="100%" AllowPaging="True" PageSize="15">
                <EmptyDataTemplate>
                            <asp:Label ID="Label10" runat="server" Text="Label">Es liegen keine Berichte vor.</asp:Label>
                        </EmptyDataTemplate>
                <Columns>
                    <asp:BoundField DataField="Id" HeaderText="Datei Name" ReadOnly="True" 
                        SortExpression="Id" />
                    <asp:BoundField DataField="Description" HeaderText="Sender Name" 
                        SortExpression="Description" />
                    <asp:BoundField DataField="ManagerUserName" HeaderText="Sender Email" 
                        SortExpression="ManagerUserName" />
                    <asp:BoundField DataField="ActualDuration" HeaderText="Betreff" 
                        ReadOnly="True" SortExpression="ActualDuration" />
                    <asp:BoundField DataField="ActualDuration" HeaderText="Empfangsdatum" 
                        ReadOnly="True" SortExpression="ActualDuration" />
                    <asp:BoundField DataField="ActualDuration" HeaderText="Empfangszeit" 
                        ReadOnly="True" SortExpression="ActualDuration" />
                    <asp:BoundField DataField="ActualDuration" HeaderText="Größe" 
                        ReadOnly="True" SortExpression="ActualDuration" />
                    
                </Columns>
                <RowStyle CssClass="row1" HorizontalAlign="Center" />
                <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                <PagerStyle Font-Size="Small" />
                </asp:GridView>
                </td>
            </tr>
            <tr>
                <td colspan="3">
                    <asp:LinkButton ID="LinkButton1" runat="server">öffnen</asp:LinkButton>
            <p>
                In diesem Bereich wird der Sperrfilter gesetzt. Mehere Sperrwörter müssen mit 
                einem Komma voneinander getrennt werden.</p>
            <p>
                Oberhalb der setzbaren Prozentzahl werden EMail der ausgewählten Richtung 
                gesperrt. Unterhalb der setzbaren Prozentzahl lernt der Filter.</p>
                    <asp:Button ID="Button2" runat="server" Text="Als kein Spam markieren und lernen" />
                    <asp:Button ID="Button3" runat="server" Text="Als Spam markieren und lernen" />
                    <asp:Button ID="Button4" runat="server" Text="Zur Blacklist hinzufügen und lernen" />
                    <asp:Button ID="Button5" runat="server" Text="Zur Whitelist hinzufügen und lernen" /></td>
            </tr>
        </table>
    </div>
    </fieldset>
    </div>
</asp:Content>
