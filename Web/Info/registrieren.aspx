<%@ Page Language="VB" masterpagefile="~/MasterPage.master" AutoEventWireup="false" Inherits="registrieren" title="Registrierung" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" 
        Runat="Server">
    <div>
    <fieldset style="width: 685px">
        <div style="text-align: center">
        <table style="text-align: center">
            <tr>
                <td colspan="3">
                    <asp:Label ID="lbl5" runat="server" Text="Lizenzstatus:"></asp:Label><br />
                    <br />
                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                    <asp:Label ID="lbl2" runat="server" Text="Lizenzstatus:"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp;<asp:Label ID="lblstatus" runat="server" Text="Label"></asp:Label><br />
                    <br />
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:Label ID="lbl4" runat="server" Text="Registrierungsdatum:"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:Label ID="lbldate" runat="server" Text="Label"></asp:Label>&nbsp;<br />
                    <br />
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:Label ID="lbl3" runat="server" Text="Verfügbare Clientlizenzen:"></asp:Label>
                    &nbsp; &nbsp; &nbsp;
                    <asp:Label ID="lblClientsAvailable" runat="server" Text="Label"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:Label ID="lbl1" runat="server" Text="Anzahl der Clients:"></asp:Label>
                    &nbsp; &nbsp; &nbsp;&nbsp;
                    <asp:Label ID="lblClientsAll" runat="server" Text="Label"></asp:Label>
                    <hr />
                    <asp:Label ID="Label10" runat="server" Text="Lizenzinformationen:"></asp:Label><br />
                    <br />
                </td>
            </tr>
            <tr>
                <td colspan="3" style="text-align: center">
                    <asp:Label ID="Label11" runat="server" Text="Um diese Version von Lanmetor MCS zu registrieren, tragen Sie bitte Ihre Lizenzkey in das dafür vorgesehene Feld ein."></asp:Label><hr />
                </td>
            </tr>
            <tr>
                <td style="width: 145px">
                    <asp:Label ID="Label12" runat="server" Text="Registrierungstyp:"></asp:Label></td>
                <td style="width: 126px">
                    <asp:Label ID="Label13" runat="server" Text="Lizenzkey:"></asp:Label><br />
                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                    <asp:DropDownList ID="ddlType" runat="server" AutoPostBack="True" Width="240px">
                        <asp:ListItem Value="Http Request">Registrierung über Http Request</asp:ListItem>
                        <asp:ListItem Value="Email">Email Registrierung</asp:ListItem>
                    </asp:DropDownList>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp; &nbsp;
                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                    <asp:TextBox ID="txtLizkey" runat="server" Width="232px"></asp:TextBox><br />
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:Label ID="lblmail" runat="server" Text="Email Adresse:" Visible="False"></asp:Label><br />
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:TextBox ID="txtMail" runat="server" Visible="False" Width="232px"></asp:TextBox>&nbsp;
                </td>
            </tr>
            <tr>
                <td colspan="3">
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                    <asp:Label ID="Label14" runat="server" Text="Lizenzfile:"></asp:Label>
                    <asp:Label ID="lblFile" runat="server">Keine Datei ausgewählt</asp:Label>
                    <hr />
                    <asp:Button ID="btnLizUpdate" runat="server" 
                        Text="Lizenzupdate" CausesValidation="False" />
                    &nbsp; &nbsp; &nbsp;&nbsp;
                    <asp:Button ID="btnReg" runat="server" Text="Registrieren" />
                    &nbsp; &nbsp; &nbsp;&nbsp; &nbsp;
                    <asp:FileUpload ID="btnLizfile" runat="server" /></td>
            </tr>
            <tr>
                <td colspan="3" style="text-align: left">
      <asp:Label ID="lblerror" runat="server" ForeColor="DarkRed"></asp:Label>&nbsp;</td>
            </tr>
        </table>
    </div>
    </fieldset>
      &nbsp;&nbsp;
      <asp:Label ID="Infomessage" runat="server"></asp:Label>&nbsp;<br />
      &nbsp;&nbsp;
      </div>
    
</asp:Content>
