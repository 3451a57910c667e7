Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>The registration page (~/Info/registrieren.aspx): with no licence in the registry the
''' status reads expired, and each route refuses a made-up key without writing a licence value.</summary>
<Collection("Site")>
Public Class RegistrationTests
    ''' <summary>
    ''' Both the ordinary postbacks and Upload send their requests to this page path; Upload turns
    ''' it into a full address with Site.Url.
    ''' </summary>
    Private Const Page As String = "/Info/registrieren.aspx"
    Private Const P As String = "ctl00$ContentPlaceHolder1$"
    ''' <summary>
    ''' Each refusal test also checks for this status text, which shows that the licence state
    ''' stayed expired after the attempt.
    ''' </summary>
    Private Const Expired As String = "Ihre Demo Version ist abgelaufen."

    ' Files of the licence key (SOFTWARE\DALDAREX\...) in the Mono registry of the run.
    Private Shared Function LicenceFiles() As String()
        ' Searches every folder under run/registry and keeps the paths containing "daldarex" in
        ' any letter case, so an empty array means no licence key was written.
        Return Directory.GetFiles(Path.Combine(Site.Root, "run", "registry"), "*", SearchOption.AllDirectories) _
            .Where(Function(f) f.ToLower.Contains("daldarex")).ToArray
    End Function

    Private Shared Function ErrorText(ByVal html As String) As String
        ' Takes the error label's text up to its first tag and decodes entities such as umlauts,
        ' so the result can be compared with plain strings; a missing label also gives "".
        Return HttpUtility.HtmlDecode(Regex.Match(html, "id=""ctl00_ContentPlaceHolder1_lblerror""[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    Private Shared Function MadeUpKey() As String
        ' Returns 32 uppercase hex digits from a new GUID, so every call yields a different key.
        Return Guid.NewGuid.ToString("N").ToUpper
    End Function

    ' Posts the form as multipart with its hidden fields, the register button and one file.
    Private Shared Function Upload(ByVal browser As Site, ByVal fileName As String, ByVal content As String) As String
        ' The "N" format has no hyphens, which keeps the boundary to letters and digits.
        Dim boundary As String = Guid.NewGuid.ToString("N")
        Dim body As New StringBuilder
        ' Sending the register button's name and value makes the page handle the request as a
        ' click on that button.
        Dim fields As New Dictionary(Of String, String) From {{P & "btnReg", "Registrieren"}}
        ' Copies the page's hidden fields, such as view state, so the postback is accepted; the
        ' pattern only matches inputs whose attributes come in the order type, name, value.
        For Each m As Match In Regex.Matches(browser.Html, "<input[^>]*type=""hidden""[^>]*name=""([^""]*)""[^>]*value=""([^""]*)""")
            fields(m.Groups(1).Value) = HttpUtility.HtmlDecode(m.Groups(2).Value)
        Next
        For Each f As KeyValuePair(Of String, String) In fields
            body.Append("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & f.Key & """" & vbCrLf & vbCrLf & f.Value & vbCrLf)
        Next
        ' The file part comes last and carries the file name, whose ending the page checks.
        body.Append("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & P & "btnLizfile""; filename=""" & fileName & """" & vbCrLf)
        body.Append("Content-Type: application/octet-stream" & vbCrLf & vbCrLf & content & vbCrLf & "--" & boundary & "--" & vbCrLf)
        Using client As New WebClient
            ' Without a proxy the request goes straight to the local site.
            client.Proxy = Nothing
            client.Headers(HttpRequestHeader.ContentType) = "multipart/form-data; boundary=" & boundary
            ' The reply is returned rather than loaded into the browser, so callers read this
            ' string instead of browser.Html.
            Return Encoding.UTF8.GetString(client.UploadData(Site.Url(Page), Encoding.UTF8.GetBytes(body.ToString)))
        End Using
    End Function

    <Fact>
    Public Sub StatusShowsExpiredDemoAndTwentyClients()
        Dim browser As New Site
        browser.Open(Page)
        Dim doc As New XmlDocument
        doc.Load(Site.ServiceFolder & "VisendoMCS.xml")
        ' Counts the element children of the first accounts element; with 2 accounts, the free
        ' licences read 20 - 2 = 18.
        Dim accounts As Integer = doc.GetElementsByTagName("accounts")(0).ChildNodes.OfType(Of XmlElement).Count
        Assert.Contains("Lizenzstatus: " & Expired, browser.Text)
        Assert.Contains("Registrierungsdatum: Verfügbare Clientlizenzen: " & (20 - accounts) & " Anzahl der Clients: 20 ", browser.Text)
        ' Unregistered: no licence update.
        Assert.Matches("<input[^>]*name=""ctl00\$ContentPlaceHolder1\$btnLizUpdate""[^>]*disabled", browser.Html)
    End Sub

    <Fact>
    Public Sub HttpRouteLicenceServerRefusesMadeUpKey()
        Dim browser As New Site
        browser.Open(Page)
        browser.Post(New Dictionary(Of String, String) From {{P & "txtLizkey", MadeUpKey()}}, P & "btnReg")
        Assert.Equal("Der eingegebene Key ist ungültig!", ErrorText(browser.Html))
        Assert.Contains(Expired, browser.Text)
        Assert.Empty(LicenceFiles())
    End Sub

    <Fact>
    Public Sub EmailRouteRefusesMadeUpKey()
        Dim browser As New Site
        browser.Open(Page)
        ' Posting with ddlType as the event target acts like changing the dropdown, and the page
        ' then shows the email field.
        browser.Post(New Dictionary(Of String, String) From {{P & "ddlType", "Email"}}, eventTarget:=P & "ddlType")
        Assert.Contains("Email Adresse:", browser.Text)
        Dim key As New Dictionary(Of String, String) From {{P & "ddlType", "Email"}, {P & "txtLizkey", MadeUpKey()}}
        browser.Post(key, P & "btnReg")
        ' Without an address the page refuses the request with this message before the key
        ' matters.
        Assert.Equal("Bitte tragen Sie Ihre Email Adresse in das dafür vorgesehene Feld ein.", ErrorText(browser.Html))
        key(P & "txtMail") = "admin@example.org"
        browser.Post(key, P & "btnReg")
        ' No stored licence to compare the key with: the check fails into the error label.
        Assert.NotEqual("", ErrorText(browser.Html))
        Assert.Contains(Expired, browser.Text)
        Assert.Empty(LicenceFiles())
    End Sub

    <Fact>
    Public Sub LicenceFileRouteRefusesMadeUpFile()
        Dim browser As New Site
        browser.Open(Page)
        ' Twelve lines K0= through K11=, each with its own made-up key.
        Dim lines As String = String.Join(vbLf, Enumerable.Range(0, 12).Select(Function(i) "K" & i & "=" & MadeUpKey()))
        Dim html As String = Upload(browser, "licence.ctf", lines)
        Assert.Equal("", ErrorText(html))
        Assert.Contains("Keine Datei ausgewählt", html)
        Assert.Contains(Expired, html)
        Assert.Empty(LicenceFiles())
    End Sub

    <Fact>
    Public Sub LicenceFileMustEndInCtf()
        Dim browser As New Site
        browser.Open(Page)
        ' The contents are a single key; the .txt ending alone decides the message.
        Dim html As String = Upload(browser, "licence.txt", MadeUpKey())
        Assert.Equal("Sie dürfen nur Dateien mit der Endung .ctf auswählen.", ErrorText(html))
    End Sub
End Class
