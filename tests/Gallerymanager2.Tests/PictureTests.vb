Imports System.Drawing.Imaging
Imports Gallerymanager2

Public Class PictureTests
    ''' <summary>
    ''' Checks that the file is still a JPEG and returns its size; Using releases the file before
    ''' the next step rewrites it.
    ''' </summary>
    Private Shared Function Dimension(ByVal File As String) As Size
        Using picture As New Bitmap(File)
            Assert.Equal(ImageFormat.Jpeg.Guid, picture.RawFormat.Guid)
            Return picture.Size
        End Using
    End Function

    Private Shared Sub AddPicture(ByVal Form As frmmain, ByVal File As String)
        Answering(PickFile(File), Sub() Raise(Form.cmbFileNew, "Click"))
    End Sub

    <Fact>
    Public Sub PicturesAreAddedRotatedResampledAndDescribed()
        Dim form As frmmain = StartMain()
        Dim stored As String = Path.Combine(Root, "Project 1", "gallerydata", "gallery_1", "myphoto.jpg")
        Try
            ' The stored name is lower-cased and the ampersand dropped, so My&Photo.JPG becomes
            ' myphoto.jpg.
            AddPicture(form, NewPicture("My&Photo.JPG", 120, 80))
            Assert.Equal("myphoto.jpg", form.lsvfiles.Items(0).Text)
            ' The third column shows width x height.
            Assert.Equal("120 x 80", form.lsvfiles.Items(0).SubItems(2).Text)

            form.lsvfiles.Items(0).Selected = True
            ' Rotating right swaps the sides on disk: 120 x 80 becomes 80 x 120.
            Raise(form.cmbRotright, "Click")
            Assert.Equal(New Size(80, 120), Dimension(stored))

            form.txtheigh_NT.Text = "60"
            form.chkQuality.Checked = True
            ' Resampling to a height of 60 keeps the aspect ratio: 80 x 120 scaled by 60/120 gives
            ' 40 x 60.
            Raise(form.cmbresample, "Click")
            Assert.Equal(New Size(40, 60), Dimension(stored))

            ' A picture already in the shared folder is inserted without a copy.
            Dim sharedfolder As String = Path.Combine(Root, "Project 1", "gallerydata", "shared")
            Directory.CreateDirectory(sharedfolder)
            File.Copy(NewPicture("pool.jpg", 30, 20), Path.Combine(sharedfolder, "pool.jpg"))
            Dim inserted As String = Nothing
            form.lsvfiles.Items(0).Selected = True
            ' Dialogs are told apart by their type: the description editor; a form with a combo
            ' box, taken as the file picker; and anything else, closed with OK.
            Answering(Sub(f)
                          If TypeOf f Is HtmlEdit Then
                              Raise(CType(f, HtmlEdit).cmbaddpic, "Click", False)
                              inserted = CType(f, HtmlEdit).txtEdit_NT.Text
                              CType(f, HtmlEdit).txtEdit_NT.Text = "<i>Harbour</i>"
                              f.DialogResult = DialogResult.OK
                          ElseIf f.Controls.OfType(Of ComboBox).Any Then
                              ' The path is given with backslashes, yet the inserted tag uses the
                              ' relative gallerydata/shared path with the picture's 30 x 20 size.
                              PickFile(Root & "\Project 1\gallerydata\shared\pool.jpg")(f)
                          Else
                              f.DialogResult = DialogResult.OK
                          End If
                      End Sub, Sub() Raise(form.cmbFileDesc, "Click"))
            Assert.Contains("<img src=""gallerydata/shared/pool.jpg"" width=""30"" height=""20""", inserted)
        Finally
            CloseMain(form)
        End Try
        Dim config As String = ReadConfig("Project 1")
        Assert.Contains("&gallery_1=myphoto.jpg&", config)
        ' Each description is stored as file name, colon, text.
        Assert.Contains("&image_text=myphoto.jpg:<i>Harbour</i>&", config)
    End Sub

    <Fact>
    Public Sub PicturesAreRenamedReorderedAndDeleted()
        Dim form As frmmain = StartMain()
        Dim gallery As String = Path.Combine(Root, "Project 1", "gallerydata", "gallery_1")
        Try
            AddPicture(form, NewPicture("a.jpg", 10, 10))
            AddPicture(form, NewPicture("b.jpg", 10, 10))
            ' A picture that cannot be copied is not listed.
            Directory.CreateDirectory(Path.Combine(gallery, "e.jpg"))
            ' Two dialogs are answered, the picker and the message about the failed copy, and the
            ' list stays at two.
            Assert.Equal(2, Answering(Sub(f)
                                          If f.Controls.OfType(Of ComboBox).Any Then PickFile(NewPicture("e.jpg", 5, 5))(f) Else f.DialogResult = DialogResult.OK
                                      End Sub, Sub() Raise(form.cmbFileNew, "Click")))
            Assert.Equal(2, form.lsvfiles.Items.Count)
            ' The colon is removed from the new name, so a.jpg becomes cd.jpg on disk.
            Raise(form.lsvfiles, "AfterLabelEdit", Args:=New LabelEditEventArgs(0, "c:d.jpg"))
            Assert.True(File.Exists(Path.Combine(gallery, "cd.jpg")))
            Assert.False(File.Exists(Path.Combine(gallery, "a.jpg")))

            form.lsvfiles.Items(0).Selected = False
            form.lsvfiles.Items(1).Selected = True
            ' Top moves b.jpg ahead of cd.jpg.
            Raise(form.cmbFileTop_NT, "Click")
            Assert.Equal({"b.jpg", "cd.jpg"}, form.lsvfiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)

            ' Ctrl+A selects every item, and Delete then removes them all together with their
            ' files.
            Raise(form.lsvfiles, "KeyDown", Args:=New KeyEventArgs(Keys.Control Or Keys.A))
            Assert.Equal(2, form.lsvfiles.Items.Cast(Of ListViewItem).Count(Function(i) i.Selected))
            Raise(form.lsvfiles, "KeyDown", Args:=New KeyEventArgs(Keys.Delete))
            Assert.Equal(0, form.lsvfiles.Items.Count)
            Assert.Empty(Directory.GetFiles(gallery))
        Finally
            CloseMain(form)
        End Try
        ' An empty gallery is stored as no.
        Assert.Contains("&gallery_1=no&", ReadConfig("Project 1"))
    End Sub

    <Fact>
    Public Sub FreewareGalleryTakesFifteenPictures()
        Dim form As frmmain = StartMain()
        CloseMain(form)
        Dim config As String = Path.Combine(Root, "Project 1", "gallerydata", "config_0.txt")
        ' p1.jpg to p15.jpg are written straight into config_0 to reach fifteen without adding
        ' pictures one by one.
        Dim fifteen As String = String.Join("|", Enumerable.Range(1, 15).Select(Function(i) "p" & i & ".jpg"))
        File.WriteAllText(config, File.ReadAllText(config).Replace("&gallery_1=no&", "&gallery_1=" & fifteen & "&"))

        form = ShowMain()
        Try
            Assert.Equal(15, form.lsvfiles.Items.Count)
            ' A sixteenth picture is refused after the picker with one message, and the count
            ' stays at 15.
            Assert.Equal(2, Answering(Sub(f)
                                          If f.Controls.OfType(Of ComboBox).Any Then PickFile(NewPicture("extra.jpg", 5, 5))(f) Else f.DialogResult = DialogResult.OK
                                      End Sub, Sub() Raise(form.cmbFileNew, "Click")))
            Assert.Equal(15, form.lsvfiles.Items.Count)
        Finally
            CloseMain(form)
        End Try
    End Sub
End Class
