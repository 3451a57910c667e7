Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>The service page (~/server.aspx) on the running site: the service stand-in's status and
''' process data, stop, and start/restart refused without a licence. A test that stops the service
''' starts it again as start.sh does.</summary>
<Collection("Site")>
Public Class ServerPageTests
    Private Const P As String = "ctl00$ContentPlaceHolder1$"
    Private Const Expired As String = "Der 30tägige Demo-Zeitraum ist abgelaufen. Bitte erwerben Sie eine Lizenz um das Produkt weiterhin auszuführen!"

    Private Shared Function Label(ByVal browser As Site, ByVal id As String) As String
        Return HttpUtility.HtmlDecode(Regex.Match(browser.Html, "id=""ctl00_ContentPlaceHolder1_" & id & """[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    ' Whether the service answers on the port of the active server in the computers file.
    Private Shared Function Listening() As Boolean
        Dim port As String = Regex.Match(File.ReadAllText(Site.ServiceFolder & "VisendoMCSComputers.XML"), "port=""(\d+)""").Groups(1).Value
        Try
            Using client As New TcpClient("127.0.0.1", CInt(port))
            End Using
            Return True
        Catch ex As SocketException
            Return False
        End Try
    End Function

    ' Starts the service stand-in with start.sh's command unless it answers, and waits for its port.
    Private Shared Sub StartService()
        If Listening() Then Return
        Dim info As New ProcessStartInfo("bash", "-c ""cd \""$0\"" && setsid -f mono \""$0VisendoMCS.exe\"" < /dev/null >> ../service.log 2>&1"" """ & Site.ServiceFolder & """")
        info.UseShellExecute = False
        Process.Start(info).WaitForExit()
        For i As Integer = 1 To 40
            If Listening() Then Return
            Threading.Thread.Sleep(250)
        Next
    End Sub

    <Fact>
    Public Sub ShowsRunningServiceWithProcessData()
        StartService()
        Dim browser As New Site
        browser.Open("/server.aspx")
        Assert.Equal("Running", Label(browser, "lblStatus"))
        Assert.Contains("./images/lanmetorserver_on.gif", browser.Html)
        Assert.EndsWith(" bytes", Label(browser, "lblSpeicher"))
        Assert.True(CInt(Label(browser, "lblThreads")) > 0)
    End Sub

    ' Stop ends the stand-in and closes its port; Start is refused without a licence; Refresh shows
    ' the service running again once it was started outside the page.
    <Fact>
    Public Sub StopStopsServiceAndStartNeedsLicence()
        StartService()
        Try
            Dim browser As New Site
            browser.Open("/server.aspx")
            browser.Post(Nothing, P & "Server_cmdStop")
            Assert.Equal("Stopped", Label(browser, "lblStatus"))
            Assert.Equal("---", Label(browser, "lblThreads"))
            Assert.False(Listening())
            browser.Post(Nothing, P & "Server_cmdStart")
            Assert.Equal(Expired, Label(browser, "lblerror"))
            Assert.Equal("Stopped", Label(browser, "lblStatus"))
            StartService()
            browser.Post(Nothing, P & "Server_cmdRefresh")
            Assert.Equal("Running", Label(browser, "lblStatus"))
        Finally
            StartService()
        End Try
    End Sub

    ' Restart is refused without a licence as well; the service keeps running.
    <Fact>
    Public Sub RestartNeedsLicence()
        StartService()
        Dim browser As New Site
        browser.Open("/server.aspx")
        browser.Post(Nothing, P & "Server_cmdRestart")
        Assert.Equal(Expired, Label(browser, "lblerror"))
        Assert.Equal("Running", Label(browser, "lblStatus"))
    End Sub
End Class
