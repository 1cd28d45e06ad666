Imports Gallerymanager2

''' <summary>
''' Runs against the stand-in web server that tests/run.sh starts (GM_WEB_PORT, newest version
''' GM_WEB_VERSION).
''' </summary>
Public Class VersionCheckTests
    ''' <summary>
    ''' Port and newest version come from environment variables set before the tests run.
    ''' </summary>
    Private Shared ReadOnly Site As String = "http://127.0.0.1:" & Environment.GetEnvironmentVariable("GM_WEB_PORT")
    Private Shared ReadOnly Newest As String = Environment.GetEnvironmentVariable("GM_WEB_VERSION")

    <Fact>
    Public Sub RunningProgramReportsTheNewestVersionAsUpToDate()
        ' Points both URLs at the local server and reports the newest version as the program's
        ' own.
        Dim form As frmmain = StartMain(Extra:="<URLS><URLOnlineHelp>" & Site & "/php/onlinehelp.php</URLOnlineHelp><URLVersionCheck>" &
                                              Site & "/php/versioncheck.php</URLVersionCheck><ProgramVersion>" & Newest & "</ProgramVersion></URLS>")
        Try
            Dim caption As String = Nothing
            ' Exactly one message is expected, and its caption tells which message it was.
            Assert.Equal(1, Answering(Sub(f)
                                          caption = f.Text
                                          f.DialogResult = DialogResult.OK
                                      End Sub, Sub() Raise(form.ts_checkVersion, "Click")))
            ' Message 0013 has this caption; the error 0014 would have "Gallerymanager".
            Assert.Equal("check for newer version", caption)
        Finally
            CloseMain(form)
        End Try
    End Sub

    <Fact>
    Public Sub OlderVersionGetsTheDownloadOrSupportAddress()
        Dim check As New WebRequest_POST(Site & "/php/versioncheck.php")
        ' An old freeware version gets the server's download address. A full licence with a
        ' supporturl gets that address back.
        Assert.Equal(Site & "/download", check.GetResponse("version=1.0.0.0 GUI&license=freeware&lang=en&supporturl="))
        Assert.Equal("http://support.test/gm", check.GetResponse("version=2.0&license=full&lang=de&supporturl=http://support.test/gm"))
    End Sub

    <Fact>
    Public Sub HelpAddressIsCheckedBeforeUse()
        Assert.True(Help_Method.CheckURL(Site & "/php/onlinehelp.php"))
        Assert.Contains("version 2.0 GUI", New WebRequest_GET(Site & "/php/onlinehelp.php").GetResponse("version=2.0 GUI"))

        ' Binding to port 0 yields a free port. It is released at once, so nothing listens there
        ' and CheckURL must return False.
        Dim unused As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        unused.Start()
        Dim port As Integer = CType(unused.LocalEndpoint, Net.IPEndPoint).Port
        unused.Stop()
        Assert.False(Help_Method.CheckURL("http://127.0.0.1:" & port & "/php/onlinehelp.php"))
    End Sub
End Class
