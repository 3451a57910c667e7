<%@ Page Language="VB" AutoEventWireup="false" MasterPageFile="~/MasterPage.master" Title="Globale Filtereinstellungen" Inherits="globalfilter" %>
<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <asp:Wizard ID="Wizard1" runat="server" Height="488px" Width="848px" ActiveStepIndex="0" style="vertical-align: top; text-align: left"
        CancelButtonText="" CancelButtonType="Link" DisplaySideBar="False" FinishCompleteButtonText="übernehmen"
        FinishPreviousButtonText="zurück" StartNextButtonText="weitere Einstellungen" StepPreviousButtonText="zurück"
        FinishCompleteButtonType="Link" FinishPreviousButtonType="Link" StartNextButtonType="Link" StepNextButtonText=""
        StepPreviousButtonType="Link">
        <WizardSteps>
            <asp:WizardStep runat="server" Title="Step 1">
                <asp:Label ID="Label1" runat="server" Text="Setzen Sie hier bitte Ihre Filtereinstellungen die für alle Konten gelten" /><br />
                <asp:CheckBox ID="cbExpert" runat="server" AutoPostBack="True" Text="Aktiviere Experteneinstellungen (Globaler Filter wird deaktiviert und Einstellungen müssen pro Konto gesetzt werden)" /><br />
                <asp:Label ID="Label2" runat="server" Text="Filter:" />
                <asp:CheckBoxList ID="CBLFilter" runat="server">
                    <asp:ListItem>Blacklist aktivieren</asp:ListItem>
                    <asp:ListItem>Whitelist aktivieren</asp:ListItem>
                    <asp:ListItem>Unbekannte überprüfen</asp:ListItem>
                </asp:CheckBoxList>
                <asp:CheckBoxList ID="CBLLists" runat="server">
                    <asp:ListItem>Plugin-Filter aktivieren</asp:ListItem>
                    <asp:ListItem>Sperrwort-Filer aktivieren</asp:ListItem>
                    <asp:ListItem>Ignoriere HTML-Tags</asp:ListItem>
                </asp:CheckBoxList>
                <asp:CheckBoxList ID="CBLLearning" runat="server">
                    <asp:ListItem>Aktiviere den lernenden Filter</asp:ListItem>
                    <asp:ListItem>Lerne automatisch von meinen Freunden</asp:ListItem>
                    <asp:ListItem>Lerne automatisch von blockierten Sendern</asp:ListItem>
                    <asp:ListItem>Lerne von wieder versendeten SPAm Mails</asp:ListItem>
                </asp:CheckBoxList>
                <asp:CheckBox ID="cbSpam" runat="server" Text="SPAM zustellen (Mails mit SPAM Inhalt werden als *SPAM* gekennzeichnet und in den Junk Emal Ordner verschoben)" /><br />
                <asp:CheckBox ID="cbAttachment" runat="server" Text="Attachments extrahieren" />
            </asp:WizardStep>
            <asp:WizardStep runat="server" Title="Step 2">
                <asp:Label ID="Label3" runat="server" Text="Aggressivität:" /><br />
                <asp:CheckBox ID="cbAggressiv" runat="server" Text="Aggressiv vorgehen aktivieren (Mails werden direkt vom Server gelöscht)" /><br />
                <asp:Label ID="Label4" runat="server" Text="Schwellenwert:" />
                <asp:Label ID="Label5" runat="server" Text="Whitelist verhalten:" /><br />
                <asp:DropDownList ID="ddlSchwelle" runat="server">
                    <asp:ListItem>0%</asp:ListItem>
                    <asp:ListItem>25%</asp:ListItem>
                    <asp:ListItem>50%</asp:ListItem>
                    <asp:ListItem>75%</asp:ListItem>
                    <asp:ListItem>100%</asp:ListItem>
                </asp:DropDownList>
                <asp:DropDownList ID="ddlWhitelist" runat="server">
                    <asp:ListItem>stop</asp:ListItem>
                    <asp:ListItem>continue</asp:ListItem>
                </asp:DropDownList><br />
                <asp:Label ID="Label6" runat="server" Text="Methode des lernenden Filters:" /><br />
                <asp:DropDownList ID="ddlMethod" runat="server">
                    <asp:ListItem>bayesian</asp:ListItem>
                    <asp:ListItem>alternativ</asp:ListItem>
                </asp:DropDownList><br />
                <asp:Label ID="Label7" runat="server" Text="Trainings Einstellungen:" /><br />
                <asp:Label ID="Label8" runat="server" Text="Mails nicht länger behalten als" />
                <asp:TextBox ID="txtTage" runat="server" Width="48px" />
                <asp:Label ID="Label9" runat="server" Text="Tage und Festplattenspeicher auf " />
                <asp:TextBox ID="txtSize" runat="server" Width="56px" />
                <asp:Label ID="Label10" runat="server" Text="KB begrenzen" /><br />
                <asp:Label ID="Label11" runat="server" Text="Update der externen Liste von DALDAREX:" /><br />
                <asp:Button ID="Button1" runat="server" Text="jetzt updaten" />
                <asp:CheckBox ID="cbAutoUpdate" runat="server" Text="Autoupdate aktivieren" /><br />
                <asp:Label ID="Label12" runat="server" Text="Emails nicht auf SPAM überprüfen ab Größe" />
                <asp:TextBox ID="txtSpamSize" runat="server" Width="56px" />KByte
            </asp:WizardStep>
        </WizardSteps>
    </asp:Wizard>
    <asp:Label ID="lblError" runat="server" ForeColor="DarkRed" />
</asp:Content>
