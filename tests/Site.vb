Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' A browser session against the site that start.sh runs (SITE_PORT, default 8480): opens pages,
''' posts forms back with their hidden fields, keeps the session cookie.
''' </summary>
Public Class Site
    ''' <summary>
    ''' Found once, when the class is first used; ServiceFolder ends with "/" so callers append file
    ''' names directly, e.g. ServiceFolder &amp; "LanmetorMCS.XML".
    ''' </summary>
    Public Shared ReadOnly Root As String = FindRoot()
    Public Shared ReadOnly ServiceFolder As String = Path.Combine(Root, "run", "service") & "/"
    ''' <summary>
    ''' Html and Address hold the last response and its final URL; Post reads its form from Html and
    ''' resolves the action against Address, so Open must come first.
    ''' </summary>
    Public Html As String = ""
    Public Address As String = ""
    ''' <summary>
    ''' Each Site has its own cookies and so its own session; tests use a second Site to see what a
    ''' fresh visit shows.
    ''' </summary>
    Private ReadOnly Cookies As New CookieContainer

    ''' <summary>
    ''' Walks up from the test binaries until a folder holds start.sh; TrimEnd("/") makes
    ''' GetDirectoryName drop the last folder rather than only the trailing slash.
    ''' </summary>
    Private Shared Function FindRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(dir, "start.sh"))
            dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
        Loop
        Return dir
    End Function

    Public Shared Function Url(ByVal page As String) As String
        Dim port As String = Environment.GetEnvironmentVariable("SITE_PORT")
        If port = "" Then port = "8480"
        Return "http://127.0.0.1:" & port & page
    End Function

    Public Function Open(ByVal page As String) As String
        ' A Nothing body makes Send issue a GET.
        Return Send(Url(page), Nothing)
    End Function

    ''' <summary>Posts the current form back: its hidden fields, the given fields, and the button
    ''' (a submit name) or __EVENTTARGET for a link or auto-postback control.</summary>
    Public Function Post(ByVal fields As IDictionary(Of String, String), Optional ByVal button As String = "", Optional ByVal eventTarget As String = "", Optional ByVal eventArgument As String = "") As String
        Dim form As New Dictionary(Of String, String)
        ' Hidden fields such as the view state are copied from the current page; a hidden input
        ' with no value posts "", because a failed match's group value is "".
        For Each m As Match In Regex.Matches(Html, "<input[^>]*type=""hidden""[^>]*>")
            Dim name As Match = Regex.Match(m.Value, "name=""([^""]*)""")
            Dim value As Match = Regex.Match(m.Value, "value=""([^""]*)""")
            If name.Success Then form(name.Groups(1).Value) = HttpUtility.HtmlDecode(value.Groups(1).Value)
        Next
        ' Later writes win for the same key: hidden fields first, then the event fields, then the
        ' caller's fields, then the button.
        form("__EVENTTARGET") = eventTarget
        form("__EVENTARGUMENT") = eventArgument
        If fields IsNot Nothing Then
            For Each f As KeyValuePair(Of String, String) In fields
                form(f.Key) = f.Value
            Next
        End If
        ' The button is posted as name=x; only its presence in the form marks it as clicked.
        If button <> "" Then form(button) = "x"
        Dim body As New StringBuilder
        For Each f As KeyValuePair(Of String, String) In form
            If body.Length > 0 Then body.Append("&")
            body.Append(HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value))
        Next
        Dim action As Match = Regex.Match(Html, "<form[^>]*action=""([^""]*)""")
        Dim target As String = Address
        ' The action may be relative, e.g. "./server.aspx", and is resolved against Address; a
        ' page without a form posts back to Address.
        If action.Success Then target = New Uri(New Uri(Address), HttpUtility.HtmlDecode(action.Groups(1).Value)).ToString
        Return Send(target, body.ToString)
    End Function

    Private Function Send(ByVal target As String, ByVal body As String) As String
        Dim request As HttpWebRequest = CType(WebRequest.Create(target), HttpWebRequest)
        request.Proxy = Nothing
        request.CookieContainer = Cookies
        request.Timeout = 120000
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
            request.ContentLength = bytes.Length
            Using s As Stream = request.GetRequestStream()
                s.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
            Html = reader.ReadToEnd()
        End Using
        ' ResponseUri is the address after redirects, and later relative form actions resolve
        ' against it.
        Address = response.ResponseUri.ToString
        Return Html
    End Function

    ''' <summary>The page's visible text, tags removed, for assertions.</summary>
    Public ReadOnly Property Text As String
        Get
            ' Script and style bodies go first, and Singleline lets .*? cross lines. Tags become
            ' spaces before decoding, so neighbouring cells stay apart, and runs of whitespace
            ' collapse: "<td>a</td><td>b</td>" gives " a b ".
            Dim s As String = Regex.Replace(Html, "<script.*?</script>|<style.*?</style>", "", RegexOptions.Singleline)
            Return Regex.Replace(HttpUtility.HtmlDecode(Regex.Replace(s, "<[^>]+>", " ")), "\s+", " ")
        End Get
    End Property
    ''' <summary>The form as a browser posts it: text boxes and areas, ticked boxes and radio buttons
    ''' (their value, else "on") and selected options; disabled controls only when asked.</summary>
    Public Shared Function FormOf(ByVal page As String, Optional ByVal withDisabled As Boolean = False) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(page, "<input[^>]*type=""(text|checkbox|radio)""[^>]*>")
            If m.Value.Contains("disabled=") AndAlso Not withDisabled Then Continue For
            Dim name As String = HttpUtility.HtmlDecode(Regex.Match(m.Value, "name=""([^""]*)""").Groups(1).Value)
            Dim value As Match = Regex.Match(m.Value, "value=""([^""]*)""")
            ' Text inputs are always included; check boxes and radio buttons only when
            ' checked="checked", so an unticked box is absent and Value returns Nothing for it.
            If m.Groups(1).Value = "text" Then
                fields(name) = HttpUtility.HtmlDecode(value.Groups(1).Value)
            ElseIf m.Value.Contains("checked=""checked""") Then
                fields(name) = If(value.Success, HttpUtility.HtmlDecode(value.Groups(1).Value), "on")
            End If
        Next
        For Each m As Match In Regex.Matches(page, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline)
            ' Only an option whose attributes begin exactly with selected="selected" value=
            ' counts; a list with none selected is left out.
            Dim selected As Match = Regex.Match(m.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            If selected.Success Then fields(HttpUtility.HtmlDecode(m.Groups(1).Value)) = HttpUtility.HtmlDecode(selected.Groups(1).Value)
        Next
        ' \r?\n? drops a single line break straight after the opening tag, so the value starts at
        ' the text itself.
        For Each m As Match In Regex.Matches(page, "<textarea[^>]*name=""([^""]*)""[^>]*>\r?\n?(.*?)</textarea>", RegexOptions.Singleline)
            fields(HttpUtility.HtmlDecode(m.Groups(1).Value)) = HttpUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return fields
    End Function

    Public Function Form(Optional ByVal withDisabled As Boolean = False) As Dictionary(Of String, String)
        Return FormOf(Html, withDisabled)
    End Function

    ''' <summary>The shown value of the control whose name ends with id (disabled ones too); Nothing
    ''' for a box not ticked.</summary>
    Public Function Value(ByVal id As String) As String
        ' Includes disabled controls and matches on the last $-separated part, so "cbAll" finds
        ' "ctl00$ContentPlaceHolder1$cbAll"; the first match in the dictionary's order is
        ' returned.
        For Each f As KeyValuePair(Of String, String) In Form(True)
            If f.Key.EndsWith("$" & id) Then Return f.Value
        Next
        Return Nothing
    End Function

    ''' <summary>The text of the label with this ID in the content area.</summary>
    Public Shared Function LabelOf(ByVal page As String, ByVal id As String) As String
        ' Takes the text up to the label's first "<"; a missing label gives "".
        Return HttpUtility.HtmlDecode(Regex.Match(page, "id=""ctl00_ContentPlaceHolder1_" & id & """[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    Public Function Label(ByVal id As String) As String
        Return LabelOf(Html, id)
    End Function
End Class
