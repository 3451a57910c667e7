<%@ Page Language="VB" AutoEventWireup="false" Title="Konteneinstellungen"
    MasterPageFile="~/MasterPage.master" Inherits="Einzelkonto" Debug="true"  %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    
  <div style="z-index: 100; left: 8px; width: 560px; position: absolute;
        top: 160px; height: 168px;">
            <table style="width: 472px">
                <tr>
                    <td colspan="2" style="height: 3px">
                        <asp:Label ID="lblKto" runat="server" Height="1px" Text="Hostname:"></asp:Label>
                    <br />
        <asp:TextBox ID="txtKto" runat="server" Width="184px"></asp:TextBox><br />
                    <asp:Label ID="lblServer" runat="server" Text="Posteingangsserver:"></asp:Label>
                    &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                    <asp:Label ID="lblPort" runat="server" Text="Port:"></asp:Label><br />
        <asp:DropDownList ID="ddlServertype" runat="server" AutoPostBack="True">
                            <asp:ListItem Value="110">POP3</asp:ListItem>
                            <asp:ListItem Value="143">IMAP</asp:ListItem>
                            <asp:ListItem Value="995">SPOP3</asp:ListItem>
                            <asp:ListItem Value="993">SIMAP</asp:ListItem>
                        </asp:DropDownList>
                    &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp; &nbsp; &nbsp;
                    <asp:TextBox ID="txtPort" runat="server" Width="56px"></asp:TextBox></td>
                <td colspan="2" style="vertical-align: top; width: 232px;">
                    &nbsp;<br />
                    <br />
                    <br />
                    <asp:Label ID="lblStatus" runat="server" ForeColor="Green"></asp:Label></td>
                </tr>
                <tr>
                    <td colspan="2">
                        <br />
                        <asp:Label ID="lblKtoart" runat="server" Text="Kontenart:"></asp:Label><br />
        <asp:RadioButtonList ID="RBLKontenart" runat="server" Height="56px" Width="104px"
                            AutoPostBack="True">
                            <asp:ListItem Selected="True">Einzelkonto</asp:ListItem>
                            <asp:ListItem>Sammelkonto</asp:ListItem>
                        </asp:RadioButtonList></td>
                <td colspan="2" style="height: 78px; width: 232px;">
        <asp:Label ID="lblUser" runat="server" Text="Benutzername:"></asp:Label><br />
                    <asp:TextBox ID="txtUser" runat="server" Width="176px"></asp:TextBox><br />
        <asp:Label ID="lblPass" runat="server" Text="Passwort:"></asp:Label><br />
                    <asp:TextBox ID="txtPassword" runat="server" Width="176px"></asp:TextBox></td>
                </tr>
                <tr>
                    <td colspan="2">
                        <br />
                        <asp:Label ID="lblZiel" runat="server" Text="ZielAdresse/Domäne"></asp:Label><br />
                    <asp:TextBox ID="txtAddress" runat="server" Width="240px"></asp:TextBox>
                    &nbsp; &nbsp;&nbsp; 
                    <asp:Button ID="btnConnTest" runat="server" Text="Verbindungstest" Width="136px" /></td>
                    <td colspan="2" style="vertical-align: top; width: 232px;">
                        <br />
                        <asp:CheckBox ID="CBMailsbehalten" runat="server" Text="Mails behalten" Width="136px" />
                    &nbsp; &nbsp; &nbsp;
        <asp:CheckBox ID="CBAnonym" runat="server" Enabled="False" Text="Anonyme User zulassen" /></td>
                </tr>
                <tr>
                    <td colspan="2">
                        <br />
                        <asp:Label ID="Label1" runat="server" Text="Verzeichnis:"></asp:Label><br />
                    <asp:TextBox ID="txtPath" runat="server" Enabled="False" Width="432px"></asp:TextBox></td>
                    <td colspan="2">
                        <br />
                        <asp:Button ID="btnSave" runat="server" Text="übernehmen" Width="136px" /></td>
            </tr>
            <tr>
                <td colspan="3" style="text-align: left">
                    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label><br />
                        <asp:Label ID="Infomessage" runat="server" Text="Infomessage"></asp:Label><br />
         <br />
         <br />
         <br />
         <br />
         <br />
         <br />
         <br />
     </div>
</asp:Content>

<asp:Content ID="Content2" ContentPlaceHolderID="ContentPlaceHolder2" runat="Server">
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2"
        Orientation="Horizontal" StaticEnableDefaultPopOutImage="False" style="z-index: 100; left: 216px; position: absolute; top: 40px">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
