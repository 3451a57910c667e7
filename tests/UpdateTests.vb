Imports System.Text.RegularExpressions

''' <summary>The update list (cUpdater) and installing an update from ~/Info/Info.aspx.</summary>
Public Class UpdateTests

    ' updates.txt: records of three lines beginning at a "title" line, the text after the first "="
    ' counts; rooted and ".." names and an unfinished last record are left out.
    <Fact>
    Public Sub UpdatesListKeepsThreeLineRecordsWithRelativeNames()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim list As String = Path.Combine(dir, "updates.txt")
        File.WriteAllText(list, String.Join(vbCrLf, New String() {
            "; list", "title=Filter=neu", "version=1.2.3.4", "file=nowhere-a.dll",
            "title=rooted", "version=1.0.0.0", "file=/nowhere-b.dll",
            "title=up", "version=1.0.0.0", "file=..\nowhere-c.dll",
            "title=unfinished", "version=1.0.0.0"}))

        Dim updates As UpdateFileList = New cUpdater().getUpdatesList(New Uri(list).AbsoluteUri)

        Assert.Equal(1, updates.Count)
        Dim update As UpdateFile = CType(updates(0), UpdateFile)
        Assert.Equal("Filter=neu", update.Description)
        Assert.Equal("1.2.3.4", update.Version)
        Assert.Equal("nowhere-a.dll", update.Filename)
        Directory.Delete(dir, True)
    End Sub

    ' Info.aspx offers the files that are older than the offered version (the service stand-in
    ' 1.0.0.0 < 1.0.1.0, the client library 0.9.0.0 < 1.0.0.0, the plugin in Plugins 1.2.0.0 <
    ' 1.3.0.0); the ticked client library, which the update server sends chunked without a
    ' Content-Length, is downloaded into Clients and, at the same version now, no longer offered.
    <Fact>
    Public Sub TickedUpdateIsInstalledAndNoLongerOffered()
        Dim installed As String = Site.ServiceFolder & "Clients/VisendoASDOX.dll"
        Dim before As Byte() = File.ReadAllBytes(installed)
        Try
            Dim browser As New Site
            browser.Open("/Info/Info.aspx")
            Assert.Contains("VisendoMCS.exe Dienst (Server) 1.0.1.0", browser.Text)
            Assert.Contains("VisendoASDOX.dll Client-Erweiterung 1.0.0.0", browser.Text)
            Assert.Contains("Linksfilter.dll Link-Filter (Plugin) 1.3.0.0", browser.Text)

            Dim row As Match = Regex.Match(browser.Html, "name=""([^""]*Check)"" />\s*</td><td>VisendoASDOX.dll<")
            browser.Post(New Dictionary(Of String, String) From {{row.Groups(1).Value, "on"}}, "ctl00$ContentPlaceHolder1$btnInstall")

            Assert.Equal("1.0.0.0", FileVersionInfo.GetVersionInfo(installed).FileVersion)
            Assert.DoesNotContain("VisendoASDOX.dll", browser.Text)
            Assert.Contains("VisendoMCS.exe Dienst (Server) 1.0.1.0", browser.Text)
        Finally
            File.WriteAllBytes(installed, before)
        End Try
    End Sub

    ' The plugin comes only as a zip: it is unpacked into the temp folder and copied into Plugins,
    ' the old one kept as Linksfilter.dll.old. The zip library's trial renames an unpacked file now and
    ' then, so the install is tried up to eight times.
    <Fact>
    Public Sub PluginUpdateIsUnzippedIntoPlugins()
        Dim installed As String = Site.ServiceFolder & "Plugins/Linksfilter.dll"
        Dim before As Byte() = File.ReadAllBytes(installed)
        Try
            Dim browser As New Site
            browser.Open("/Info/Info.aspx")
            For attempt As Integer = 1 To 8
                Dim row As Match = Regex.Match(browser.Html, "name=""([^""]*Check)"" />\s*</td><td>Linksfilter.dll<")
                browser.Post(New Dictionary(Of String, String) From {{row.Groups(1).Value, "on"}}, "ctl00$ContentPlaceHolder1$btnInstall")
                If FileVersionInfo.GetVersionInfo(installed).FileVersion = "1.3.0.0" Then Exit For
            Next

            Assert.Equal("1.3.0.0", FileVersionInfo.GetVersionInfo(installed).FileVersion)
            Assert.Contains("Das Update wurde erfolgreich durchgeführt", browser.Text)
            Assert.DoesNotContain("Linksfilter.dll", browser.Text)
            Assert.Equal("1.2.0.0", FileVersionInfo.GetVersionInfo(installed & ".old").FileVersion)
        Finally
            File.WriteAllBytes(installed, before)
            File.Delete(installed & ".old")
        End Try
    End Sub

    ' A record is older when its first differing part is lower (0.5.3.0 against the plugin's
    ' 1.2.0.0), so it is not offered. With more records than the grid's five rows, Install goes
    ' over the rows shown.
    <Fact>
    Public Sub OlderRecordIsNotOfferedAndInstallKeepsToTheShownRows()
        Dim list As String = Path.Combine(Site.Root, "run", "updates", "updates.txt")
        Dim before As String = File.ReadAllText(list)
        Try
            File.WriteAllText(list, before & String.Join(vbCrLf, New String() {
                "title=Link-Filter (alt)", "version=0.5.3.0", "file=Linksfilter.dll",
                "title=a", "version=1.0.0.0", "file=nowhere-a.dll", "title=b", "version=1.0.0.0", "file=nowhere-b.dll",
                "title=c", "version=1.0.0.0", "file=nowhere-c.dll"}) & vbCrLf)
            Dim browser As New Site
            browser.Open("/Info/Info.aspx")
            Assert.DoesNotContain("Link-Filter (alt)", browser.Text)
            browser.Post(Nothing, "ctl00$ContentPlaceHolder1$btnInstall")
            Assert.Equal("", browser.Label("lblError"))
        Finally
            File.WriteAllText(list, before)
        End Try
    End Sub

End Class
