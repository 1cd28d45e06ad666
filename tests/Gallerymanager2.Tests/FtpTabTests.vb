Imports Gallerymanager2

Public Class FtpTabTests
    ''' <summary>
    ''' Adds a connection with the Add button and answers the name prompt with Name, then fills in
    ''' the server fields. Raising Leave commits the target folder and port, as when a user tabs out
    ''' of those boxes.
    ''' </summary>
    Private Shared Sub AddConnection(ByVal Form As frmmain, ByVal Name As String, ByVal Password As String, ByVal Folder As String)
        Answering(Reply(DialogResult.OK, Name), Sub() Raise(Form.cmbconnetctionadd, "Click"))
        Form.txtServername_NT.Text = "127.0.0.1"
        Form.txtUsername_NT.Text = FtpTests.User
        Form.txtPassword_NT.Text = Password
        Form.txttargetfolder_NT.Text = Folder
        Raise(Form.txttargetfolder_NT, "Leave")
        Form.txtPort_NT.Text = FtpTests.Port.ToString
        Raise(Form.txtPort_NT, "Leave")
    End Sub

    <Fact>
    Public Sub ConnectionsAreAddedStoredRenamedAndDeleted()
        Dim form As frmmain = StartMain()
        AddConnection(form, "Home", "pw", "www")
        Assert.Equal({"Home"}, form.lstconnection_NT.Items.Cast(Of String).ToArray)
        Assert.True(form.gbserverdata.Enabled)
        ' A port above 65535 is refused with one message and set back to the maximum, which is
        ' then what gets stored.
        form.txtPort_NT.Text = "99999"
        Assert.Equal(1, Answering(Reply(DialogResult.OK), Sub() Raise(form.txtPort_NT, "Leave")))
        Assert.Equal("65535", form.txtPort_NT.Text)
        form.Close()
        ' The settings file is read only after Close, because the asserted values appear in it
        ' only then.
        Dim settings As String = File.ReadAllText(SettingsFile)
        Assert.Contains("<Ftp_server>127.0.0.1</Ftp_server>", settings)
        Assert.Contains("<Ftp_port>65535</Ftp_port>", settings)
        Assert.Contains("<Ftp_Srvpath>www</Ftp_Srvpath>", settings)
        Assert.Contains("<Selected_FTP>Home</Selected_FTP>", settings)
        ' The password element is written, but not as the plain text typed in.
        Assert.Contains("<Ftp_Password>", settings)
        Assert.DoesNotContain("<Ftp_Password>pw</Ftp_Password>", settings)
        form.Dispose()

        ' After reopening, the stored connection is loaded back, and the password appears readable
        ' again in its box.
        form = ShowMain()
        Try
            Assert.Equal("www", form.txttargetfolder_NT.Text)
            Assert.Equal("pw", form.txtPassword_NT.Text)
            ' Renaming changes only the name and keeps the connection's server data.
            Answering(Reply(DialogResult.OK, "Office"), Sub() Raise(form.cmbconnectionrename, "Click"))
            Assert.Equal({"Office"}, form.lstconnection_NT.Items.Cast(Of String).ToArray)
            Assert.Equal("www", form.txttargetfolder_NT.Text)
            ' Adding a name that already exists takes two answered dialogs, the name prompt and a
            ' refusal, and leaves the list at one entry.
            Assert.Equal(2, Answering(Reply(DialogResult.OK, "Office"), Sub() Raise(form.cmbconnetctionadd, "Click")))
            Assert.Equal(1, form.lstconnection_NT.Items.Count)
            ' Deleting the only connection empties and disables the server fields.
            Answering(Reply(DialogResult.Yes), Sub() Raise(form.cmbconnectiondelete, "Click"))
            Assert.Equal(0, form.lstconnection_NT.Items.Count)
            Assert.False(form.gbserverdata.Enabled)
            Assert.Equal("", form.txttargetfolder_NT.Text)
        Finally
            CloseMain(form)
        End Try
    End Sub

    <Fact>
    Public Sub UploadsTheWholeProjectTree()
        Dim form As frmmain = StartMain()
        Dim target As String = "site_" & Guid.NewGuid.ToString("N")
        Try
            ' The new gallery gets the folder gallery_2, which receives a picture that the upload
            ' must carry.
            form.txtnewGal_NT.Text = "second"
            Raise(form.cmbGalnew, "Click")
            File.WriteAllText(Path.Combine(Root, "Project 1", "gallerydata", "gallery_2", "x.jpg"), "x")
            ' preview.html lies in the project folder but must not be sent to the server.
            File.WriteAllText(Path.Combine(Root, "Project 1", "preview.html"), "preview")
            AddConnection(form, "Local", FtpTests.Password, target)

            ' The target is a fresh folder on the server, so any file found there can only come
            ' from this upload.
            Raise(form.cmbuploadfiles, "Click")

            Assert.Contains("Upload erfolgreich abgeschlossen", form.txtstatus_NT.Text)
            Dim uploaded As String = Path.Combine(FtpTests.ServerRoot, target)
            Assert.True(File.Exists(Path.Combine(uploaded, "index.htm")))
            Assert.True(File.Exists(Path.Combine(uploaded, "gallerydata", "config_0.txt")))
            Assert.True(File.Exists(Path.Combine(uploaded, "gallerydata", "gallery_2", "x.jpg")))
            ' gallery_1 holds no pictures, yet its folder is still created on the server.
            Assert.True(Directory.Exists(Path.Combine(uploaded, "gallerydata", "gallery_1")))
            Assert.False(File.Exists(Path.Combine(uploaded, "preview.html")))
        Finally
            CloseMain(form)
        End Try
    End Sub

    <Fact>
    Public Sub WrongPasswordAbortsTheUpload()
        Dim form As frmmain = StartMain()
        Try
            ' With the wrong password the server refuses the login. The status then shows the
            ' abort and FTP reply code 530 (not logged in), and no target folder is created.
            AddConnection(form, "Local", "wrong", "nowhere")
            Raise(form.cmbuploadfiles, "Click")
            Assert.Contains("Upload abgebrochen !!!", form.txtstatus_NT.Text)
            Assert.Contains("530", form.txtstatus_NT.Text)
            Assert.False(Directory.Exists(Path.Combine(FtpTests.ServerRoot, "nowhere")))
        Finally
            CloseMain(form)
        End Try
    End Sub
End Class
