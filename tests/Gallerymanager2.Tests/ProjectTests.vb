Imports Gallerymanager2

''' <summary>
''' Drives one project through rename, copy and remove on the main form, checking the project list,
''' the folders under Root and the saved config.
''' </summary>
Public Class ProjectTests
    <Fact>
    Public Sub ProjectsAreRenamedCopiedSwitchedAndRemoved()
        Dim form As frmmain = StartMain()
        Try
            form.txtnewGal_NT.Text = "beach"
            Raise(form.cmbGalnew, "Click")
            ' The input dialog is answered with the new name, so the folder "Project 1" is
            ' expected to become "Trip" with its gallerydata inside.
            Answering(Reply(DialogResult.OK, "Trip"), Sub() Raise(form.ts_renameproject, "Click"))
            Assert.Equal({"Trip"}, Texts(ProjectList(form).Items))
            Assert.True(Directory.Exists(Path.Combine(Root, "Trip", "gallerydata")))
            Assert.False(Directory.Exists(Path.Combine(Root, "Project 1")))

            Answering(Reply(DialogResult.OK, "Trip copy"), Sub() Raise(form.ts_copyproject, "Click"))
            Assert.Equal({"Trip", "Trip copy"}, Texts(ProjectList(form).Items))
            Assert.Equal("Trip copy", ProjectList(form).SelectedItem)
            Assert.Equal({"gallery 1", "beach"}, Texts(form.lstGallery_NT.Items))

            ' Selecting index 0 makes "Trip", not the copy, the project that is removed.
            ProjectList(form).SelectedIndex = 0
            ' Removal asks exactly one question, answered Yes.
            Assert.Equal(1, Answering(Reply(DialogResult.Yes), Sub() Raise(form.ts_removeproject, "Click")))
            Assert.Equal({"Trip copy"}, Texts(ProjectList(form).Items))
            Assert.False(Directory.Exists(Path.Combine(Root, "Trip")))
        Finally
            CloseMain(form)
        End Try
        ' Read after CloseMain, because closing the form is what saves the project config.
        Assert.Contains("&galleryname=gallery 1|beach&", ReadConfig("Trip copy"))
    End Sub
End Class
