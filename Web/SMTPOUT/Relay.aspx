<%@ Page Language="VB" AutoEventWireup="false" Inherits="Relay"  MasterPageFile="~/MasterPage.master" Title="Relay Restrictions" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="server">
    <div align="center">
                    <fieldset style="width: 700px">
            <legend><b>Relay Restrictions</b></legend>

                <table border="1" cellpadding="2" cellspacing="2" style="vertical-align: top; text-align: left;
                    width: 700px;">
                    <tr>
                        <td colspan="3" rowspan="1">
                            <asp:Label ID="Label1" runat="server" Text="Wählen Sie welcher Computer über den virtuellen Server relayen darf:"></asp:Label><br />
                            <br />
                            <asp:CheckBoxList ID="cblRelay" runat="server" RepeatDirection="Horizontal" Width="288px">
                                <asp:ListItem Text="Only the list below"></asp:ListItem>
                                <asp:ListItem Text="All except the list below"></asp:ListItem>
                            </asp:CheckBoxList><br />
                        </td>
                    </tr>
                    <tr>
                        <td rowspan="3" style="vertical-align: top; width: 290px">
                            <asp:Label ID="Label2" runat="server" Text="Computers:"></asp:Label><br />
                            <br />
                            &nbsp;
                            <asp:ListBox ID="lbIps" runat="server" Height="240px" Width="192px"></asp:ListBox></td>
                        <td colspan="2" rowspan="2" style="height: 43px">
                            <asp:RadioButton ID="rbOneCPU" runat="server" Text="Ein Computer:" Enabled="False" />
                            &nbsp; &nbsp;<br />
                            &nbsp; &nbsp; &nbsp;
                            <asp:TextBox ID="txtIP" runat="server" Enabled="False"></asp:TextBox>
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                            &nbsp; &nbsp; &nbsp; &nbsp;
                            <asp:Button ID="btnDNS" runat="server" Text="DNS Lookup..." Enabled="False" /><br />
                            <br />
                            <asp:RadioButton ID="rbMoreCPU" runat="server" Text="Mehrere Computer:" /><br />
                            &nbsp; &nbsp; &nbsp;
                            <asp:Label ID="Label3" runat="server" Text="Subnet Adresse:"></asp:Label>
                            <asp:Label ID="Label4" runat="server" Text="Subnet Mask:"></asp:Label><br />
                            &nbsp; &nbsp; &nbsp;
                            <asp:TextBox ID="txtIP2" runat="server" Enabled="False"></asp:TextBox>
                            &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp; &nbsp;
                            &nbsp; &nbsp; &nbsp; &nbsp;
                            <asp:TextBox ID="txtIP3" runat="server" Enabled="False"></asp:TextBox><br />
                            <br />
                            <asp:RadioButton ID="rbDomain" runat="server" Text="Domäne" Enabled="False" /><br />
                            &nbsp; &nbsp; &nbsp;
                            <asp:Label ID="Label5" runat="server" Text="Name:"></asp:Label><br />
                            &nbsp; &nbsp; &nbsp;
                            <asp:TextBox ID="txtName" runat="server" Enabled="False"></asp:TextBox></td>
                    </tr>
                    <tr>
                    </tr>
                    <tr>
                        <td colspan="2" rowspan="1" style="text-align: center">
                            <asp:Button ID="btnAdd" runat="server" Enabled="False" Text="hinzufügen" />
                            &nbsp; &nbsp; &nbsp; &nbsp;&nbsp;
                            <asp:Button ID="btnRemove" runat="server" Text="löschen" /><br />
                        </td>
                    </tr>
                    <tr>
                        <td colspan="3" rowspan="1" style="text-align: left">
                            <br />
                            <asp:CheckBox ID="CheckBox1" runat="server" Text="Erlaube allen Computern, welche sich erfolgreich auf den Relay angemeldet haben trotzdem Zugriff" /></td>
                    </tr>
                </table>
            </div>
            </fieldset>
            </div>
</asp:Content>
<asp:Content ID="Content2" runat="server" ContentPlaceHolderID="ContentPlaceHolder2">
    <asp:Menu ID="MainMenu" runat="server" DynamicEnableDefaultPopOutImage="False" MaximumDynamicDisplayLevels="2"
        Orientation="Horizontal" StaticEnableDefaultPopOutImage="False"
        Style="z-index: 100;
        left: 216px; position: absolute; top: 40px">
        <StaticMenuStyle CssClass="menu" />
        <StaticMenuItemStyle CssClass="menuItem" />
        <DynamicHoverStyle CssClass="menuPopupItem" />
        <DynamicMenuStyle CssClass="menuPopup" />
        <StaticSelectedStyle CssClass="menuSelectedItem" />
        <DynamicMenuItemStyle CssClass="menuPopupItem" Font-Strikeout="False" />
        <Items>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/smtpout.aspx" Text="Proxy" Value="Proxy">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Filter.aspx" Text="Filter" Value="Filter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Whitelist.aspx" Text="Whitelist" Value="Whitelist">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Blacklist.aspx" Text="Blacklist" Value="Blacklist">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Sperrwoerter.aspx" Text="Sperrwörter" Value="Sperrwörter">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Members.aspx" Text="Mitglieder" Value="Mitglieder">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Relay.aspx" Text="Relay" Value="Relay" Selected="True">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/Uebermittlung.aspx" Text="Übermittlung" Value="Übermittlung">
            </asp:MenuItem>
            <asp:MenuItem NavigateUrl="~/SMTPOUT/DNSCache.aspx" Text="DNS Cache" Value="DNS Cache">
            </asp:MenuItem>
        </Items>
        <StaticHoverStyle CssClass="menuItemHover" />
    </asp:Menu>
</asp:Content>
