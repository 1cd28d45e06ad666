Imports System.IO
Imports System.Text
Imports System.Web

''' <summary>
''' Stand-in for the maker's web server, which serves the online help and the version check:
'''   VendorWeb.exe PORT NEWEST_VERSION
''' listens on http://127.0.0.1:PORT/. A GET of /php/onlinehelp.php answers a help page naming the
''' version asked about (?version=), a GET of /php/versioncheck.php answers 200. A POST of
''' version=...&amp;license=...&amp;lang=...&amp;supporturl=... to /php/versioncheck.php answers
''' "true" when the posted version is not older than NEWEST_VERSION, else the supporturl when one
''' is posted, else the address of /download, the download page.
''' </summary>
Module Program
    Private Newest As Version

    Sub Main(ByVal Args() As String)
        Dim port As Integer = Integer.Parse(Args(0))
        Newest = ParseVersion(Args(1))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & port & "/, newest version " & Newest.ToString)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal Context As HttpListenerContext)
        Dim request As HttpListenerRequest = Context.Request
        Dim site As String = "http://" & request.Url.Authority
        Dim text As String
        Select Case request.Url.AbsolutePath
            Case "/php/onlinehelp.php"
                text = "<html><body><h1>Gallerymanager help</h1><p>Help for version " &
                       HttpUtility.HtmlEncode(request.QueryString("version")) & ".</p></body></html>"
            Case "/php/versioncheck.php"
                If request.HttpMethod = "POST" Then
                    Dim form As Specialized.NameValueCollection
                    Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
                        form = HttpUtility.ParseQueryString(reader.ReadToEnd())
                    End Using
                    If ParseVersion(form("version")) >= Newest Then
                        text = "true"
                    ElseIf Not String.IsNullOrEmpty(form("supporturl")) Then
                        text = form("supporturl")
                    Else
                        text = site & "/download"
                    End If
                Else
                    text = "version check"
                End If
            Case "/download"
                text = "<html><body>Gallerymanager " & Newest.ToString & " download</body></html>"
            Case Else
                Context.Response.StatusCode = 404
                text = "not found"
        End Select
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(text)
        Context.Response.ContentType = If(text.StartsWith("<html>"), "text/html", "text/plain")
        Context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' The leading "1.2.3" of a version text such as "1.2.3 GUI"; text without one counts as 0.0.
    ''' </summary>
    Private Function ParseVersion(ByVal Text As String) As Version
        Dim match As RegularExpressions.Match = RegularExpressions.Regex.Match(If(Text, ""), "^\s*\d+(\.\d+){0,3}")
        If Not match.Success Then Return New Version(0, 0)
        Dim digits As String = match.Value.Trim
        If Not digits.Contains(".") Then digits &= ".0"
        Return New Version(digits)
    End Function
End Module
