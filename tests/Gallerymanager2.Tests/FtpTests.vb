Imports Gallerymanager2

''' <summary>
''' Runs against the FTP server that .ci/run starts on 127.0.0.1 (GM_FTP_PORT, GM_FTP_USER,
''' GM_FTP_PASSWORD, and GM_FTP_ROOT, the folder it serves).
''' </summary>
Public Class FtpTests
    ''' <summary>
    ''' The values are read once from the environment. If GM_FTP_PORT is missing or not a number,
    ''' the type's initialisation fails, and with it every test that reads these fields, including
    ''' the FTP tab tests.
    ''' </summary>
    Public Shared ReadOnly Port As Integer = Integer.Parse(Environment.GetEnvironmentVariable("GM_FTP_PORT"))
    Public Shared ReadOnly User As String = Environment.GetEnvironmentVariable("GM_FTP_USER")
    Public Shared ReadOnly Password As String = Environment.GetEnvironmentVariable("GM_FTP_PASSWORD")
    Public Shared ReadOnly ServerRoot As String = Environment.GetEnvironmentVariable("GM_FTP_ROOT")

    <Fact>
    Public Sub UploadsFilesAndASubfolder()
        Dim target As String = "client_" & Guid.NewGuid.ToString("N")
        Dim local As String = Path.Combine(Path.GetTempPath(), target)
        Directory.CreateDirectory(local)
        ' The bytes include 0 and 255, so the comparison below shows that binary mode passes them
        ' unchanged.
        File.WriteAllBytes(Path.Combine(local, "a.jpg"), {1, 2, 3, 0, 255})
        File.WriteAllText(Path.Combine(local, "b.txt"), "hello")

        Dim ftp As New clsFTP("127.0.0.1", target, User, Password, Port)
        Assert.True(ftp.Login())
        ftp.SetBinaryMode(True)
        ' The target is given to the constructor, yet changing into it fails until it has been
        ' created.
        Assert.False(ftp.ChangeDirectory(target))
        Assert.True(ftp.CreateDirectory(target))
        Assert.True(ftp.ChangeDirectory(target))
        ftp.UploadFile(Path.Combine(local, "a.jpg"), False)
        Assert.True(ftp.CreateDirectory("sub"))
        Assert.True(ftp.ChangeDirectory("sub"))
        ftp.UploadFile(Path.Combine(local, "b.txt"), False)
        ' Going up with .. and back down again checks that relative directory changes work after
        ' an upload.
        Assert.True(ftp.ChangeDirectory(".."))
        Assert.True(ftp.ChangeDirectory("sub"))
        ftp.CloseConnection()

        ' The result is checked on disk in the folder the server serves, not by downloading it.
        Assert.Equal(New Byte() {1, 2, 3, 0, 255}, File.ReadAllBytes(Path.Combine(ServerRoot, target, "a.jpg")))
        Assert.Equal("hello", File.ReadAllText(Path.Combine(ServerRoot, target, "sub", "b.txt")))
    End Sub

    <Fact>
    Public Sub RefusedLoginThrowsWithTheServerReply()
        Dim ftp As New clsFTP("127.0.0.1", "", User, "wrong", Port)
        ' A refused login throws IOException rather than returning False, and MessageString keeps
        ' the server reply, which starts with 530.
        Assert.Throws(Of IOException)(Function() ftp.Login())
        Assert.StartsWith("530", ftp.MessageString)
        ftp.CloseConnection()
    End Sub
End Class
