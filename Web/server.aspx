<%@ Page Language="VB" MasterPageFile="~/MasterPage.master" AutoEventWireup="false" Inherits="_Default" Title="MCS Server" Culture="auto" UICulture="auto" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" runat="Server">
    <div>
    <fieldset>
    <div style="position: relative; width: 560px; height: 440px">
         <a><asp:Label ID="Label1" runat="server" Style="z-index: 100; left: 56px; position: absolute; top: 40px" Font-Names="Tahoma" Font-Size="Small">Status:</asp:Label></a>
         <a onmouseout="changeContent('')" onmouseover="changeContent('Hier sehen Sie ob der Dienst läuft')"><asp:Label ID="lblStatus" runat="server" Style="z-index: 101; left: 192px; position: absolute; top: 40px" Font-Names="Tahoma" Font-Size="Small"></asp:Label></a>
         <a onmouseout="changeContent('')" onmouseover="changeContent('Klicken Sie hier um den Dienst zu starten')"><asp:Button ID="Server_cmdStart" runat="server" CssClass="button" Height="24px" Style="z-index: 102; left: 352px; position: absolute; top: 32px" Text="Starten" Width="85px" /></a>
         <a onmouseout="changeContent('')" onmouseover="changeContent('Klicken Sie hier um den Dienst zu stoppen')"><asp:Button ID="Server_cmdStop" runat="server" CssClass="button" Height="24px" Style="z-index: 103; left: 353px; position: absolute; top: 32px" Text="Anhalten" Width="85px" /></a>
         <a onmouseout="changeContent('')" onmouseover="changeContent('Klicken Sie hier um den Dienst neu zu starten')"><asp:Button ID="Server_cmdRestart" runat="server" CssClass="button" Height="24px" Style="z-index: 104; left: 440px; position: absolute; top: 32px" Text="Neustarten" Width="85px" /></a>
         <a onmouseout="changeContent('')" onmouseover="changeContent('Klicken Sie hier um die Anzeige zu aktualisieren')"><asp:Button ID="Server_cmdRefresh" runat="server" CssClass="button" Style="z-index: 105; left: 413px; position: absolute; top: 360px" Text="Aktualisieren" /></a>
        <asp:Label ID="lblerror" runat="server" ForeColor="DarkRed" Style="z-index: 120; left: 8px; position: absolute; top: 408px"></asp:Label>
        <a onmouseout="changeContent('')" onmouseover="changeContent('Zeigt wann der Dienst gestartet wurde')"><asp:Label ID="Label2" runat="server" Style="z-index: 107; left: 56px; position: absolute; top: 120px" Font-Names="Tahoma" Font-Size="Small">Startzeit:</asp:Label></a>
        <a onmouseout="changeContent('')" onmouseover="changeContent('Zeigt wieviel Speicher der Dienst derzeit verbraucht')"><asp:Label ID="Label3" runat="server" Style="z-index: 108; left: 56px; position: absolute; top: 152px" Font-Names="Tahoma" Font-Size="Small">Speicher:</asp:Label></a>
        <a onmouseout="changeContent('')" onmouseover="changeContent('Zeigt wieviel virtueller Speicher der Dienst benötigt')"><asp:Label ID="Label4" runat="server" Style="z-index: 109; left: 56px; position: absolute; top: 184px" Font-Names="Tahoma" Font-Size="Small">Virt. Speicher:</asp:Label></a>
        <a onmouseout="changeContent('')" onmouseover="changeContent('Zeigt die Prozessorlaufzeit')"><asp:Label ID="Label5" runat="server" Style="z-index: 110; left: 56px; position: absolute; top: 216px" Font-Names="Tahoma" Font-Size="Small">Prozessorzeit:</asp:Label></a>
        <a onmouseout="changeContent('')" onmouseover="changeContent('Zeigt die Threads')"><asp:Label ID="Label6" runat="server" Style="z-index: 111; left: 56px; position: absolute; top: 248px" Font-Names="Tahoma" Font-Size="Small">Threads:</asp:Label></a>
        <asp:Label ID="lblStartzeit" runat="server" Style="z-index: 112; left: 160px; position: absolute; top: 120px" Font-Names="Tahoma" Font-Size="Small"></asp:Label>
        <asp:Label ID="lblSpeicher" runat="server" Style="z-index: 113; left: 160px; position: absolute; top: 152px" Font-Names="Tahoma" Font-Size="Small"></asp:Label>
        <asp:Label ID="lblVirt" runat="server" Style="z-index: 114; left: 160px; position: absolute; top: 184px" Font-Names="Tahoma" Font-Size="Small"></asp:Label>
        <asp:Label ID="lblProzzeit" runat="server" Style="z-index: 115; left: 160px; position: absolute; top: 216px" Font-Names="Tahoma" Font-Size="Small"></asp:Label>
        <asp:Label ID="lblThreads" runat="server" Style="z-index: 116; left: 160px; position: absolute; top: 248px" Font-Names="Tahoma" Font-Size="Small"></asp:Label>
        <hr size="1" style="z-index: 119; left: 40px; position: absolute; top: 72px; height: 1px"
            width="500" />
        <a onmouseout="changeContent('')" onmouseover="changeContent('Status')"><asp:Image ID="imgStatus" runat="server" Height="24px" Style="z-index: 117; left: 160px; position: absolute; top: 32px" Width="24px" /></a>
    </div>
    </fieldset>
    </div>
</asp:Content>
