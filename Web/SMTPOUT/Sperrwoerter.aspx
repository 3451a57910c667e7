<%@ Page Language="VB" Debug="true" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Inherits="SMTPOUT_Sperrwoerter" Title="Sperrwortfilter" %>
<asp:Content runat="server" ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1">
    <table cellpadding="0" cellspacing="0" border="0" width="100%">
        <tr>
            <td align="left">
                <asp:Button ID="btnGlobal" runat="server" Text="Global" />
                            <asp:Button ID="btnExtern" runat="server" Text="Extern" /></td>
        </tr>
        <tr>
            <td class="grid-header">
                Liste </td>
        </tr>
        <tr>
            <td>
                <asp:GridView id="GVSperr" runat="server"  AllowSorting="True" BorderColor="White" BorderStyle="None" BorderWidth="0px"
                    CellPadding="2" PageSize="15" Width="100%" AllowPaging="True" >
                    <RowStyle CssClass="row1" HorizontalAlign="Center" />
                    <Columns>
                        <asp:TemplateField>
                            <ItemTemplate>
                                <asp:CheckBox runat="server" id="check"/>
                                </ItemTemplate>
                        </asp:TemplateField>
                    </Columns>
                    <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
                    <PagerStyle Font-Size="Small" />
                    <EmptyDataTemplate>
                                    <asp:Label ID="Label10" runat="server" Text="Label">Es wurden keine Sperrwörter eingetragen.</asp:Label>
                                </EmptyDataTemplate>
                </asp:GridView>
            </td>
        </tr>
        <tr>
            <td style="height: 10px">
            </td>
        </tr>
        <tr>
            <td colspan="3">
                <table>
                    <tr>
                        <td style="width: 200px" nowrap="true">
                            Neue hinzufügen:</td>
                        <td nowrap="true">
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
                            <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label></td>
                    </tr>
                </table>
            </td>
        </tr>
    </table>
</asp:Content>
<asp:Content ID="Content2" runat="server" contentplaceholderid="ContentPlaceHolder2">
    &nbsp;
</asp:Content>
