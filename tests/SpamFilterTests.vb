Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>The spam filter pages (~/SpamFilter/) on the running site, from the seed service folder.</summary>
<Collection("Site")>
Public Class SpamFilterTests

    Private Const P As String = "ctl00$ContentPlaceHolder1$"

    ' Charakter.aspx: the blocked character sets of the plugin file and its probability.
    <Fact>
    Public Sub CharactersetFilterShowsBlockedSets()
        Dim browser As New Site
        browser.Open("/SpamFilter/Charakter.aspx")
        Assert.Contains("koi8-r Kyrillisch (KOI8-R)", browser.Text)
        Assert.Contains("euc-kr Koreanisch (EUC)", browser.Text)
        Assert.Equal("80", browser.Value("txtPropability"))
    End Sub

    ' DNSMX.aspx: the MX filter settings (element CheckEmailAddress, property CheckEmailAdress).
    <Fact>
    Public Sub MXFilterShowsSettings()
        Dim browser As New Site
        browser.Open("/SpamFilter/DNSMX.aspx")
        Assert.Equal("on", browser.Value("cbMXRequest"))
        Assert.Equal("15", browser.Value("txtRequest"))
        Assert.Equal("60", browser.Value("txtPropability"))
    End Sub

    ' Links.aspx: the links filter switches and limits.
    <Fact>
    Public Sub LinksFilterShowsSettings()
        Dim browser As New Site
        browser.Open("/SpamFilter/Links.aspx")
        Assert.Equal("on", browser.Value("cbSearchHTMLWeblinks"))
        Assert.Null(browser.Value("cbSearchHTMLEmaillinks"))
        Assert.Equal("10", browser.Value("txtLinksAmount"))
        Assert.Equal("3", browser.Value("txtMailAmount3"))
        Assert.Equal("70", browser.Value("txtProbability"))
    End Sub

    ' plugins.aspx: the regular-expression rules with their probability and header field.
    <Fact>
    Public Sub RegExpFilterShowsRules()
        Dim browser As New Site
        browser.Open("/SpamFilter/plugins.aspx")
        Assert.Contains("Pharma Arzneimittelwerbung ph[a4]rm[a4]cy 95 1", browser.Text)
        Assert.Contains("Casino Online-Casino casino\s+bonus 70 1", browser.Text)
    End Sub

    ' DNSBlacklistFilter.aspx: the lists with their active flag as a ticked box, one row a list.
    <Fact>
    Public Sub DNSBlacklistFilterShowsLists()
        Dim browser As New Site
        browser.Open("/SpamFilter/DNSBlacklistFilter.aspx")
        Assert.Contains("Example DNSBL dnsbl.example.org http://dnsbl.example.org/ Bekannte Spam-Quellen", browser.Text)
        Assert.Contains("Example Dialups dul.example.net", browser.Text)
        Assert.Equal(1, Regex.Matches(browser.Html, "type=""checkbox""[^>]*checked=""checked""").Count)
        Assert.Equal(2, Regex.Matches(browser.Html, "type=""checkbox""").Count)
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
        Assert.Null(browser.Value("cbAtt"))
        Assert.Equal("90", browser.Value("txtSpam"))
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
    ' the maximum size), Finish saves both steps, and the next visit shows what was saved. The
    ' global warning, which the wizard does not show, keeps its stored value.
    <Fact>
    Public Sub GlobalFilterWizardShowsAndSavesSettings()
        Dim file As String = Site.ServiceFolder & "LanmetorMCS.XML"
        Dim seed As String = IO.File.ReadAllText(file)
        Try
            IO.File.WriteAllText(file, seed.Replace("<GlobalWarning>False</GlobalWarning>", "<GlobalWarning>True</GlobalWarning>"))
            Dim browser As New Site
            browser.Open("/SpamFilter/globalfilter.aspx")
            Assert.NotNull(browser.Value("CBLFilter$0"))
            Assert.Null(browser.Value("CBLFilter$2"))
            Assert.NotNull(browser.Value("CBLLists$0"))
            Assert.NotNull(browser.Value("CBLLists$1"))
            Assert.Null(browser.Value("CBLLearning$3"))

            ' Of the two filter lists only "Blacklist aktivieren" and "Ignoriere HTML-Tags" are ticked.
            Dim first As Dictionary(Of String, String) = browser.Form(True)
            For Each box As String In first.Keys.Where(Function(k) k.Contains("$CBLFilter$") OrElse k.Contains("$CBLLists$")).ToList()
                first.Remove(box)
            Next
            For Each caption As String In {"Blacklist aktivieren", "Ignoriere HTML-Tags"}
                first(Regex.Match(browser.Html, "name=""([^""]*)""[^>]*value=""" & caption & """").Groups(1).Value) = caption
            Next
            browser.Post(first, , P & "Wizard1$StartNavigationTemplateContainerID$StartNextLink")
            Assert.Equal("stop", browser.Value("ddlWhitelist"))
            Assert.Equal("50%", browser.Value("ddlSchwelle"))
            Assert.Equal("14", browser.Value("txtTage"))
            Assert.Equal("10240", browser.Value("txtSize"))
            Assert.Equal("300", browser.Value("txtSpamSize"))

            Dim form As Dictionary(Of String, String) = browser.Form(True)
            form(P & "Wizard1$ddlWhitelist") = "continue"
            form(P & "Wizard1$ddlSchwelle") = "75%"
            form(P & "Wizard1$txtTage") = "7"
            form(P & "Wizard1$txtSpamSize") = "500"
            browser.Post(form, , P & "Wizard1$FinishNavigationTemplateContainerID$FinishLink")
            Dim options As String = Regex.Match(IO.File.ReadAllText(file), "<Options [^>]*>").Value
            For Each setting As String In {"Blacklist=""True""", "Whitelist=""False""", "ReCheckFriends=""False""", "Plugin_Filter=""False""", "Word_Filter=""False""", "Ignore_HTMLtags=""True"""}
                Assert.Contains(setting, options)
            Next
            Assert.Contains("<GlobalWarning>True</GlobalWarning>", IO.File.ReadAllText(file))

            Dim again As New Site
            again.Open("/SpamFilter/globalfilter.aspx")
            Assert.NotNull(again.Value("CBLFilter$0"))
            Assert.NotNull(again.Value("CBLLists$2"))
            again.Post(again.Form(True), , P & "Wizard1$StartNavigationTemplateContainerID$StartNextLink")
            Assert.Equal("continue", again.Value("ddlWhitelist"))
            Assert.Equal("75%", again.Value("ddlSchwelle"))
            Assert.Equal("7", again.Value("txtTage"))
            Assert.Equal("500", again.Value("txtSpamSize"))
        Finally
            IO.File.WriteAllText(file, seed)
        End Try
    End Sub

    ' spamnotify.aspx: shows the warning mail settings per reason; saved with "all in one mail",
    ' the per-reason flags are cleared, so the next visit infers that mode and shows the one address.
    <Fact>
    Public Sub WarningMailShowsAndSavesSettings()
        Dim file As String = Site.ServiceFolder & "LanmetorMCS.XML"
        Dim seed As String = IO.File.ReadAllText(file)
        Try
            Dim browser As New Site
            browser.Open("/SpamFilter/spamnotify.aspx")
            Assert.Equal("on", browser.Value("cbActivateSpam"))
            Assert.Equal("on", browser.Value("cbBlacklist"))
            Assert.Null(browser.Value("cbKeywords"))
            Assert.Equal("postmaster@example.org", browser.Value("txtBlack"))
            Assert.Equal("admin@example.org", browser.Value("txtPlugin"))
            Assert.Null(browser.Value("cbAll"))

            ' Ticking "all in one mail" posts back and locks the per-reason boxes, still ticked.
            Dim form As Dictionary(Of String, String) = browser.Form()
            form(P & "cbAll") = "on"
            browser.Post(form, "", P & "cbAll")
            form = browser.Form()
            form(P & "txtAll") = "spam@example.org"
            browser.Post(form, P & "btnSave")

            Dim again As New Site
            again.Open("/SpamFilter/spamnotify.aspx")
            Assert.Equal("on", again.Value("cbAll"))
            Assert.Equal("spam@example.org", again.Value("txtAll"))
            Assert.Null(again.Value("cbBlacklist"))
            Assert.Null(again.Value("cbPlugin"))
        Finally
            IO.File.WriteAllText(file, seed)
        End Try
    End Sub
End Class
