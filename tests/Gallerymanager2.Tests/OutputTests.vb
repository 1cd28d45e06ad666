Imports Gallerymanager2

Public Class OutputTests
    <Fact>
    Public Sub SavingCopiesTheDesignAndDropsUnusedSharedFiles()
        Dim form As frmmain = StartMain()
        Dim data As String = Path.Combine(Root, "Project 1", "gallerydata")
        Try
            ' The chosen picture is stored under a lower-case name.
            Answering(PickFile(NewPicture("Back.JPG", 8, 8)), Sub() Raise(form.cmbBackgroundimage, "Click"))
            Assert.Equal("back.jpg", form.txtBackgroundimage_NT.Text)
            ' No setting refers to old.jpg, so saving removes it from the shared folder.
            File.WriteAllText(Path.Combine(data, "shared", "old.jpg"), "old")
            ' After a design is chosen, saving copies its files, gallerymanager.swf among them.
            form.cboDesign_NT.SelectedItem = "modern"
        Finally
            CloseMain(form)
        End Try
        Assert.True(File.Exists(Path.Combine(data, "shared", "back.jpg")))
        Assert.False(File.Exists(Path.Combine(data, "shared", "old.jpg")))
        Assert.True(File.Exists(Path.Combine(data, "gallerymanager.swf")))
        Assert.Contains("&backgroundimage=back.jpg&", ReadConfig("Project 1"))
        Assert.Contains("<Designname>modern</Designname>", File.ReadAllText(SettingsFile))
    End Sub

    <Fact>
    Public Sub PreviewOpensThePageInTheChosenBrowser()
        ' A "browser" that writes down the file it is asked to show.
        Dim browser As String = Path.Combine(Path.GetTempPath(), "gm2browser_" & Guid.NewGuid.ToString("N") & ".sh")
        ' The script writes its first argument to a .out file next to itself. It is made
        ' executable with chmod, so this test needs a Unix-like system.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & browser & ".out""" & vbLf)
        Process.Start("chmod", "+x """ & browser & """").WaitForExit()

        Dim form As frmmain = StartMain()
        Try
            ' The last drop-down item opens the browser selection.
            Dim add As ToolStripItem = form.tssbpreview.DropDownItems(form.tssbpreview.DropDownItems.Count - 1)
            Answering(Sub(f)
                          If TypeOf f Is Browserselection Then
                              Dim dialog As Browserselection = CType(f, Browserselection)
                              ' Add is answered by the file picker in the Else branch with the
                              ' script; the new entry is then made primary and the dialog
                              ' accepted.
                              Raise(dialog.cmbBrowseradd, "Click", False)
                              dialog.lsvbrowser.Items(0).Selected = True
                              Raise(dialog.cmbprimarybrowser, "Click", False)
                              Raise(dialog.cmbubern, "Click", False)
                          Else
                              PickFile(browser)(f)
                          End If
                      End Sub, Sub() Raise(add, "Click"))
            Assert.Contains(Path.GetFileName(browser), Texts(form.tssbpreview.DropDownItems))

            ' The primary browser is started with the start page and runs on its own. The test
            ' therefore polls up to 50 times at 100 ms, about five seconds, for its output.
            Raise(form.tssbpreview, "ButtonClick")
            For wait As Integer = 1 To 50
                If File.Exists(browser & ".out") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(Path.Combine(Root, "Project 1", "index.htm"), File.ReadAllText(browser & ".out").Trim)
        Finally
            CloseMain(form)
        End Try
    End Sub
End Class
