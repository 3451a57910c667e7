Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>Steps shared by the Konto and AdminTools tests.</summary>
Friend Module PageForm
    Public Const P As String = "ctl00$ContentPlaceHolder1$"

    ' accounts.aspx: Edit on a row (0 = first) opens that account's settings.
    Public Sub OpenAccount(ByVal browser As Site, ByVal row As Integer)
        browser.Open("/Konto/accounts.aspx")
        browser.Post(Nothing, , P & "GVKonten", "Edit$" & row)
    End Sub

    ' The port of a listener of the mail server (pop3, pop3s, imap, imaps) as start.sh set it up.
    Public Function MailPort(ByVal listener As String) As Integer
        Dim conf As String = File.ReadAllText(Path.Combine(Site.Root, "run", "dovecot.conf"))
        Return CInt(Regex.Match(conf, "inet_listener " & listener & " \{\s*port = (\d+)").Groups(1).Value)
    End Function
End Module

''' <summary>The account pages (~/Konto/) on the running site, from the seed service folder and mailboxes.</summary>
<Collection("Site")>
Public Class KontoTests

    ' accounts.aspx lists the accounts in the service's order, and Edit keeps the row's number as
    ' the account index: bob's row opens bob's settings.
    <Fact>
    Public Sub AccountListOpensAccountSettings()
        Dim browser As New Site
        browser.Open("/Konto/accounts.aspx")
        Assert.Contains("1 alice Einzelkonto Edit 2 bob Sammelkonto", browser.Text)
        browser.Post(Nothing, , P & "GVKonten", "Edit$1")
        Assert.EndsWith("/Konto/Accountconfig.aspx?name=bob", browser.Address)
        Assert.Equal("bob@example.org", browser.Value("txtAddress"))
        Assert.Equal("143", browser.Value("ddlServertype"))
        Assert.Equal("Sammelkonto", browser.Value("RBLKontenart"))
        Assert.Equal("on", browser.Value("CBMailsbehalten"))
    End Sub

    ' New account: without a licence Getinformation returns Nothing, the client count cannot be
    ' read, and no account is written.
    <Fact>
    Public Sub NewAccountIsRefusedWithoutLicence()
        Dim browser As New Site
        browser.Open("/Konto/accounts.aspx")
        browser.Post(New Dictionary(Of String, String) From {{P & "txtName", "carol"}}, P & "btnNew")
        Assert.EndsWith("/Konto/accounts.aspx", browser.Address)
        Assert.Equal("Object reference not set to an instance of an object", browser.Label("lblerror"))
        Assert.DoesNotContain("<carol>", File.ReadAllText(Site.ServiceFolder & "VisendoMCS.xml"))
    End Sub

    ' Accountconfig.aspx: a changed destination address is saved and shown again.
    <Fact>
    Public Sub AccountSettingsSaveAndShowAgain()
        Dim browser As New Site
        OpenAccount(browser, 1)
        Dim fields As Dictionary(Of String, String) = browser.Form()
        fields(P & "txtAddress") = "postbox@example.org"
        browser.Post(fields, P & "btnSave")
        OpenAccount(browser, 1)
        Assert.Equal("postbox@example.org", browser.Value("txtAddress"))
        fields = browser.Form()
        fields(P & "txtAddress") = "bob@example.org"
        browser.Post(fields, P & "btnSave")
        Assert.Contains("<dest>bob@example.org</dest>", File.ReadAllText(Site.ServiceFolder & "VisendoMCS.xml"))
    End Sub

    ' Accountconfig.aspx Verbindungstest with alice's login and the given type, port and password.
    Private Shared Function ConnectionTest(ByVal type As String, ByVal port As Integer, ByVal password As String) As String
        Dim browser As New Site
        OpenAccount(browser, 0)
        Dim fields As Dictionary(Of String, String) = browser.Form()
        fields(P & "ddlServertype") = type
        fields(P & "txtPort") = CStr(port)
        fields(P & "txtPassword") = password
        browser.Post(fields, P & "btnConnTest")
        Return browser.Label("lblStatus") & browser.Label("lblError")
    End Function

    <Fact>
    Public Sub ConnectionTestLogsInOverPop3AndImap()
        Assert.Equal("Der Verbindungstest war erfolgreich!", ConnectionTest("110", MailPort("pop3"), "alice"))
        Assert.Equal("Der Verbindungstest war erfolgreich!", ConnectionTest("143", MailPort("imap"), "alice"))
        Assert.Equal("Fehler beim Anmelden am Server!", ConnectionTest("143", MailPort("imap"), "wrong"))
    End Sub

    ' accountzeit.aspx: bob's schedule is shown; a changed number of mails per connection, size
    ' limit and time range are saved and shown again, and a weekday ticked after choosing
    ' "Wöchentlich" is saved as the one day.
    <Fact>
    Public Sub ScheduleShowsAndSaves()
        Dim config As String = Site.ServiceFolder & "VisendoMCS.xml"
        Dim saved As String = File.ReadAllText(config)
        Try
            Dim browser As New Site
            OpenAccount(browser, 1)
            browser.Open("/Konto/accountzeit.aspx?name=bob")
            Assert.Equal("Intervall in Minuten", browser.Value("CBIntervall"))
            Assert.Equal("15", browser.Value("txtMins"))
            Assert.Equal("Wöchentlich", browser.Value("RBLTime"))
            Assert.Equal("2048", browser.Value("txtsize"))
            Dim fields As Dictionary(Of String, String) = browser.Form()
            fields(P & "txtmailnumber") = "60"
            fields(P & "txtsize") = "4096"
            fields(P & "txtZeit1") = "07:00"
            browser.Post(fields, P & "btnSave")
            Assert.Equal("", browser.Label("lblError"))
            browser.Open("/Konto/accountzeit.aspx?name=bob")
            Assert.Equal("60", browser.Value("txtmailnumber"))
            Assert.Equal("4096", browser.Value("txtsize"))
            Assert.Equal("07:00", browser.Value("txtZeit1"))

            For Each schedule As String In {"Täglich", "Wöchentlich"}
                fields = browser.Form()
                fields(P & "RBLTime") = schedule
                browser.Post(fields, , P & "RBLTime")
            Next
            fields = browser.Form()
            fields(P & "CBTage$1") = "Di"
            browser.Post(fields, P & "btnSave")
            Assert.Contains("<schedule_weekly on=""True"" MO=""False"" DI=""True"" MI=""False"" DO=""False"" FR=""False""", File.ReadAllText(config))
        Finally
            File.WriteAllText(config, saved)
        End Try
    End Sub

    ' accountfilter.aspx: the account's filter list and options. The global settings never read
    ' useAdvanced, so the controls stay disabled and a save keeps the stored options.
    <Fact>
    Public Sub AccountFilterShowsOptionsAndSaveKeepsThem()
        Dim browser As New Site
        OpenAccount(browser, 1)
        browser.Open("/Konto/accountfilter.aspx?name=bob")
        Assert.Contains("Charactersetfilter 1 dnsblfilter 2 Linksfilter 3", browser.Text)
        Assert.Equal("75%", browser.Value("ddlSchwelle"))
        Assert.NotNull(browser.Value("CBLConfig$1"))
        Assert.Null(browser.Value("CBLConfig$2"))
        Dim fields As Dictionary(Of String, String) = browser.Form()
        fields(P & "CBLConfig$2") = "on"
        browser.Post(fields, P & "btnSave")
        Assert.Equal("", browser.Label("lblError"))
        Assert.Contains("<learnfriends>False</learnfriends>", Regex.Match(File.ReadAllText(Site.ServiceFolder & "VisendoMCS.xml"), "<bob>.*</bob>", RegexOptions.Singleline).Value)
    End Sub

    ' Whitelist.aspx (Konto): the whitelist; its insert and delete handlers are empty.
    <Fact>
    Public Sub WhitelistShowsEntries()
        Dim browser As New Site
        browser.Open("/Konto/Whitelist.aspx?name=bob")
        Assert.Contains("Support support@example.org Carol carol@example.net", browser.Text)
        browser.Post(New Dictionary(Of String, String) From {{P & "txtName", "X"}, {P & "txtMail", "x@example.org"}}, P & "btnInsert")
        Assert.Contains("Carol carol@example.net", browser.Text)
        Assert.Equal("", browser.Label("lblError"))
    End Sub

    ' accountrss.aspx: an empty feed list; its add and delete handlers are empty.
    <Fact>
    Public Sub RssPageShowsEmptyList()
        Dim browser As New Site
        browser.Open("/Konto/accountrss.aspx?name=bob")
        Assert.Contains("Keine RSS Felder eingetragen", browser.Text)
        browser.Post(New Dictionary(Of String, String) From {{P & "txtDescription", "News"}}, P & "btnAdd")
        Assert.Contains("Keine RSS Felder eingetragen", browser.Text)
        Assert.Equal("", browser.Label("lblError"))
    End Sub

    ' Mailinglists.aspx: the sender and recipients of each mailing list.
    <Fact>
    Public Sub MailingListsShowPairs()
        Dim browser As New Site
        browser.Open("/Konto/Mailinglists.aspx")
        Assert.Contains("Absender Empfänger team@example.org alice@example.org;bob@example.org", browser.Text)
    End Sub

    ' cAccount: what save writes is what getAccount reads back through the service (allowanonym
    ' under its written name), a flag switched off included.
    <Fact>
    Public Sub AccountSaveIsReadBack()
        Globals.Serverpath = Site.ServiceFolder
        Dim settings As String = Site.ServiceFolder & "VisendoMCS.xml"
        Dim before As Byte() = File.ReadAllBytes(settings)
        Try
            Dim bob As cAccount = New cAccount().getAccount("bob", 2)
            Assert.False(bob.Allow_Anonym)
            bob.Allow_Anonym = True
            bob.Port = 1143
            bob.Mails_behalten = False
            bob.save(bob)
            Dim again As cAccount = New cAccount().getAccount("bob", 2)
            Assert.True(again.Allow_Anonym)
            Assert.Equal(1143, again.Port)
            Assert.False(again.Mails_behalten)
        Finally
            File.WriteAllBytes(settings, before)
        End Try
    End Sub
End Class
