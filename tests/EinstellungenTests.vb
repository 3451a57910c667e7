Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Web
Imports TalleNix.Tool

''' <summary>The further settings pages (~/Einstellungen/*) on the running site: parser, logging with its
''' log archive, log viewer, mail archiving, network with its port check.</summary>
<Collection("Site")>
Public Class EinstellungenTests
    ''' <summary>
    ''' The prefix that the master page's content placeholder puts on every field name; keys in the
    ''' FormOf dictionaries and the button names posted here all carry it.
    ''' </summary>
    Private Const P As String = "ctl00$ContentPlaceHolder1$"
    ''' <summary>
    ''' The service settings file these pages save into; each test that saves reads it first and
    ''' writes it back in its Finally block, so the following tests start from the seed values
    ''' again.
    ''' </summary>
    Private Shared ReadOnly Settings As String = Site.ServiceFolder & "VisendoMCS.xml"

    ' Opens the page, changes the given fields, presses the button and opens the page again.
    Private Shared Function SaveAndReopen(ByVal page As String, ByVal changes As Dictionary(Of String, String), ByVal button As String) As Dictionary(Of String, String)
        ' The post starts from the whole form as the page rendered it, so every field not named in
        ' changes is sent back with the value shown; a change of Nothing removes the key, which is
        ' how an unticked check box is posted.
        Dim browser As New Site
        Dim fields As Dictionary(Of String, String) = Site.FormOf(browser.Open(page))
        For Each c As KeyValuePair(Of String, String) In changes
            If c.Value Is Nothing Then fields.Remove(c.Key) Else fields(c.Key) = c.Value
        Next
        browser.Post(fields, P & button)
        ' A save that fails shows its message in lblError, so an empty label is the first sign the
        ' save went through.
        Assert.Equal("", Site.LabelOf(browser.Html, "lblError"))
        ' A new Site loads the page, so the returned values come from a plain first load of what
        ' was saved and not from the posting browser's form.
        Return Site.FormOf(New Site().Open(page))
    End Function

    <Fact>
    Public Sub ParserShowsAndSavesHeadersAndTimeouts()
        Dim saved As String = File.ReadAllText(Settings)
        Try
            ' Seed state: the first header box is ticked as "To", the third is not ticked, and the
            ' POP3 timeout is 60.
            Dim shown As Dictionary(Of String, String) = Site.FormOf(New Site().Open("/Einstellungen/Parser.aspx"))
            Assert.Equal("To", shown(P & "CBLFilter1$0"))
            Assert.False(shown.ContainsKey(P & "CBLFilter1$2"))
            Assert.Equal("60", shown(P & "txtpop3Timeout"))

            ' Unticks item 0 by leaving it out of the post, ticks item 2 with its value "Bcc" and
            ' raises the timeout by one.
            Dim again As Dictionary(Of String, String) = SaveAndReopen("/Einstellungen/Parser.aspx", New Dictionary(Of String, String) From {
                {P & "CBLFilter1$0", Nothing}, {P & "CBLFilter1$2", "Bcc"}, {P & "txtpop3Timeout", "61"}}, "btnsave")
            Assert.False(again.ContainsKey(P & "CBLFilter1$0"))
            Assert.Equal("Bcc", again(P & "CBLFilter1$2"))
            Assert.Equal("61", again(P & "txtpop3Timeout"))
            ' The connection timeout was not changed, so its 30 shows that untouched fields
            ' survive the save.
            Assert.Equal("30", again(P & "txtConnTimeout"))
        Finally
            File.WriteAllText(Settings, saved)
        End Try
    End Sub

    <Fact>
    Public Sub LoggingShowsAndSavesLogSettings()
        Dim saved As String = File.ReadAllText(Settings)
        Try
            Dim again As Dictionary(Of String, String) = SaveAndReopen("/Einstellungen/logging.aspx", New Dictionary(Of String, String) From {
                {P & "txtSize", "2000"}, {P & "ddlLog", "Detail"}, {P & "cbDelete", "on"}}, "btnSave")
            Assert.Equal("2000", again(P & "txtSize"))
            Assert.Equal("on", again(P & "cbDelete"))
            Assert.Equal("Detail", again(P & "ddlLog"))
            ' ddlTime and txtFolder were posted as shown, so they keep the seed's 7 and the
            ' service folder's Archive.
            Assert.Equal("7", again(P & "ddlTime"))
            Assert.Equal(Site.ServiceFolder & "Archive", again(P & "txtFolder"))
        Finally
            File.WriteAllText(Settings, saved)
        End Try
    End Sub

    ' "Logs archivieren" zips the old logs into the chosen folder, and deletes them only with "Logs
    ' löschen" ticked; today's stay when "Log von heute behalten" is ticked. Unregistered, NetZIP may
    ' store an entry as .gif.
    <Fact>
    Public Sub LogArchiveZipsOldLogsIntoTheChosenFolder()
        Dim logs As String = Site.ServiceFolder & "Logs"
        Dim target As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' The old logs carry the date 2024-01-10 in their names; their text is kept so the Finally
        ' block can put them back after the archive deletes them.
        Dim old As String() = Directory.GetFiles(logs, "*_2024-01-10.log")
        Dim kept As New Dictionary(Of String, String)
        For Each f As String In old
            kept(f) = File.ReadAllText(f)
        Next
        Try
            Dim browser As New Site
            Dim fields As Dictionary(Of String, String) = Site.FormOf(browser.Open("/Einstellungen/logging.aspx"))
            fields(P & "txtFolder") = target
            fields(P & "cbLogToday") = "on"
            ' First run without cbDelete: the old logs must all still be there afterwards.
            browser.Post(fields, P & "btnArchiv")
            Assert.Equal(old.Length, Directory.GetFiles(logs, "*_2024-01-10.log").Length)
            fields(P & "cbDelete") = "on"
            browser.Post(fields, P & "btnArchiv")
            Assert.Equal("Das Archivieren der Log-Dateien war erfolgreich!", Site.LabelOf(browser.Html, "lblInfo"))

            Dim zip As New NetZIP
            ' The zip name carries today's date, not the date of the logs it holds.
            zip.OpenFile(Path.Combine(target, "VMCS_Logs_" & DateTime.Now.ToString("yyyy-MM-dd") & ".zip"))
            Dim names As New List(Of String)
            For Each entry As DictionaryEntry In zip.FileTable
                ' Only the name without its extension is compared, so an entry stored as .gif
                ' still matches.
                names.Add(Path.GetFileNameWithoutExtension(CStr(entry.Key)))
            Next
            zip.CloseFile()
            ' Sorted so the comparison does not depend on the order of FileTable.
            names.Sort()
            Assert.Equal(New String() {"VisendoMCSAdmin_2024-01-10", "VisendoMCSReceive_2024-01-10", "VisendoMCSSend_2024-01-10"}, names.ToArray)
            Assert.Empty(Directory.GetFiles(logs, "*_2024-01-10.log"))
            ' Today's admin log is still there because cbLogToday was ticked for both runs.
            Assert.True(File.Exists(Path.Combine(logs, "VisendoMCSAdmin_" & DateTime.Now.ToString("yyyy-MM-dd") & ".log")))
        Finally
            For Each f As KeyValuePair(Of String, String) In kept
                File.WriteAllText(f.Key, f.Value)
                ' The restored logs get the date in their names as their last write time again.
                File.SetLastWriteTime(f.Key, New DateTime(2024, 1, 10))
            Next
            If Directory.Exists(target) Then Directory.Delete(target, True)
        End Try
    End Sub

    ' The menu posts back with the shown log in the text box (lines with <...> included).
    <Fact>
    Public Sub LogfileShowsTodaysLogs()
        Dim today As String = DateTime.Now.ToString("yyyy-MM-dd")
        Dim browser As New Site
        browser.Open("/Einstellungen/Logfile.aspx")
        ' Menu item "1" shows the receive log and "0" the admin log; each is posted as the menu's
        ' event argument together with the current form.
        For Each item As String In New String() {"1", "0"}
            browser.Post(Site.FormOf(browser.Html), "", P & "MainMenu", item)
            Dim name As String = If(item = "1", "VisendoMCSReceive_", "VisendoMCSAdmin_")
            ' The text box must hold the whole file unchanged, so lines containing markup-like
            ' text are shown and not dropped.
            Assert.Equal(File.ReadAllText(Site.ServiceFolder & "Logs/" & name & today & ".log"), Site.FormOf(browser.Html)(P & "txtLog"))
        Next
        ' The admin log shown last must contain the service's start line.
        Assert.Contains("Service started", browser.Text)
    End Sub

    <Fact>
    Public Sub MailArchivingShowsAndSavesSettings()
        Dim saved As String = File.ReadAllText(Settings)
        Try
            Dim again As Dictionary(Of String, String) = SaveAndReopen("/Einstellungen/MailArchiving.aspx", New Dictionary(Of String, String) From {
                {P & "ddlTime", "30"}, {P & "cbKeepMails", "on"}, {P & "cbActivate", "on"}, {P & "cbDelete", "on"}}, "btnSave")
            Assert.Equal("30", again(P & "ddlTime"))
            Assert.Equal("on", again(P & "cbDelete"))
            Assert.Equal("on", again(P & "cbKeepMails"))
            Assert.Equal("on", again(P & "cbActivate"))
            ' txtFolder was posted as shown and keeps the service folder's Archive.
            Assert.Equal(Site.ServiceFolder & "Archive", again(P & "txtFolder"))
        Finally
            File.WriteAllText(Settings, saved)
        End Try
    End Sub

    ' "Mails archivieren" zips each account's folders, then the Outbound and the Inbound folder once
    ' each into zips of their own; with "Mails löschen" not ticked, the zipped mails stay.
    <Fact>
    Public Sub MailArchiveZipsOutboundAndInboundOnce()
        Dim target As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim mails As New Dictionary(Of String, Byte())
        For Each folder As String In {"alice", "bob", "Outbound", "Inbound"}
            ' Every .eml in the four folders and their subfolders is kept so the Finally block can
            ' restore mails the archive moves or changes.
            For Each f As String In Directory.GetFiles(Site.ServiceFolder & folder, "*.eml", SearchOption.AllDirectories)
                mails(f) = File.ReadAllBytes(f)
            Next
        Next
        Try
            Dim browser As New Site
            Dim fields As Dictionary(Of String, String) = Site.FormOf(browser.Open("/Einstellungen/MailArchiving.aspx"))
            fields(P & "txtFolder") = target
            browser.Post(fields, P & "btnArchive")
            Assert.Equal("", Site.LabelOf(browser.Html, "lblError"))
            ' The Outbound zip ("RootMails") and the Inbound zip each hold exactly one entry,
            ' which shows that each folder was zipped once.
            For Each name As String In {"RootMails", "Inbound - RootMails"}
                Dim zip As New NetZIP
                zip.OpenFile(Path.Combine(target, "VMCS_" & name & "_" & DateTime.Now.ToString("yyyy-MM-dd") & ".zip"))
                Assert.Equal(1, zip.FileTable.Count)
                zip.CloseFile()
            Next
            ' "Mails löschen" was not ticked, so the inbound mail is still in place after zipping.
            Assert.True(File.Exists(Site.ServiceFolder & "Inbound/0001.eml"))
        Finally
            For Each f As KeyValuePair(Of String, Byte()) In mails
                File.WriteAllBytes(f.Key, f.Value)
                ' The restored mails get 2024-01-10 as their last write time.
                File.SetLastWriteTime(f.Key, New DateTime(2024, 1, 10))
            Next
            If Directory.Exists(target) Then Directory.Delete(target, True)
        End Try
    End Sub

    ' The network settings are saved through the settings channel's "set".
    <Fact>
    Public Sub NetworkSavesAChangedPort()
        Dim saved As String = File.ReadAllText(Settings)
        Try
            Dim again As Dictionary(Of String, String) = SaveAndReopen("/Einstellungen/network.aspx", New Dictionary(Of String, String) From {
                {P & "txtPortPlugin", "8492"}}, "btnSave")
            Assert.Equal("8492", again(P & "txtPortPlugin"))
            Assert.Equal("8484", again(P & "txtPortAdmin"))
            Assert.Equal("127.0.0.1", again(P & "ddlIP"))
        Finally
            File.WriteAllText(Settings, saved)
        End Try
    End Sub

    ' "Check Port" binds the port on the host's first address: busy while a listener holds it on
    ' all addresses, free once it is gone.
    <Fact>
    Public Sub CheckPortTellsBusyFromFree()
        ' Port 0 lets the system pick a free port, and IPAddress.Any holds it on all addresses, so
        ' the page's bind on the host's first address has to fail.
        Dim listener As New TcpListener(IPAddress.Any, 0)
        listener.Start()
        ' The port actually bound, read back from the listener's endpoint.
        Dim port As String = CStr(CType(listener.LocalEndpoint, IPEndPoint).Port)
        Dim browser As New Site
        Dim fields As Dictionary(Of String, String) = Site.FormOf(browser.Open("/Einstellungen/network.aspx"))
        fields(P & "txtPortAdmin") = port
        browser.Post(fields, P & "btnPortAdmin")
        ' A busy port shows its message in lblError and leaves lblInfo empty.
        Assert.NotEqual("", Site.LabelOf(browser.Html, "lblError"))
        Assert.Equal("", Site.LabelOf(browser.Html, "lblInfo"))

        ' Stopping the listener frees the port; the page is opened again so the next post starts
        ' from a fresh form.
        listener.Stop()
        fields = Site.FormOf(browser.Open("/Einstellungen/network.aspx"))
        fields(P & "txtPortAdmin") = port
        browser.Post(fields, P & "btnPortAdmin")
        Assert.Equal("", Site.LabelOf(browser.Html, "lblError"))
        ' With the port free, the info label shows this exact sentence with the port number in it.
        Assert.Equal("Der Port " & port & " ist frei und kann verwendet werden!", Site.LabelOf(browser.Html, "lblInfo"))
    End Sub
End Class
