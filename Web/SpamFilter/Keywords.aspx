<%@ Page Language="vb" AutoEventWireup="false"  MasterPageFile="~/MasterPage.master" Inherits="SMTPOUT_Sperrwoerter" title="Sperrwortfilter"%>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">

        <h1>
        SpamFilter - <a href="/SpamFilter/Keywords.aspx">Sperrw&ouml;rter</a>
        </h1>
        
            <div style="text-align:justify; width:100%; background-color:#EAEDEE; padding: 5px 2px 5px 2px; border:solid 1px #dadada;">
    Hier k&ouml;nnen Sie Keywords im System sperren. Sobald ein Keyword im System gefunden wird, wird automatisch die Mail als Spam eingestuft.<br />
    <br />
                <asp:Button ID="btnGlobal" runat="server" Text="Global" />
                <asp:Button ID="btnExtern" runat="server" Text="Extern" />
                <br />
                <br />
                <asp:GridView ID="GVSperr" runat="server" AllowSorting="True" BorderColor="White"
                    BorderStyle="None" BorderWidth="0px" CellPadding="2" PageSize="15" 
                    Width="100%" AllowPaging="True">
                    <EmptyDataTemplate>
                        <asp:Label ID="Label10" runat="server" Text="Label">Es wurden keine Sperrwörter eingetragen.</asp:Label>
                
                    </EmptyDataTemplate>
                    <RowStyle CssClass="row1" HorizontalAlign="Center" />
                    <Columns>
                        <asp:TemplateField>
                            <ItemTemplate>
                                <asp:CheckBox ID="check" runat="server" />
                            </ItemTemplate>
                        </asp:TemplateField>
                    </Columns>
                    <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                    <PagerStyle Font-Size="Small" />
                </asp:GridView>
                <br />
                <br />
                Zeitr&auml;ume
                <br />
                <br />
                <table style="width: 50%">
                    <tr>
                        <td style="width: 98px">
                            zeilenweise eintragen</td>
                        <td style="width: 9px">
                            <asp:TextBox ID="txtWhite" runat="server" Width="248px"></asp:TextBox>
                            &nbsp;&nbsp;
                            <asp:TextBox ID="txtPercent" runat="server" Width="80px"></asp:TextBox>%</td>
                        <td style="width: 6px">
                            <asp:Button ID="btnInsert" runat="server" Text="Eintragen" /></td>
                        <td style="width: 9px">
                            <asp:Button ID="btnDelete" runat="server" Text="Löschen" /></td>
                    </tr>
                    <tr>
                        <td style="width: 98px">
                            <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label>
                        </td>
                        <td style="width: 9px">
     
                        </td>
                        <td style="width: 6px">
     
                        </td>
                        <td style="width: 9px">
                            
                        </td>
                    </tr>
                </table>
            </div>
 </asp:Content>
<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" Runat="Server">
    &nbsp;
</asp:Content>
