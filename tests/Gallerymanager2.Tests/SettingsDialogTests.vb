Imports Gallerymanager2

''' <summary>
''' Covers the settings dialog: its language list and JPEG quality, imports of older projects, and
''' moving the project root folder.
''' </summary>
Public Class SettingsDialogTests
    ''' <summary>
    ''' Opens the settings dialog from the file menu and runs Action in it, then closes it.
    ''' Dialogs Action opens are answered by Nested.
    ''' </summary>
    Private Shared Sub InSettings(ByVal Form As frmmain, ByVal Action As Action(Of frmsettings), Optional ByVal Nested As Action(Of Form) = Nothing)
        ' The settings dialog is the first modal form. Any further one, such as a folder picker
        ' that Action opens, goes to Nested, so Nested must be given whenever Action opens a
        ' dialog.
        Answering(Sub(f)
                      If TypeOf f Is frmsettings Then
                          Action(CType(f, frmsettings))
                          ' Closing the dialog ends its modal loop, so the Raise of the menu click
                          ' can return.
                          f.Close()
                      Else
                          Nested(f)
                      End If
                  End Sub, Sub() Raise(Form.SettingsToolStripMenuItem, "Click"))
    End Sub

    <Fact>
    Public Sub ListsLanguageFilesAndStoresJpegQuality()
        Dim form As frmmain = StartMain()
        Dim languages As String() = Nothing
        ' A malformed language file is left out.
        Dim broken As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", "LangBAD.xml")
        File.WriteAllText(broken, "<langdoc>")
        Try
            InSettings(form, Sub(dialog)
                                 ' Each entry is file name and language name. They are sorted so
                                 ' the check does not depend on the dialog's listing order.
                                 languages = dialog.lsvApplang.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.SubItems(1).Text).OrderBy(Function(t) t).ToArray
                                 dialog.tb_Jpgcomp.Value = 55
                                 ' The quality is expected to be taken on Leave and written to
                                 ' Usersettings.xml when the main form closes.
                                 Raise(dialog.tb_Jpgcomp, "Leave", False)
                             End Sub)
        Finally
            File.Delete(broken)
            CloseMain(form)
        End Try
        ' Only the two readable language files appear, and LangBAD.xml is absent.
        Assert.Equal({"LangDEU.xml:Deutsch", "LangENG.xml:English"}, languages)
        Assert.Contains("<JPEG_Compression>55</JPEG_Compression>", File.ReadAllText(SettingsFile))
    End Sub

    <Fact>
    Public Sub ImportsARelease2Project()
        ' A fresh temp folder on each run, whose last part, "Album", is expected to become the
        ' project name.
        Dim source As String = Path.Combine(Path.GetTempPath(), "gm2r2_" & Guid.NewGuid.ToString("N"), "Album")
        Directory.CreateDirectory(Path.Combine(source, "gallerydata", "gallery_1"))
        ' The old layout: config_0.txt and gallery_1 inside a gallerydata folder.
        File.WriteAllText(Path.Combine(source, "gallerydata", "config_0.txt"), "&languages=English&" & vbCrLf & "&galleryname=Old pictures&" & vbCrLf & "&gallery_1=no&" & vbCrLf)

        Dim form As frmmain = StartMain()
        Try
            ' The import button opens a folder dialog, and PickFolder answers it with the source
            ' folder.
            InSettings(form, Sub(dialog) Raise(dialog.cmbImportFromR2, "Click", False), PickFolder(source))
            ' The imported project is added after the existing one and selected, and its galleries
            ' come from the imported config.
            Assert.Equal({"Project 1", "Album"}, Texts(ProjectList(form).Items))
            Assert.Equal("Album", ProjectList(form).SelectedItem)
            Assert.Equal({"Old pictures"}, Texts(form.lstGallery_NT.Items))
        Finally
            CloseMain(form)
        End Try
    End Sub

    <Fact>
    Public Sub ImportsARelease1Project()
        Dim source As String = Path.Combine(Path.GetTempPath(), "gm2r1_" & Guid.NewGuid.ToString("N"), "Holiday")
        Directory.CreateDirectory(source)
        ' The other old layout: config.txt sits directly in the folder, in Windows-1252, beside an
        ' old page and movie.
        File.WriteAllText(Path.Combine(source, "config.txt"), "&backgroundcolor=0x102030&" & vbCrLf & "&title=Summer&" & vbCrLf & "&galleryname=Beach&" & vbCrLf & "&gallery_1=no&" & vbCrLf, Text.Encoding.GetEncoding(1252))
        File.WriteAllText(Path.Combine(source, "index.htm"), "old page")
        File.WriteAllText(Path.Combine(source, "gallerymanager.swf"), "old movie")

        Dim form As frmmain = StartMain()
        Try
            InSettings(form, Sub(dialog) Raise(dialog.cmbImportFromR1, "Click", False), PickFolder(source))
            Assert.Equal("Holiday", ProjectList(form).SelectedItem)
            Assert.Equal({"Beach"}, Texts(form.lstGallery_NT.Items))
            Assert.Equal("Summer", form.txttitleofhomepage_NT.Text)
            ' The hex 0x102030 splits into R 16, G 32 and B 48.
            Assert.Equal(Color.FromArgb(16, 32, 48).ToArgb, form.cmbhtmlbackcol.BackColor.ToArgb)
            ' The old page and movie are not carried into the new gallerydata.
            Assert.False(File.Exists(Path.Combine(Root, "Holiday", "gallerydata", "index.htm")))
            Assert.False(File.Exists(Path.Combine(Root, "Holiday", "gallerydata", "gallerymanager.swf")))

            ' With the name and its nine numbered forms taken, nothing is imported.
            For i As Integer = 1 To 9
                ' "Holiday" is already taken by the first import, so with Holiday(1) to Holiday(9)
                ' added as well, no name is left for a second import.
                form.Usersettings.AddProject("Holiday(" & i & ")")
            Next
            Dim dialogs As Integer = 0
            InSettings(form, Sub(dialog) Raise(dialog.cmbImportFromR1, "Click", False),
                       Sub(f)
                           dialogs += 1
                           ' The first dialog is the folder picker. The second, a message, is
                           ' answered OK.
                           If dialogs = 1 Then PickFolder(source)(f) Else f.DialogResult = DialogResult.OK
                       End Sub)
            Assert.Equal(2, dialogs)
            ' A refused import must leave no nameless project and no gallerydata directly under
            ' Root.
            Assert.DoesNotContain("", Texts(ProjectList(form).Items))
            Assert.False(Directory.Exists(Path.Combine(Root, "gallerydata")))
        Finally
            CloseMain(form)
        End Try
        ' The converted config is expected to carry a button_label entry.
        Assert.Contains("&button_label=back|next|", ReadConfig("Holiday"))
    End Sub

    <Fact>
    Public Sub GalleryPathIsMoved()
        Dim form As frmmain = StartMain()
        ' The new root sits beside the old one, so the old folder can be checked for removal.
        Dim moved As String = Root & "_moved"
        form.txtnewGal_NT.Text = "second"
        Raise(form.cmbGalnew, "Click")
        Try
            InSettings(form, Sub(dialog) Raise(dialog.cmbChGalleryPath, "Click", False),
                       Sub(f)
                           CType(f, dlgProjectrootPath).txtProjectPathroot_NT.Text = moved
                           Raise(CType(f, dlgProjectrootPath).cmbubern, "Click", False)
                       End Sub)
        Finally
            CloseMain(form)
        End Try
        ' After the move, the old root is gone, the project's config sits under the new root, and
        ' the settings store the new path.
        Assert.False(Directory.Exists(Root))
        Assert.Contains("&galleryname=gallery 1|second&", File.ReadAllText(Path.Combine(moved, "Project 1", "gallerydata", "config_0.txt")))
        Assert.Contains("<Projectrootpath>" & moved & "</Projectrootpath>", File.ReadAllText(SettingsFile))
    End Sub
End Class
