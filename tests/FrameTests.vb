''' <summary>The frame (master page, site map, server list) and the Info page on the running site.</summary>
Public Class FrameTests
    <Fact>
    Public Sub InfoShowsFrameWithServersAndVersions()
        Dim browser As New Site
        browser.Open("/Info/Info.aspx")
        ' The tree lists the active server under "Servers" and the configuration node names it.
        Assert.Contains("Servers localhost", browser.Text)
        Assert.Contains("Config - localhost", browser.Text)
        ' Versions come from the files in the service folder.
        For Each shown As String() In {New String() {"lblServer", "VisendoMCS.exe"}, New String() {"lblAbout", "VisendoAbout.dll"},
                                       New String() {"lblAdmin", "VisendoAntiSpamAdmin.dll"}, New String() {"lblPlugin", "Clients/VisendoASDOX.dll"}}
            Assert.Equal(FileVersionInfo.GetVersionInfo(Site.ServiceFolder & shown(1)).FileVersion, browser.Label(shown(0)))
        Next
        Assert.Contains("Server Version: 1.0.0.0", browser.Text)
    End Sub

    <Fact>
    Public Sub LoadingPageSaysPleaseWait()
        Dim browser As New Site
        Assert.Contains("Bitte warten...", browser.Open("/AdminTools/loading.aspx"))
    End Sub
End Class
