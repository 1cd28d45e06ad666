Imports Gallerymanager2

Public Class StartTests
    <Fact>
    Public Sub FirstStartCreatesTranslatedFirstProject()
        ' With the German language file, the first project, its first gallery, the tab caption and
        ' the folders all take translated names.
        Dim form As frmmain = StartMain("LangDEU.xml")
        Try
            Assert.Equal({"Projekt 1"}, ProjectList(form).Items.Cast(Of String).ToArray)
            Assert.Equal({"Galerie 1"}, form.lstGallery_NT.Items.Cast(Of String).ToArray)
            Assert.Equal("Einstellungen", form.tabSettings.Text)
            Assert.EndsWith("Freeware", form.Text)
            Assert.True(Directory.Exists(Path.Combine(Root, "Projekt 1", "gallerydata", "gallery_1")))
            ' Two designs are offered in the design list.
            Assert.Equal(2, form.cboDesign_NT.Items.Count)
        Finally
            CloseMain(form)
        End Try
        Assert.Contains("&galleryname=Galerie 1&", ReadConfig("Projekt 1"))
    End Sub

    <Fact>
    Public Sub LaterStartReopensTheLastProject()
        Dim form As frmmain = StartMain()
        form.txtnewGal_NT.Text = "second"
        Raise(form.cmbGalnew, "Click")
        CloseMain(form)

        ' A second start on the same settings folder is expected to select the last project with
        ' the gallery added before closing.
        form = ShowMain()
        Try
            Assert.Equal("Project 1", ProjectList(form).SelectedItem)
            Assert.Equal({"gallery 1", "second"}, form.lstGallery_NT.Items.Cast(Of String).ToArray)
        Finally
            CloseMain(form)
        End Try
    End Sub

    <Fact>
    Public Sub UnhandledExceptionShowsTheErrorDialog()
        Dim form As frmmain = StartMain()
        Try
            Dim app As Object = Global.Gallerymanager2.My.MyProject.Application
            ' The handler is private on My.Application, so reflection reaches it.
            Dim handler As Reflection.MethodInfo = app.GetType.GetMethod("MyApplication_UnhandledException", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim args As New ApplicationServices.UnhandledExceptionEventArgs(True, New InvalidOperationException("boom"))
            Dim shown As Form = Nothing
            Answering(Sub(f)
                          shown = f
                          f.Close()
                      End Sub, Sub() handler.Invoke(app, {app, args}))
            Assert.Equal("boom", CType(shown, Unhandled_error).lblmessage.Text)
            Assert.Contains("InvalidOperationException", CType(shown, Unhandled_error).txtexeptiontext.Text)
            ' Showing the error dialog is expected to keep the application running.
            Assert.False(args.ExitApplication)
        Finally
            CloseMain(form)
        End Try
    End Sub

    <Fact>
    Public Sub VeryFirstStartAsksForTheProjectFolder()
        Dim form As frmmain = Nothing
        Dim folder As String = Nothing
        Answering(Sub(f)
                      folder = Root & "_chosen"
                      CType(f, dlgProjectrootPath).txtProjectPathroot_NT.Text = folder
                      Raise(CType(f, dlgProjectrootPath).cmbubern, "Click", False)
                  End Sub, Sub() form = StartMain(RootPath:=""))
        Try
            Assert.Equal({"Project 1"}, Texts(ProjectList(form).Items))
            Assert.True(Directory.Exists(Path.Combine(folder, "Project 1", "gallerydata", "gallery_1")))
        Finally
            CloseMain(form)
        End Try
    End Sub

    <Fact>
    Public Sub InfoBoxShowsTheVersion()
        ' The version comes from the URLS section of the settings and is shown after "Version: ".
        Dim form As frmmain = StartMain(Extra:="<URLS><ProgramVersion>2.0.7</ProgramVersion></URLS>")
        Dim version As String = Nothing
        Try
            Answering(Sub(f)
                          version = CType(f, Infobox).lblversion_NT.Text
                          f.Close()
                      End Sub, Sub() Raise(form.ts_Info, "Click"))
        Finally
            CloseMain(form)
        End Try
        Assert.Equal("Version: 2.0.7", version)
    End Sub
End Class
