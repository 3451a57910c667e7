Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>The inbound gateway pages (~/SMTPIN/), the blacklists and the blocked words on the
''' running site, from the seed service folder.</summary>
<Collection("Site")>
Public Class InboundTests

    Private Const P As String = "ctl00$ContentPlaceHolder1$"

    ' The form as a browser posts it: text boxes, ticked boxes (their value, else "on") and selected
    ' options.
    Private Shared Function Fields(ByVal browser As Site) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(browser.Html, "<input[^>]*name=""([^""]*)""[^>]*>")
            Dim name As String = HttpUtility.HtmlDecode(m.Groups(1).Value)
            Dim value As Match = Regex.Match(m.Value, "value=""([^""]*)""")
            If m.Value.Contains("type=""text""") Then
                form(name) = HttpUtility.HtmlDecode(value.Groups(1).Value)
            ElseIf m.Value.Contains("type=""checkbox""") AndAlso m.Value.Contains("checked=""checked""") Then
                form(name) = If(value.Success, HttpUtility.HtmlDecode(value.Groups(1).Value), "on")
            End If
        Next
        For Each m As Match In Regex.Matches(browser.Html, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If selected.Success Then form(HttpUtility.HtmlDecode(m.Groups(1).Value)) = HttpUtility.HtmlDecode(selected.Groups(1).Value)
        Next
        Return form
    End Function

    Private Shared Function Value(ByVal browser As Site, ByVal id As String) As String
        Dim form As Dictionary(Of String, String) = Fields(browser)
        Return If(form.ContainsKey(P & id), form(P & id), Nothing)
    End Function

    ' smtpin.aspx: the delivery target and SMTP AUTH settings, saved and shown again.
    <Fact>
    Public Sub SmtpInShowsAndSavesTarget()
        Dim browser As New Site
        browser.Open("/SMTPIN/smtpin.aspx")
        Assert.Equal("localhost", Value(browser, "txtSmtp"))
        Assert.Equal("alice", Value(browser, "txtBenutzer"))
        Dim form As Dictionary(Of String, String) = Fields(browser)
        form(P & "txtMaster") = "admin@example.org"
        form(P & "CblOptions$0") = "SSL verwenden"
        browser.Post(form, P & "btnSave")
        Try
            browser.Open("/SMTPIN/smtpin.aspx")
            Assert.Equal("admin@example.org", Value(browser, "txtMaster"))
            Assert.NotNull(Value(browser, "CblOptions$0"))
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
        Assert.Null(Value(browser, "cbInboundGateway"))
        Assert.Equal("100", Value(browser, "txtAmount"))
        Dim form As Dictionary(Of String, String) = Fields(browser)
        form(P & "cbInboundGateway") = "on"
        form(P & "txtAmount") = "250"
        browser.Post(form, P & "btnSave")
        Try
            browser.Open("/SMTPIN/Proxy.aspx")
            Assert.Equal("on", Value(browser, "cbInboundGateway"))
            Assert.Equal("250", Value(browser, "txtAmount"))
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
        Assert.Equal("50%", Value(browser, "ddlSchwelle"))
        Assert.NotNull(Value(browser, "CBLConfig$1"))
        Assert.Null(Value(browser, "CBLConfig$0"))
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
