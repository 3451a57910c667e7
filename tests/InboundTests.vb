Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>The inbound gateway pages (~/SMTPIN/), the blacklists and the blocked words on the
''' running site, from the seed service folder.</summary>
<Collection("Site")>
Public Class InboundTests

    Private Const P As String = "ctl00$ContentPlaceHolder1$"

    ' smtpin.aspx: the delivery target and SMTP AUTH settings, saved and shown again.
    <Fact>
    Public Sub SmtpInShowsAndSavesTarget()
        Dim browser As New Site
        browser.Open("/SMTPIN/smtpin.aspx")
        Assert.Equal("localhost", browser.Value("txtSmtp"))
        Assert.Equal("alice", browser.Value("txtBenutzer"))
        Dim form As Dictionary(Of String, String) = browser.Form(True)
        form(P & "txtMaster") = "admin@example.org"
        form(P & "CblOptions$0") = "SSL verwenden"
        browser.Post(form, P & "btnSave")
        Try
            browser.Open("/SMTPIN/smtpin.aspx")
            Assert.Equal("admin@example.org", browser.Value("txtMaster"))
            Assert.NotNull(browser.Value("CblOptions$0"))
        Finally
            form(P & "txtMaster") = "postmaster@example.org"
            form.Remove(P & "CblOptions$0")
            browser.Post(form, P & "btnSave")
        End Try
    End Sub

    ' Proxy.aspx: the inbound gateway switch and the maximum mail count, saved and shown again.
    <Fact>
    Public Sub ProxySavesGatewayAndMaximum()
        Dim browser As New Site
        browser.Open("/SMTPIN/Proxy.aspx")
        Assert.Null(browser.Value("cbInboundGateway"))
        Assert.Equal("100", browser.Value("txtAmount"))
        Dim form As Dictionary(Of String, String) = browser.Form(True)
        form(P & "cbInboundGateway") = "on"
        form(P & "txtAmount") = "250"
        browser.Post(form, P & "btnSave")
        Try
            browser.Open("/SMTPIN/Proxy.aspx")
            Assert.Equal("on", browser.Value("cbInboundGateway"))
            Assert.Equal("250", browser.Value("txtAmount"))
        Finally
            form.Remove(P & "cbInboundGateway")
            form(P & "txtAmount") = "100"
            browser.Post(form, P & "btnSave")
        End Try
    End Sub

    ' Filter.aspx: the inbound plugins with their active flag, the threshold and the learning options.
    <Fact>
    Public Sub FilterShowsInboundPluginsAndOptions()
        Dim browser As New Site
        browser.Open("/SMTPIN/Filter.aspx")
        Assert.Contains("Linksfilter 2 Charactersetfilter 3", browser.Text)
        Assert.Equal("50%", browser.Value("ddlSchwelle"))
        Assert.NotNull(browser.Value("CBLConfig$1"))
        Assert.Null(browser.Value("CBLConfig$0"))
    End Sub

    ' The list pages: each shows its list from the service folder.
    <Theory>
    <InlineData("/SMTPIN/Whitelist.aspx", "Support support@example.org")>
    <InlineData("/SMTPIN/Blacklist.aspx", "Spammer offers@spam.example")>
    <InlineData("/SpamFilter/Blacklist.aspx", "Pharmacy sales@pharma.example")>
    <InlineData("/SMTPIN/Members.aspx", "Filtername carol dave")>
    <InlineData("/SMTPIN/Relay.aspx", "127.0.0.1 192.168.1.0/255.255.255.0")>
    <InlineData("/SpamFilter/Keywords.aspx", "viagra 95")>
    <InlineData("/SMTPOUT/Sperrwoerter.aspx", "viagra 95")>
    Public Sub ListPagesShowTheirList(ByVal page As String, ByVal expected As String)
        Dim browser As New Site
        browser.Open(page)
        Assert.Contains(expected, browser.Text)
    End Sub

    ' Members.aspx pages its grid of ten rows: the second page shows the members after the tenth.
    <Fact>
    Public Sub MembersGridShowsItsSecondPage()
        Dim file As String = Site.ServiceFolder & "Inbound/UserFilterconfig.xml"
        Dim seed As String = IO.File.ReadAllText(file)
        Try
            Dim members As New Text.StringBuilder("<UserFilterconfig>")
            For i As Integer = 1 To 12
                members.Append("<member" & i & " />")
            Next
            IO.File.WriteAllText(file, members.Append("</UserFilterconfig>").ToString)
            Dim browser As New Site
            browser.Open("/SMTPIN/Members.aspx")
            browser.Post(Nothing, "", P & "GVMember", "Page$2")
            Assert.Contains("Filtername member11 member12", browser.Text)
            Assert.DoesNotContain("member10", browser.Text)
        Finally
            IO.File.WriteAllText(file, seed)
        End Try
    End Sub

    ' cBlacklist and cFilter: the own and the public blacklist are separate lists of name and
    ' address; a keyword's probability is a number.
    <Fact>
    Public Sub ListReadersReadTheirSections()
        Globals.Serverpath = Site.ServiceFolder
        Dim own As cBlacklist = New cBlacklist().getBlacklist()
        Assert.Equal(2, own.Count)
        Assert.Contains(own, Function(entry) entry.Name = "Lottery" AndAlso entry.Email = "winner@lotto.example")
        Dim [public] As cBlacklist = New cBlacklist().getPublicBlacklist()
        Assert.Equal("Pharmacy", Assert.Single([public]).Name)
        Dim words As cFilter.Keywordlist = New cFilter.Keywordlist().getPublicKeywordlist()
        Assert.Equal(3, words.Count)
        Assert.Equal(70, words.Find(Function(word) word.Keyword = "casino").Propability)
    End Sub
End Class
