Imports Gallerymanager2

Public Class ImportTests
    <Fact>
    Public Sub ConvertsARelease1Config()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "gm2import_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        ' The release 1 file uses the same &name=value& lines in code page 1252. The title value
        ' contains = and |, and it comes back whole in the result.
        File.WriteAllText(Path.Combine(folder, "config.txt"),
            "&thumbsize=80&" & vbCrLf & "&backgroundcolor=0x336699&" & vbCrLf & "&title=Ferien=Sommer|2009&" & vbCrLf &
            "&gallery_1=a.jpg|b.jpg&" & vbCrLf & "&galleryname=Strand&" & vbCrLf & "&gallery_text=Sonne, Meer&" & vbCrLf,
            Text.Encoding.GetEncoding(1252))

        ' The language name and button labels passed here become the new project's only language.
        Dim result As String = New clsImport().ImportConfR1(folder, "Deutsch", New ArrayList({"zurück", "weiter"}))

        ' The result joins the background colour, turned from 0x to #, and the title with a pipe,
        ' while the stored colour keeps its 0x form.
        Assert.Equal("#336699|Ferien=Sommer|2009", result)
        Dim config As New clsConfig(folder, True)
        Assert.Equal({"Deutsch"}, config.Languages.Cast(Of String).ToArray)
        Assert.Equal({"zurück", "weiter"}, config.LngTexte.Button_label.Cast(Of String).ToArray)
        Assert.Equal({"Strand"}, config.LngTexte.Galleryname.Cast(Of String).ToArray)
        Assert.Equal({"Sonne, Meer"}, config.LngTexte.Gallery_text.Cast(Of String).ToArray)
        Assert.Equal({"a.jpg", "b.jpg"}, CType(config.Gallerys(0), ArrayList).Cast(Of String).ToArray)
        Assert.Equal(80, config.Thumbsize)
        Assert.Equal("0x336699", config.Backgroundcolor)
        ' The title goes into the result instead of being kept among the unknown parameters.
        Assert.DoesNotContain("title=", config.UnbekParameter)
    End Sub
End Class
