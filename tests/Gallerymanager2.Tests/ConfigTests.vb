Imports Gallerymanager2

Public Class ConfigTests
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "gm2config_" & Guid.NewGuid.ToString("N"))

    <Fact>
    Public Sub WritesAProjectAndReadsItBack()
        Directory.CreateDirectory(Folder)
        ' The second argument False builds a new project in the empty folder, while True, used
        ' below, loads the one written there.
        Dim config As New clsConfig(Folder, False)
        config.AddLanguage("English")
        ' The name contains an ampersand, which also delimits the stored &name=value& parameters,
        ' so reading it back shows the character survives the round trip.
        config.AddGallery("Trip & Co")
        config.AddLanguage("Deutsch", "English")
        ' Nine more languages bring the total to eleven, so the stored language order is checked
        ' past ten entries.
        For i As Integer = 3 To 11
            config.AddLanguage("L" & i, "English")
        Next
        ' LngIndex chooses which language's texts LngTexte exposes; index 1 is Deutsch, so these
        ' edits belong to that language only.
        config.LngIndex = 1
        config.LngTexte.Galleryname(0) = "Reise"
        config.LngTexte.Hp_menuname.Add("Kontakt")
        config.LngTexte.Hp_menutext.Add("no")
        config.Gallerys(0) = New ArrayList({"a.jpg", "b.jpg"})
        config.Gallerycode(0) = "secret"
        config.Thumbsize = 120
        config.Background = clsConfig.FLBackground.Tiled
        config.Search = True
        config.WriteConfig()

        Dim loaded As New clsConfig(Folder, True)
        Assert.Equal({"English", "Deutsch", "L3", "L4", "L5", "L6", "L7", "L8", "L9", "L10", "L11"}, loaded.Languages.Cast(Of String).ToArray)
        Assert.Equal({"Trip & Co"}, loaded.LngTexte.Galleryname.Cast(Of String).ToArray)
        loaded.LngIndex = 1
        ' Index 0 still reads the English name, so each language keeps its own gallery names.
        Assert.Equal({"Reise"}, loaded.LngTexte.Galleryname.Cast(Of String).ToArray)
        Assert.Equal({"Kontakt"}, loaded.LngTexte.Hp_menuname.Cast(Of String).ToArray)
        Assert.Equal({"a.jpg", "b.jpg"}, CType(loaded.Gallerys(0), ArrayList).Cast(Of String).ToArray)
        Assert.Equal("secret", loaded.Gallerycode(0))
        Assert.Equal(120, loaded.Thumbsize)
        Assert.Equal(clsConfig.FLBackground.Tiled, loaded.Background)
        Assert.True(loaded.Search)
    End Sub

    <Fact>
    Public Sub EmptyProjectFolderIsRefused()
        Directory.CreateDirectory(Folder)
        ' A folder with no written configuration cannot be loaded, and the constructor throws.
        Assert.ThrowsAny(Of Exception)(Function() New clsConfig(Folder, True))
    End Sub
End Class
