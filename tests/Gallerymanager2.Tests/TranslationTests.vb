Imports Gallerymanager2

''' <summary>
''' Checks that a language file converted to CSV and back still gives the same texts by key and by
''' ID.
''' </summary>
Public Class TranslationTests
    <Fact>
    Public Sub LanguageFileSurvivesTheCsvRoundTrip()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "gm2csv_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Dim source As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", "LangDEU.xml")
        ' The CSV is made from the shipped German file and converted back into a new XML file,
        ' which is then loaded for comparison.
        Dim original As New clsTranslation(source)
        original.Export_csv(Path.Combine(folder, "deu.csv"))
        original.Convert_csv2xml(Path.Combine(folder, "deu.csv"), Path.Combine(folder, "LangDEU.xml"))

        Dim converted As New clsTranslation(Path.Combine(folder, "LangDEU.xml"))
        For Each key As String In {"top, center", "settings", "Project 1", "Config.txt Speichern &unter"}
            Assert.Equal(original.GetTextbyText(key), converted.GetTextbyText(key))
        Next
        For Each id As String In {"0007", "0021", "0101"}
            Assert.Equal(original.GetTextbyID(id, "x"), converted.GetTextbyID(id, "x"))
        Next
        Assert.Equal("oben, mittig", converted.GetTextbyText("top, center"))
        ' A key with embedded quotes that is not in the file gives "N/A".
        Assert.Equal("N/A", converted.GetTextbyText("say ""hello"""))

        ' A file of ID texts alone.
        File.WriteAllText(Path.Combine(folder, "ids.csv"), "byid,0007,Hallo" & vbCrLf, Text.Encoding.GetEncoding(1252))
        original.Convert_csv2xml(Path.Combine(folder, "ids.csv"), Path.Combine(folder, "LangIDS.xml"))
        Assert.Equal("Hallo", New clsTranslation(Path.Combine(folder, "LangIDS.xml")).GetTextbyID("0007"))
    End Sub
End Class
