<%@ Page Language="VB" AutoEventWireup="false" Inherits="smtptarget" MasterPageFile="~/MasterPage.master" Title="SMTP Einstellungen" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">

    <div style="width: 760px; height: 424px">
    <div style="left: 0px; width: 80%">
    &nbsp;<fieldset style="width: 65%"><legend>Statische Einstellungen</legend>
        <asp:Label ID="Label1" runat="server" Text="SMTP Server:"></asp:Label>
        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
        <asp:Label ID="Label2" runat="server" Text="Port:"></asp:Label><br />
        <asp:TextBox ID="txtSmtp" runat="server"></asp:TextBox>
        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;&nbsp; &nbsp;
        <asp:TextBox ID="txtPort" runat="server"></asp:TextBox><br />
        <asp:Label ID="Label3" runat="server" Text="Postmaster:"></asp:Label><br />
        <asp:TextBox ID="txtMaster" runat="server"></asp:TextBox><br />
        <hr id="HR1" size="1" style="width: 100%; height: 1px" width="500" language="javascript" onclick="return HR1_onclick()" />
        &nbsp;<br />
        <asp:CheckBoxList ID="CblOptions" runat="server" RepeatDirection="Horizontal" Width="344px">
            <asp:ListItem>SSL verwenden</asp:ListItem>
            <asp:ListItem>Unzustellbarkeitsberichte versenden</asp:ListItem>
        </asp:CheckBoxList><br />
        <hr id="Hr2" size="1" style="width: 100%; height: 1px" width="500" language="javascript" onclick="return HR1_onclick()" />
        &nbsp;<br />
        <asp:Label ID="Label4" runat="server" Text="Benutzer:"></asp:Label><br />
        <asp:TextBox ID="txtBenutzer" runat="server"></asp:TextBox>
        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
        <asp:CheckBox ID="CBAuth" runat="server" Text="SMTP Authentifizierung aktivieren"
            AutoPostBack="True" /><br />
        <asp:Label ID="Label5" runat="server" Text="Passwort:"></asp:Label><br />
        <asp:TextBox ID="txtPass" runat="server"></asp:TextBox>
        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
        &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
        <asp:DropDownList ID="ddlMethod" runat="server">
            <asp:ListItem>NoLogin</asp:ListItem>
            <asp:ListItem>CramMD5</asp:ListItem>
            <asp:ListItem>AuthLogin</asp:ListItem>
            <asp:ListItem>LoginPlain</asp:ListItem>
            <asp:ListItem>NTLM</asp:ListItem>
        </asp:DropDownList>
        <asp:Button ID="btnSave" runat="server"  Text="übernehmen"></asp:Button><br />
        &nbsp;<asp:Label id="lblerror" runat="server" ForeColor="DarkRed"></asp:Label></div>
    </fieldset>
    </div>
</asp:Content>

<asp:Content id="Content2" runat="server" contentplaceholderid="ContentPlaceHolder2">
    &nbsp;
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" Orientation="Horizontal" StaticEnableDefaultPopOutImage="False" style="z-index: 100;
        left: 216px; position: absolute; top: 40px" MaximumDynamicDisplayLevels="2">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem NavigateUrl="~/SMTPIN/smtpin.aspx" Selected="True" Text="Allgemein"
                Value="Allgemein"></asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPIN/Proxy.aspx" Text="Proxy und Filter" Value="Zeitplanung">
            </asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
