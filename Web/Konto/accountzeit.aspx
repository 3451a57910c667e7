<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="newaccountzeit" Title="Zeitplanung" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:RadioButtonList ID="CBIntervall" runat="server" RepeatDirection="Horizontal" Width="312px" AutoPostBack="True">
        <asp:ListItem Selected="True">Server verbinden um</asp:ListItem>
        <asp:ListItem>Intervall in Minuten</asp:ListItem>
    </asp:RadioButtonList>
    <asp:TextBox ID="txtConnectAt" runat="server" Width="56px" Text="15:00:00"></asp:TextBox>
    <asp:TextBox ID="txtMins" runat="server" Width="56px" Text="5"></asp:TextBox>
    <br />
    <asp:Label ID="Label3" runat="server" Text="Intervall Start:"></asp:Label>
    <asp:Label ID="Label4" runat="server" Text="Intervall Ende:"></asp:Label>
    <br />
    <asp:TextBox ID="txtIntervallBegin" runat="server" Width="56px" Text="00:00:01"></asp:TextBox>
    <asp:TextBox ID="txtIntervallEnd" runat="server" Width="56px" Text="23:59:00"></asp:TextBox>
    <br />
    <asp:Label ID="Label5" runat="server" Text="Emails holen uns zustellen:"></asp:Label>
    <br />
    <asp:RadioButtonList ID="RBLTime" runat="server" RepeatDirection="Horizontal" AutoPostBack="True">
        <asp:ListItem Selected="True">Täglich</asp:ListItem>
        <asp:ListItem>Wöchentlich</asp:ListItem>
        <asp:ListItem>Monatlich</asp:ListItem>
    </asp:RadioButtonList>
    <asp:CheckBoxList ID="CBTage" runat="server" RepeatDirection="Horizontal" Visible="False" Width="312px">
        <asp:ListItem>Mo</asp:ListItem>
        <asp:ListItem>Di</asp:ListItem>
        <asp:ListItem>Mi</asp:ListItem>
        <asp:ListItem>Do</asp:ListItem>
        <asp:ListItem>Fr</asp:ListItem>
        <asp:ListItem>Sa</asp:ListItem>
        <asp:ListItem>So</asp:ListItem>
    </asp:CheckBoxList>
    <br />
    <asp:Label ID="lblMonat" runat="server" Text="abholen am:" Visible="False" Width="64px"></asp:Label>
    <br />
    <asp:DropDownList ID="ddlMonat" runat="server" Visible="False">
        <asp:ListItem>Januar</asp:ListItem>
        <asp:ListItem>Februar</asp:ListItem>
        <asp:ListItem>März</asp:ListItem>
        <asp:ListItem>April</asp:ListItem>
        <asp:ListItem>Mai</asp:ListItem>
        <asp:ListItem>Juni</asp:ListItem>
        <asp:ListItem>Juli</asp:ListItem>
        <asp:ListItem>August</asp:ListItem>
        <asp:ListItem>September</asp:ListItem>
        <asp:ListItem>Oktober</asp:ListItem>
        <asp:ListItem>November</asp:ListItem>
        <asp:ListItem>Dezember</asp:ListItem>
    </asp:DropDownList>
    <br />
    <asp:Label ID="Label6" runat="server" Text="Empfangsgröße &amp; Anzahl:"></asp:Label>
    <br />
    <asp:CheckBox ID="CBEmpfang" runat="server" Text="Mails nicht empfangen über Größe KByte:" AutoPostBack="True" />
    <br />
    <asp:TextBox ID="txtsize" runat="server" Width="48px" Text="300"></asp:TextBox>
    <br />
    <asp:Label ID="Label8" runat="server" Text="im Zeitraum von:"></asp:Label>
    <asp:Label ID="Label9" runat="server" Text="bis:"></asp:Label>
    <br />
    <asp:TextBox ID="txtZeit1" runat="server" Width="72px" Text="00:00:00"></asp:TextBox>
    <asp:TextBox ID="txtZeit2" runat="server" Width="80px" Text="00:00:00"></asp:TextBox>
    <br />
    <asp:Label ID="Label10" runat="server" Text="Maximale Anzahl von Mails die pro Verbindung abgeholt werden sollen:"></asp:Label>
    <br />
    <asp:TextBox ID="txtmailnumber" runat="server" Width="40px" Text="500"></asp:TextBox>
    <br />
    <asp:Button ID="btnSave" runat="server" Text="übernehmen" />
    <br />
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label>
    <br />
    <asp:Label ID="Infomessage" runat="server" Text="Infomessage" ForeColor="RoyalBlue"></asp:Label>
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
