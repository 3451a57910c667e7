Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web

''' <summary>
''' A browser session against the site that start.sh runs (SITE_PORT, default 8480): opens pages,
''' posts forms back with their hidden fields, keeps the session cookie.
''' </summary>
Public Class Site
    Public Shared ReadOnly Root As String = FindRoot()
    Public Shared ReadOnly ServiceFolder As String = Path.Combine(Root, "run", "service") & "/"
    Public Html As String = ""
    Public Address As String = ""
    Private ReadOnly Cookies As New CookieContainer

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
        Return Send(Url(page), Nothing)
    End Function

    ''' <summary>Posts the current form back: its hidden fields, the given fields, and the button
    ''' (a submit name) or __EVENTTARGET for a link or auto-postback control.</summary>
    Public Function Post(ByVal fields As IDictionary(Of String, String), Optional ByVal button As String = "", Optional ByVal eventTarget As String = "", Optional ByVal eventArgument As String = "") As String
        Dim form As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Html, "<input[^>]*type=""hidden""[^>]*>")
            Dim name As Match = Regex.Match(m.Value, "name=""([^""]*)""")
            Dim value As Match = Regex.Match(m.Value, "value=""([^""]*)""")
            If name.Success Then form(name.Groups(1).Value) = HttpUtility.HtmlDecode(value.Groups(1).Value)
        Next
        form("__EVENTTARGET") = eventTarget
        form("__EVENTARGUMENT") = eventArgument
        If fields IsNot Nothing Then
            For Each f As KeyValuePair(Of String, String) In fields
                form(f.Key) = f.Value
            Next
        End If
        If button <> "" Then form(button) = "x"
        Dim body As New StringBuilder
        For Each f As KeyValuePair(Of String, String) In form
            If body.Length > 0 Then body.Append("&")
            body.Append(HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value))
        Next
        Dim action As Match = Regex.Match(Html, "<form[^>]*action=""([^""]*)""")
        Dim target As String = Address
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
        Address = response.ResponseUri.ToString
        Return Html
    End Function

    ''' <summary>The page's visible text, tags removed, for assertions.</summary>
    Public ReadOnly Property Text As String
        Get
            Dim s As String = Regex.Replace(Html, "<script.*?</script>|<style.*?</style>", "", RegexOptions.Singleline)
            Return Regex.Replace(HttpUtility.HtmlDecode(Regex.Replace(s, "<[^>]+>", " ")), "\s+", " ")
        End Get
    End Property
End Class
