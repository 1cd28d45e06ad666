Imports Gallerymanager2

''' <summary>
''' Covers options on the main form that are expected to be written to config_0.txt and
''' Usersettings.xml, and to come back after a restart.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub ChosenColourIsWrittenAsHex()
        Dim form As frmmain = StartMain()
        ' A known colour, which has a name.
        Answering(PickColour(Color.Black), Sub() Raise(form.cmbButtColor, "Click"))
        Assert.Equal(Color.Black.ToArgb, form.cmbButtColor.BackColor.ToArgb)
        CloseMain(form)
        Assert.Contains("&buttoncolor=0x000000&", ReadConfig("Project 1"))
    End Sub

    <Fact>
    Public Sub AddedProjectIsCreatedAndSelected_TakenNameChangesNothing()
        Dim form As frmmain = StartMain()
        Try
            ' Adding a project is expected to clear the overview check box.
            form.chkoverview.Checked = True
            ' The colon in "Hol:iday" is expected to be dropped, giving the project name
            ' "Holiday".
            Answering(Reply(DialogResult.OK, "Hol:iday"), Sub() Raise(form.ts_addproject, "Click"))
            Assert.False(form.chkoverview.Checked)
            Assert.Equal({"Project 1", "Holiday"}, ProjectList(form).Items.Cast(Of String).ToArray)
            Assert.Equal("Holiday", ProjectList(form).SelectedItem)
            Assert.Equal({"gallery 1"}, form.lstGallery_NT.Items.Cast(Of String).ToArray)
            Assert.True(Directory.Exists(Path.Combine(Root, "Holiday", "gallerydata", "gallery_1")))

            ' Adding a name that is taken shows the input dialog plus one message, so the count is
            ' two and the list keeps two projects.
            Dim dialogs As Integer = Answering(Reply(DialogResult.OK, "Holiday"), Sub() Raise(form.ts_addproject, "Click"))
            Assert.Equal(2, dialogs)
            Assert.Equal(2, ProjectList(form).Items.Count)
        Finally
            CloseMain(form)
        End Try
        Assert.Contains("&galleryname=gallery 1&", ReadConfig("Holiday"))
    End Sub

    <Fact>
    Public Sub ReversedGalleriesAreShownReversed()
        Dim form As frmmain = StartMain()
        form.txtnewGal_NT.Text = "second"
        Raise(form.cmbGalnew, "Click")
        ' Reversing reorders the gallery list at once. It is saved as "yes" in the config and as
        ' True in the settings.
        form.optgalleryreverse_True.Checked = True
        Assert.Equal({"second", "gallery 1"}, form.lstGallery_NT.Items.Cast(Of String).ToArray)
        CloseMain(form)
        Assert.Contains("&gallery_reversed=yes&", ReadConfig("Project 1"))
        Assert.Contains("<Gallery_Reverse>True</Gallery_Reverse>", File.ReadAllText(SettingsFile))
    End Sub

    <Fact>
    Public Sub SlideTimeIsClampedAndBadInputReset()
        Dim form As frmmain = StartMain()
        form.txtslidetime_NT.Text = "15"
        ' 15 is out of range, so one message is expected and the value is clamped to 9.
        Assert.Equal(1, Answering(Reply(DialogResult.OK), Sub() Raise(form.txtslidetime_NT, "Leave")))
        Assert.Equal("9", form.txtslidetime_NT.Text)
        form.txtslidetime_NT.Text = "soon"
        ' Text that is not a number also gives one message, and the field is left at 9.
        Assert.Equal(1, Answering(Reply(DialogResult.OK), Sub() Raise(form.txtslidetime_NT, "Leave")))
        Assert.Equal("9", form.txtslidetime_NT.Text)
        CloseMain(form)
        Assert.Contains("&slidetime=9&", ReadConfig("Project 1"))
    End Sub

    <Fact>
    Public Sub OptionsAndRemovalsComeBackWhenReopened()
        Dim form As frmmain = StartMain()
        ' Loading sets hideborder before search, so a change of one must not reset the other.
        form.chkhideborder.Checked = True
        form.chksearch.Checked = True
        form.chkfavorits.Checked = False
        form.optpicreverse_True.Checked = True
        ' This click is expected to empty the sound field and be saved as sound=no.
        Raise(form.cmbsoundEndf, "Click")
        CloseMain(form)

        ' ShowMain reopens the form on the files just saved and does not rewrite Usersettings.xml.
        form = ShowMain()
        Try
            Assert.True(form.chkhideborder.Checked)
            Assert.True(form.chksearch.Checked)
            Assert.False(form.chkfavorits.Checked)
            Assert.True(form.optpicreverse_True.Checked)
            Assert.Equal("", form.txtsound_NT.Text)
        Finally
            CloseMain(form)
        End Try
        Assert.Contains("&sound=no&", ReadConfig("Project 1"))
    End Sub

    <Fact>
    Public Sub FileMenuOpensSettingsAndExits()
        Dim form As frmmain = StartMain()
        Dim opened As Form = Nothing
        Answering(Sub(f)
                      opened = f
                      f.Close()
                  End Sub, Sub() Raise(form.SettingsToolStripMenuItem, "Click"))
        Assert.IsType(Of frmsettings)(opened)

        ' Quit must dispose the form and still write the settings file.
        Raise(form.QuitToolStripMenuItem, "Click")
        Assert.True(form.IsDisposed)
        Assert.True(File.Exists(SettingsFile))
    End Sub
End Class
