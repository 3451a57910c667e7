<%@ Page Language="VB" AutoEventWireup="false" Inherits="spamnotify"
    title="Spam Mitteilung" MasterPageFile="~/MasterPage.master"  %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <div align="center" style="width: 100%; border-right: #aaaaaa thin solid; border-top: #aaaaaa thin solid; border-left: #aaaaaa thin solid; border-bottom: #aaaaaa thin solid; background-color: #ffffff;">
    <fieldset>
        <div style="padding:4px">
        <table style="text-align: center" border="0" cellspacing="3">
            <tr>
                <td colspan="2" style="width: 32px">
                    <asp:Label ID="Label1" runat="server" Text="Hier können Sie die nötigen Einstellungen für die Spam Benachrichtigung setzen"></asp:Label><br />
                </td>
            </tr>
            <tr>
                <td colspan="2" style="width: 32px">
                    <asp:CheckBox ID="cbActivateSpam" runat="server" Text="Spam Benachrichtigung aktivieren für:"
                        Width="304px" AutoPostBack="True" /></td>
                <td style="text-align: center">
                    <asp:Label ID="Label2" runat="server" Text="Ziel Email Adresse" ></asp:Label><span style="color: #ff0000"></span></td>
            </tr>
            <tr>
                <td colspan="2" style="width: 32px">
                    <asp:CheckBox ID="cbBlacklist" runat="server" Text="Blacklist" /></td>
                <td style="text-align: center">
                    <asp:TextBox ID="txtBlack" runat="server" Width="168px"></asp:TextBox></td>
            </tr>
            <tr>
                <td colspan="2" style="width: 32px; height: 15px">
                    <asp:CheckBox ID="cbKeywords" runat="server" Text="Sperrwörter" /></td>
                <td style="height: 15px; text-align: center">
                    <asp:TextBox ID="txtKeyword" runat="server" Width="168px"></asp:TextBox></td>
            </tr>
            <tr>
                <td colspan="2" style="width: 32px; height: 15px">
                    <asp:CheckBox ID="cbLearningFilter" runat="server" Text="Selbstlernender Filter"
                        Width="136px" /></td>
                <td style="height: 15px; text-align: center">
                    <asp:TextBox ID="txtLearning" runat="server" Width="168px"></asp:TextBox></td>
            </tr>
            <tr>
                <td colspan="2" style="width: 32px; height: 15px">
                    <asp:CheckBox ID="cbPlugin" runat="server" Text="Plugins" /></td>
                <td style="height: 15px; text-align: center">
                    <asp:TextBox ID="txtPlugin" runat="server" Width="168px"></asp:TextBox></td>
            </tr>
            <tr>
                <td colspan="2" style="width: 32px; height: 15px">
                    <asp:CheckBox ID="cbAll" runat="server" Text="Alle in einer Mail zusammenfassen"
                        Width="312px" AutoPostBack="True" /></td>
                <td style="height: 15px; text-align: center">
                    <asp:TextBox ID="txtAll" runat="server" Width="168px"></asp:TextBox>
                    </td>
            </tr>
            <tr>
                <td style="text-align: right">
                    <asp:Button ID="btnSave" runat="server" Text="übernehmen" /></td>
            </tr>
        </table>
        <asp:Label ID="lblError" runat="server" ForeColor="DarkRed"></asp:Label>
        </div>
    </fieldset>
    </div>

</asp:Content>
