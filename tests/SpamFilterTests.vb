Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>The spam filter pages (~/SpamFilter/) on the running site, from the seed service folder.</summary>
<Collection("Site")>
Public Class SpamFilterTests

    Private Const P As String = "ctl00$ContentPlaceHolder1$"

    ' The form as a browser would post it: text boxes, ticked boxes (their value, else "on") and
    ' selected options.
    Private Shared Function Fields(ByVal browser As Site) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(browser.Html, "<input[^>]*type=""(text|checkbox)""[^>]*>")
            Dim name As String = HttpUtility.HtmlDecode(Regex.Match(m.Value, "name=""([^""]*)""").Groups(1).Value)
            Dim value As Match = Regex.Match(m.Value, "value=""([^""]*)""")
            If m.Groups(1).Value = "text" Then
                form(name) = HttpUtility.HtmlDecode(value.Groups(1).Value)
            ElseIf m.Value.Contains("checked=""checked""") Then
                form(name) = If(value.Success, HttpUtility.HtmlDecode(value.Groups(1).Value), "on")
            End If
        Next
        For Each m As Match In Regex.Matches(browser.Html, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If selected.Success Then form(HttpUtility.HtmlDecode(m.Groups(1).Value)) = HttpUtility.HtmlDecode(selected.Groups(1).Value)
        Next
        Return form
    End Function

    ' The posted value of the control whose name ends with id; Nothing for a box not ticked.
    Private Shared Function Value(ByVal browser As Site, ByVal id As String) As String
        For Each f As KeyValuePair(Of String, String) In Fields(browser)
            If f.Key.EndsWith("$" & id) Then Return f.Value
        Next
        Return Nothing
    End Function

    ' Charakter.aspx: the blocked character sets of the plugin file and its probability.
    <Fact>
    Public Sub CharactersetFilterShowsBlockedSets()
        Dim browser As New Site
        browser.Open("/SpamFilter/Charakter.aspx")
        Assert.Contains("koi8-r Kyrillisch (KOI8-R)", browser.Text)
        Assert.Contains("euc-kr Koreanisch (EUC)", browser.Text)
        Assert.Equal("80", Value(browser, "txtPropability"))
    End Sub

    ' DNSMX.aspx: the MX filter settings (element CheckEmailAddress, property CheckEmailAdress).
    <Fact>
    Public Sub MXFilterShowsSettings()
        Dim browser As New Site
        browser.Open("/SpamFilter/DNSMX.aspx")
        Assert.Equal("on", Value(browser, "cbMXRequest"))
        Assert.Equal("15", Value(browser, "txtRequest"))
        Assert.Equal("60", Value(browser, "txtPropability"))
    End Sub

    ' Links.aspx: the links filter switches and limits.
    <Fact>
    Public Sub LinksFilterShowsSettings()
        Dim browser As New Site
        browser.Open("/SpamFilter/Links.aspx")
        Assert.Equal("on", Value(browser, "cbSearchHTMLWeblinks"))
        Assert.Null(Value(browser, "cbSearchHTMLEmaillinks"))
        Assert.Equal("10", Value(browser, "txtLinksAmount"))
        Assert.Equal("3", Value(browser, "txtMailAmount3"))
        Assert.Equal("70", Value(browser, "txtProbability"))
    End Sub

    ' plugins.aspx: the regular-expression rules with their probability and header field.
    <Fact>
    Public Sub RegExpFilterShowsRules()
        Dim browser As New Site
        browser.Open("/SpamFilter/plugins.aspx")
        Assert.Contains("Pharma Arzneimittelwerbung ph[a4]rm[a4]cy 95 1", browser.Text)
        Assert.Contains("Casino Online-Casino casino\s+bonus 70 1", browser.Text)
    End Sub

    ' DNSBlacklistFilter.aspx: the lists with their active flag as a ticked box.
    <Fact>
    Public Sub DNSBlacklistFilterShowsLists()
        Dim browser As New Site
        browser.Open("/SpamFilter/DNSBlacklistFilter.aspx")
        Assert.Contains("Example DNSBL dnsbl.example.org http://dnsbl.example.org/ Bekannte Spam-Quellen", browser.Text)
        Assert.Contains("Example Dialups dul.example.net", browser.Text)
        Assert.Equal(1, Regex.Matches(browser.Html, "type=""checkbox""[^>]*checked=""checked""").Count)
    End Sub

    ' Attachment.aspx: the section read through the settings channel is split into spam and
    ' allowed attachments.
    <Fact>
    Public Sub AttachmentFilterShowsSpamAndAllowedAttachments()
        Dim browser As New Site
        browser.Open("/SpamFilter/Attachment.aspx")
        Dim text As String = browser.Text
        Dim allowed As Integer = text.IndexOf("Erlaubte Anhänge")
        Assert.InRange(text.IndexOf(".exe Extern"), 0, allowed)
        Assert.InRange(text.IndexOf(".scr Extern"), 0, allowed)
        Assert.True(text.IndexOf(".pdf Global") > allowed)
        Assert.DoesNotContain(".pdf Extern", text)
        Assert.Null(Value(browser, "cbAtt"))
        Assert.Equal("90", Value(browser, "txtSpam"))
    End Sub

    ' Pluginlist.aspx: the plugin DLLs of the Plugins folder with their version information.
    <Fact>
    Public Sub PluginlistShowsPluginDlls()
        Dim browser As New Site
        browser.Open("/SpamFilter/Pluginlist.aspx")
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(Site.ServiceFolder & "Plugins/Linksfilter.dll")
        Assert.Contains("Linksfilter.dll", browser.Text)
        Assert.Contains(info.FileVersion & " " & info.CompanyName & " " & info.FileDescription, browser.Text)
    End Sub

    ' Whitelist.aspx: the global whitelist of the settings channel.
    <Fact>
    Public Sub WhitelistShowsEntries()
        Dim browser As New Site
        browser.Open("/SpamFilter/Whitelist.aspx")
        Assert.Contains("Carol carol@example.net", browser.Text)
        Assert.Contains("Support support@example.org", browser.Text)
    End Sub

    ' globalfilter.aspx: step 1 and step 2 show the settings (Next reads the whitelist action and
    ' the maximum size), Finish saves both steps, and the next visit shows what was saved.
    <Fact>
    Public Sub GlobalFilterWizardShowsAndSavesSettings()
        Dim file As String = Site.ServiceFolder & "LanmetorMCS.XML"
        Dim seed As String = IO.File.ReadAllText(file)
        Try
            Dim browser As New Site
            browser.Open("/SpamFilter/globalfilter.aspx")
            ' Code order: CBLFilter = blacklist, whitelist, recheck; CBLLists = plugin, word, HTML.
            Assert.NotNull(Value(browser, "CBLFilter$0"))
            Assert.Null(Value(browser, "CBLFilter$2"))
            Assert.NotNull(Value(browser, "CBLLists$0"))
            Assert.NotNull(Value(browser, "CBLLists$1"))
            Assert.Null(Value(browser, "CBLLearning$3"))

            browser.Post(Fields(browser), , P & "Wizard1$StartNavigationTemplateContainerID$StartNextLink")
            Assert.Equal("stop", Value(browser, "ddlWhitelist"))
            Assert.Equal("50%", Value(browser, "ddlSchwelle"))
            Assert.Equal("14", Value(browser, "txtTage"))
            Assert.Equal("10240", Value(browser, "txtSize"))
            Assert.Equal("300", Value(browser, "txtSpamSize"))

            Dim form As Dictionary(Of String, String) = Fields(browser)
            form(P & "Wizard1$ddlWhitelist") = "continue"
            form(P & "Wizard1$ddlSchwelle") = "75%"
            form(P & "Wizard1$txtTage") = "7"
            form(P & "Wizard1$txtSpamSize") = "500"
            browser.Post(form, , P & "Wizard1$FinishNavigationTemplateContainerID$FinishLink")

            Dim again As New Site
            again.Open("/SpamFilter/globalfilter.aspx")
            Assert.NotNull(Value(again, "CBLFilter$0"))
            Assert.NotNull(Value(again, "CBLLists$0"))
            again.Post(Fields(again), , P & "Wizard1$StartNavigationTemplateContainerID$StartNextLink")
            Assert.Equal("continue", Value(again, "ddlWhitelist"))
            Assert.Equal("75%", Value(again, "ddlSchwelle"))
            Assert.Equal("7", Value(again, "txtTage"))
            Assert.Equal("500", Value(again, "txtSpamSize"))
        Finally
            IO.File.WriteAllText(file, seed)
        End Try
    End Sub

    ' spamnotify.aspx: shows the warning mail settings per reason; saved with "all in one mail",
    ' the next visit infers that mode from the cleared boxes and shows the one address.
    <Fact>
    Public Sub WarningMailShowsAndSavesSettings()
        Dim file As String = Site.ServiceFolder & "LanmetorMCS.XML"
        Dim seed As String = IO.File.ReadAllText(file)
        Try
            Dim browser As New Site
            browser.Open("/SpamFilter/spamnotify.aspx")
            Assert.Equal("on", Value(browser, "cbActivateSpam"))
            Assert.Equal("on", Value(browser, "cbBlacklist"))
            Assert.Null(Value(browser, "cbKeywords"))
            Assert.Equal("postmaster@example.org", Value(browser, "txtBlack"))
            Assert.Equal("admin@example.org", Value(browser, "txtPlugin"))
            Assert.Null(Value(browser, "cbAll"))

            Dim form As New Dictionary(Of String, String)
            form(P & "cbActivateSpam") = "on"
            form(P & "cbAll") = "on"
            form(P & "txtAll") = "spam@example.org"
            browser.Post(form, P & "btnSave")

            Dim again As New Site
            again.Open("/SpamFilter/spamnotify.aspx")
            Assert.Equal("on", Value(again, "cbAll"))
            Assert.Equal("spam@example.org", Value(again, "txtAll"))
            Assert.Null(Value(again, "cbBlacklist"))
            Assert.Null(Value(again, "cbPlugin"))
        Finally
            IO.File.WriteAllText(file, seed)
        End Try
    End Sub
End Class
