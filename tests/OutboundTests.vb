Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>The outbound gateway pages (~/SMTPOUT/), the SMTP test on ~/AdminTools/connection.aspx
''' and smtpTest against the mail server that start.sh runs (SMTP_PORT; users alice/alice, bob/bob).</summary>
<Collection("Site")>
Public Class OutboundTests

    Private Const P As String = "ctl00$ContentPlaceHolder1$"

    Private Shared Function Tester(ByVal user As String, ByVal pass As String) As smtpTest
        Dim port As String = Environment.GetEnvironmentVariable("SMTP_PORT")
        Dim test As New smtpTest
        test.Server = "127.0.0.1"
        test.Port = If(port = "", 8587, CInt(port))
        test.User = user
        test.Pass = pass
        Return test
    End Function

    ' Filter.aspx: the outbound plugin filters from Outbound\Filterconfig.xml, the active ones ticked.
    <Fact>
    Public Sub FilterListsOutboundPluginsWithActiveTicked()
        Dim browser As New Site
        browser.Open("/SMTPOUT/Filter.aspx")
        Assert.Contains("Filtername Beschreibung dnsblfilter 1 Linksfilter 2 Charactersetfilter 3", browser.Text)
        Assert.Equal({"ctl02", "ctl04"}, Regex.Matches(browser.Html, "GVPlugin\$(ctl\d+)\$Check"" checked").Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
    End Sub

    ' smtpout.aspx: the outbound settings; a save rebuilds the Outbound element and keeps what the
    ' page does not show (the relay list, the retries).
    <Fact>
    Public Sub SmtpOutShowsAndSavesSettings()
        Dim browser As New Site
        browser.Open("/SMTPOUT/smtpout.aspx")
        Assert.Equal("127.0.0.1", browser.Value("txtIP"))
        Assert.Equal("alice", browser.Value("txtUser"))
        Assert.Equal("CramMD5", browser.Value("ddlMethode"))
        Dim form As Dictionary(Of String, String) = browser.Form(True)
        form(P & "txtDomain") = "example.net"
        form.Remove(P & "CBPlain")
        browser.Post(form, P & "btnSave")
        Try
            browser.Open("/SMTPOUT/smtpout.aspx")
            Assert.Equal("example.net", browser.Value("txtDomain"))
            Assert.Null(browser.Value("CBPlain"))
            Assert.NotNull(browser.Value("CBLOptions$0"))
            browser.Open("/SMTPOUT/Relay.aspx")
            Assert.Contains("192.168.1.0/255.255.255.0", browser.Text)
        Finally
            browser.Open("/SMTPOUT/smtpout.aspx")
            form = browser.Form(True)
            form(P & "txtDomain") = "example.org"
            form(P & "CBPlain") = "on"
            browser.Post(form, P & "btnSave")
        End Try
    End Sub

    ' smtpout.aspx "SMTP Einstellungen testen": logs in at the direct server with the method of its
    ' own login boxes, whatever the smart host's list (enabled by its "SMTP Authentifizierung")
    ' says; a refused login shows the failure text.
    <Theory>
    <InlineData("CBCram", "alice", "erfolgreich hergestellt")>
    <InlineData("CBCram", "wrong", "535")>
    <InlineData("CBPlain", "alice", "erfolgreich hergestellt")>
    <InlineData("CBPlain", "wrong", "535")>
    Public Sub SmtpOutTestsLogin(ByVal method As String, ByVal pass As String, ByVal expected As String)
        Dim browser As New Site
        browser.Open("/SMTPOUT/smtpout.aspx")
        Dim form As Dictionary(Of String, String) = browser.Form(True)
        form(P & "CBAuth2") = "on"
        browser.Post(form, "", P & "CBAuth2")
        form = browser.Form(True)
        form(P & "ddlMethode") = "NoLogin"
        form.Remove(P & "CBCram")
        form.Remove(P & "CBPlain")
        form(P & method) = "on"
        form(P & "txtPass") = pass
        browser.Post(form, P & "btnTest")
        Assert.Contains(expected, browser.Text)
        If expected = "535" Then Assert.Contains("Es konnte keine Verbindung zum Server hergestellt werden!", browser.Text)
    End Sub

    ' smtpTest: each method's exchange with the server; a method the server does not offer is an
    ' IOException, a refused login an Exception with the server's reply.
    <Fact>
    Public Sub SmtpTestRunsEachMethod()
        Assert.Contains("235", Tester("bob", "bob").AuthLoginTest().ToString)
        Assert.Contains("250", Tester("", "").NoLoginTest().ToString)
        Dim refused As Exception = Assert.ThrowsAny(Of Exception)(Function() Tester("bob", "alice").AuthLoginTest())
        Assert.StartsWith("535", refused.Message)
        Assert.IsNotType(Of IOException)(refused)
        Assert.StartsWith("504", Assert.Throws(Of IOException)(Function() Tester("bob", "bob").NTLMTest()).Message)
    End Sub

    ' Members.aspx: the outbound members (element names of Outbound/UserFilterconfig.xml).
    <Fact>
    Public Sub MembersListsOutboundMembers()
        Dim browser As New Site
        browser.Open("/SMTPOUT/Members.aspx")
        Assert.Contains("Filtername alice bob", browser.Text)
    End Sub

    ' Relay.aspx: the relay mode and the allowed computers.
    <Fact>
    Public Sub RelayShowsAllowedComputers()
        Dim browser As New Site
        browser.Open("/SMTPOUT/Relay.aspx")
        Assert.NotNull(browser.Value("cblRelay$0"))
        Assert.Contains("127.0.0.1 192.168.1.0/255.255.255.0", browser.Text)
    End Sub

    ' Uebermittlung.aspx: the retry settings, saved and shown again; text that is no number is
    ' refused with the conversion's message.
    <Fact>
    Public Sub UebermittlungSavesRetries()
        Dim browser As New Site
        browser.Open("/SMTPOUT/Uebermittlung.aspx")
        Assert.Equal("15", browser.Value("txtMins"))
        Dim form As Dictionary(Of String, String) = browser.Form(True)
        form(P & "txtAttempt") = "7"
        browser.Post(form, P & "btnSave")
        Try
            browser.Open("/SMTPOUT/Uebermittlung.aspx")
            Assert.Equal("7", browser.Value("txtAttempt"))
            Assert.Equal("24", browser.Value("txtHours"))
            Dim wrong As Dictionary(Of String, String) = browser.Form(True)
            wrong(P & "txtHours") = "abc"
            browser.Post(wrong, P & "btnSave")
            Assert.NotEqual("", browser.Label("lblError"))
        Finally
            form(P & "txtAttempt") = "4"
            browser.Post(form, P & "btnSave")
        End Try
    End Sub

    ' connection.aspx "SMTP Test": inbound without SMTP AUTH (seed), outbound with CRAM-MD5.
    <Theory>
    <InlineData("Inbound", "250 PIPELINING")>
    <InlineData("Outbound", "235 2.7.0 Logged in.")>
    Public Sub ConnectionTestsSmtpRelay(ByVal type As String, ByVal expected As String)
        Dim browser As New Site
        browser.Open("/AdminTools/connection.aspx")
        browser.Post(New Dictionary(Of String, String) From {{P & "ddltype", type}}, P & "btnSMTPTest")
        Assert.Contains(expected, browser.Text)
    End Sub
End Class
