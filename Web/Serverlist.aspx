<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="Serverlist" Title="Serverliste" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:Label ID="Label1" runat="server" Text="Server"></asp:Label>
    <asp:GridView ID="GVServers" runat="server" AllowPaging="True" AllowSorting="True" PageSize="5" Width="100%">
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
                    <asp:CheckBox ID="checkserver" runat="server" />
                </ItemTemplate>
            </asp:TemplateField>
        </Columns>
        <RowStyle CssClass="row1" HorizontalAlign="Center" />
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
    </asp:GridView>
    <asp:Label ID="lblPageServer" runat="server"></asp:Label>
    <asp:Label ID="lblServerNumber" runat="server"></asp:Label>
    <br />
    <asp:Label ID="Label2" runat="server" Text="Name:"></asp:Label>
    <asp:TextBox ID="txtName" runat="server"></asp:TextBox>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="txtName" ValidationGroup="Server" ErrorMessage="*"></asp:RequiredFieldValidator>
    <asp:Label ID="Label3" runat="server" Text="Port:"></asp:Label>
    <asp:TextBox ID="txtPort" runat="server"></asp:TextBox>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="txtPort" ValidationGroup="Server" ErrorMessage="*"></asp:RequiredFieldValidator>
    <asp:RegularExpressionValidator ID="RegularExpressionValidator1" runat="server" ControlToValidate="txtPort" ValidationGroup="Server" ValidationExpression="\d+" ErrorMessage="*"></asp:RegularExpressionValidator>
    <asp:LinkButton ID="lbSaveServer" runat="server" Visible="False" ValidationGroup="Server">speichern</asp:LinkButton>
    <asp:LinkButton ID="LBCancel" runat="server" Visible="False" CausesValidation="False">abbrechen</asp:LinkButton>
    <br />
    <asp:Button ID="btnAddServer" runat="server" Text="hinzufügen" ValidationGroup="Server" />
    <asp:Button ID="btnEditServer" runat="server" Text="bearbeiten" CausesValidation="False" />
    <asp:Button ID="btnUseServer" runat="server" Text="verwenden" CausesValidation="False" />
    <asp:Button ID="btnDeleteServer" runat="server" Text="löschen" CausesValidation="False" />
    <br />
    <asp:Label ID="Label4" runat="server" Text="Clients"></asp:Label>
    <asp:GridView ID="GVClients" runat="server" AllowPaging="True" AllowSorting="True" PageSize="5" Width="100%">
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
                    <asp:CheckBox ID="Checkclient" runat="server" />
                </ItemTemplate>
            </asp:TemplateField>
        </Columns>
        <RowStyle CssClass="row1" HorizontalAlign="Center" />
        <HeaderStyle CssClass="grid-header" HorizontalAlign="Center" />
    </asp:GridView>
    <asp:Label ID="lblPageClient" runat="server"></asp:Label>
    <asp:Label ID="lblClientNumber" runat="server"></asp:Label>
    <br />
    <asp:Label ID="Label5" runat="server" Text="Client:"></asp:Label>
    <asp:TextBox ID="txtClient" runat="server"></asp:TextBox>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="txtClient" ValidationGroup="Client" ErrorMessage="*"></asp:RequiredFieldValidator>
    <asp:RegularExpressionValidator ID="RegularExpressionValidator2" runat="server" ControlToValidate="txtClient" ValidationGroup="Client" ValidationExpression="[A-Za-z_][\w.-]*" ErrorMessage="*"></asp:RegularExpressionValidator>
    <asp:Label ID="Label6" runat="server" Text="Datum:"></asp:Label>
    <asp:TextBox ID="txtdate" runat="server"></asp:TextBox>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator4" runat="server" ControlToValidate="txtdate" ValidationGroup="Client" ErrorMessage="*"></asp:RequiredFieldValidator>
    <asp:RegularExpressionValidator ID="RegularExpressionValidator3" runat="server" ControlToValidate="txtdate" ValidationGroup="Client" ValidationExpression="\d{1,4}[-./]\d{1,2}[-./]\d{1,4}" ErrorMessage="*"></asp:RegularExpressionValidator>
    <asp:LinkButton ID="lbSaveClients" runat="server" Visible="False" ValidationGroup="Client">speichern</asp:LinkButton>
    <asp:LinkButton ID="lbcancel2" runat="server" Visible="False" CausesValidation="False">abbrechen</asp:LinkButton>
    <br />
    <asp:Button ID="btnAddClient" runat="server" Text="hinzufügen" ValidationGroup="Client" />
    <asp:Button ID="btnEditClient" runat="server" Text="bearbeiten" CausesValidation="False" />
    <asp:Button ID="btnDeleteClient" runat="server" Text="löschen" CausesValidation="False" />
    <br />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label>
</asp:Content>
