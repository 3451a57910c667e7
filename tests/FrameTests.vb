''' <summary>The frame (master page, site map, server list) and the Info page on the running site.</summary>
Public Class FrameTests
    <Fact>
    Public Sub InfoShowsFrameWithServersAndVersions()
        Dim browser As New Site
        browser.Open("/Info/Info.aspx")
        ' The tree lists the active server under "Servers" and the configuration node names it.
        Assert.Contains("Servers localhost", browser.Text)
        Assert.Contains("Config - localhost", browser.Text)
        ' Versions come from the files in the service folder; a missing one is reported.
        Dim version As String = FileVersionInfo.GetVersionInfo(Site.ServiceFolder & "VisendoMCS.exe").FileVersion
        Assert.Contains("Server Version: " & version, browser.Text)
        Assert.Contains("VisendoAbout.dll wurde nicht gefunden", browser.Text)
    End Sub

    <Fact>
    Public Sub LoadingPageSaysPleaseWait()
        Dim browser As New Site
        Assert.Contains("Bitte warten...", browser.Open("/AdminTools/loading.aspx"))
    End Sub
End Class
