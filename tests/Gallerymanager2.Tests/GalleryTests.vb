Imports Gallerymanager2

Public Class GalleryTests
    ' Selects only Index, never passing through an empty selection.
    Private Shared Sub SelectOnly(ByVal List As ListBox, ByVal Index As Integer)
        List.SetSelected(Index, True)
        For i As Integer = 0 To List.Items.Count - 1
            If i <> Index Then List.SetSelected(i, False)
        Next
    End Sub

    Private Shared Function Names(ByVal List As ListBox) As String()
        Return List.Items.Cast(Of String).ToArray
    End Function

    <Fact>
    Public Sub GalleriesMoveWithTheirFoldersUpToTheFreewareLimit()
        Dim form As frmmain = StartMain()
        Dim data As String = Path.Combine(Root, "Project 1", "gallerydata")
        ' Together with the default gallery, these two make three.
        For Each name As String In {"second", "third"}
            form.txtnewGal_NT.Text = name
            Raise(form.cmbGalnew, "Click")
        Next
        ' A file in gallery_3 lets the test follow that gallery's folder as the gallery moves.
        File.WriteAllText(Path.Combine(data, "gallery_3", "third.jpg"), "3")
        form.txtnewGal_NT.Text = "fourth"
        ' A fourth gallery is refused with one message, so the list stays at three.
        Assert.Equal(1, Answering(Reply(DialogResult.OK), Sub() Raise(form.cmbGalnew, "Click")))
        Assert.Equal({"gallery 1", "second", "third"}, Names(form.lstGallery_NT))
        ' The top two moved up stay where they are.
        SelectOnly(form.lstGallery_NT, 0)
        form.lstGallery_NT.SetSelected(1, True)
        ' The two selected galleries already hold the top two places, so Up changes neither the
        ' order nor any folder.
        Raise(form.cmbGalUp_NT, "Click")
        Assert.Equal({"gallery 1", "second", "third"}, Names(form.lstGallery_NT))
        Assert.True(File.Exists(Path.Combine(data, "gallery_3", "third.jpg")))
        form.lstGallery_NT.ClearSelected()

        SelectOnly(form.lstGallery_NT, 2)
        ' Moving the third gallery to the top also renumbers the folders to match the list
        ' positions, so third.jpg now lies in gallery_1.
        Raise(form.cmbGalTop_NT, "Click")
        Assert.Equal({"third", "gallery 1", "second"}, Names(form.lstGallery_NT))
        Assert.True(File.Exists(Path.Combine(data, "gallery_1", "third.jpg")))

        SelectOnly(form.lstGallery_NT, 1)
        ' This deletes "gallery 1", leaving third and second; the rename below turns second into
        ' last, and gallery_3 disappears because only two galleries remain.
        Answering(Reply(DialogResult.Yes), Sub() Raise(form.cmbGalDel, "Click"))
        SelectOnly(form.lstGallery_NT, 1)
        form.txtnewGal_NT.Text = "last"
        Raise(form.cmbGalrename, "Click")
        Assert.Equal({"third", "last"}, Names(form.lstGallery_NT))
        Assert.False(Directory.Exists(Path.Combine(data, "gallery_3")))

        ' Reversed, the top two shown are the last two stored.
        form.txtnewGal_NT.Text = "fourth"
        Raise(form.cmbGalnew, "Click")
        ' Stored order is third, last, fourth, and reversing shows fourth, last, third. Deleting
        ' the top two shown therefore removes fourth and last, while third keeps gallery_1.
        form.optgalleryreverse_True.Checked = True
        SelectOnly(form.lstGallery_NT, 0)
        form.lstGallery_NT.SetSelected(1, True)
        Answering(Reply(DialogResult.Yes), Sub() Raise(form.cmbGalDel, "Click"))
        Assert.Equal({"third"}, Names(form.lstGallery_NT))
        Assert.True(File.Exists(Path.Combine(data, "gallery_1", "third.jpg")))
        Assert.False(Directory.Exists(Path.Combine(data, "gallery_2")))
        CloseMain(form)
        ' The gallery list is written to config_0 only when the form closes, so it is read after
        ' CloseMain.
        Assert.Contains("&galleryname=third&", ReadConfig("Project 1"))
    End Sub

    <Fact>
    Public Sub DescriptionAndDirectLinkAreStored()
        Dim form As frmmain = StartMain()
        ' The editor returns OK with HTML text, which is stored in the description as it stands.
        Answering(Sub(f)
                      CType(f, HtmlEdit).txtEdit_NT.Text = "<b>Sea</b>"
                      f.DialogResult = DialogResult.OK
                  End Sub, Sub() Raise(form.cmbGaldesc, "Click"))
        CloseMain(form)
        Assert.Contains("&gallery_text=<b>Sea</b>&", ReadConfig("Project 1"))

        form = ShowMain()
        ' No keeps the description, and the program goes on.
        Assert.Equal(1, Answering(Reply(DialogResult.No), Sub() Raise(form.cmbgaldirectlink, "Click")))
        Assert.True(form.Enabled)
        ' Replacing the description asks first (message 0027), then the link dialog opens.
        Assert.Equal(2, Answering(Sub(f)
                                      If TypeOf f Is Directlink Then
                                          CType(f, Directlink).txtlinkadress_NT.Text = "www.example.org"
                                          Raise(CType(f, Directlink).cmbapply, "Click", False)
                                      Else
                                          f.DialogResult = DialogResult.Yes
                                      End If
                                  End Sub, Sub() Raise(form.cmbgaldirectlink, "Click")))
        CloseMain(form)
        Dim config As String = ReadConfig("Project 1")
        Assert.Contains("&gallery_text=[LINK]http://www.example.org&", config)

        ' An https link is edited as a hyperlink and keeps its prefix.
        File.WriteAllText(Path.Combine(Root, "Project 1", "gallerydata", "config_0.txt"), config.Replace("http://", "https://"), Text.Encoding.GetEncoding(1252))
        form = ShowMain()
        Dim hyperlink As Boolean
        Answering(Sub(f)
                      If TypeOf f Is Directlink Then
                          hyperlink = CType(f, Directlink).opthyperlink.Checked
                          Raise(CType(f, Directlink).cmbapply, "Click", False)
                      End If
                      ' Closes a message box, or the dialog if Apply refused the address.
                      f.DialogResult = DialogResult.Cancel
                  End Sub, Sub() Raise(form.cmbgaldirectlink, "Click"))
        CloseMain(form)
        ' The dialog opened on the stored link with the hyperlink option checked.
        Assert.True(hyperlink)
        Assert.Contains("&gallery_text=[LINK]https://www.example.org&", ReadConfig("Project 1"))
    End Sub
End Class
