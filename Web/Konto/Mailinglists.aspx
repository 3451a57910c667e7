<%@ Page Title="Mailingliste" MasterPageFile="~/MasterPage.master" Language="VB" Inherits="Mailinglists"
    AutoEventWireup="false" %>

<asp:Content ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <div id="hauptmodul">
        <fieldset style="width: 800">
            <div style="vertical-align: text-top">
                <asp:GridView ID="GVMailingList" runat="server" AllowSorting="True" BorderColor="White"
                    BorderStyle="None" BorderWidth="0px" CellPadding="2" PageSize="15" Width="100%"
                    AllowPaging="True">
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
                    <EmptyDataTemplate>
                        <asp:Label ID="Label10" runat="server" Text="Label">Es wurden noch keine Mailinglisten eingetragen</asp:Label>
                    </EmptyDataTemplate>
                </asp:GridView>
                <br />
                <asp:LinkButton ID="LinkButton1" runat="server">löschen</asp:LinkButton>
            &nbsp; &nbsp; &nbsp;&nbsp;
        <hr size="1" style="width: 100%; height: 1px" width="500" />
            &nbsp;<br />
                <asp:Label ID="Label1" runat="server" Text="Absender:"></asp:Label>
                <asp:Label ID="Label2" runat="server" Text="Empfänger:"></asp:Label><br />
                <asp:TextBox ID="TextBox1" runat="server" Width="144px"></asp:TextBox>
            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
            &nbsp; &nbsp; &nbsp;&nbsp;
                <asp:TextBox ID="TextBox2" runat="server"></asp:TextBox>
            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                <asp:LinkButton ID="LinkButton2" runat="server">Mailingliste hinzufügen</asp:LinkButton>
                <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label></div>
    </fieldset>
    </div>
</asp:Content>
