Imports Gallerymanager2

Public Class LanguageTests
    <Fact>
    Public Sub ProjectLanguagesAreAddedRenamedOrderedAndRemoved()
        Dim form As frmmain = StartMain()
        Try
            Answering(Sub(f)
                          ' Picks Deutsch among the offered languages and accepts with cmbubern.
                          CType(f, frmLng).lstBotLng.SelectedItem = "Deutsch"
                          Raise(CType(f, frmLng).cmbubern, "Click", False)
                      End Sub, Sub() Raise(form.ts_AddLang, "Click"))
            Assert.Equal({"English", "Deutsch"}, Texts(LanguageList(form).Items))
            Assert.Equal("Deutsch", LanguageList(form).SelectedItem)

            Answering(Reply(DialogResult.OK, "German"), Sub() Raise(form.ts_renamelang, "Click"))
            Assert.Equal({"English", "German"}, Texts(LanguageList(form).Items))
            form.cbodefault_lang_NT.SelectedIndex = 1
            ' After saving, the start page loads language 1 as the default. config_1 still holds
            ' the button labels of the Deutsch language it was made from, even though the language
            ' was renamed.
            form.Save_Project()
            Assert.Contains("gallerymanager.swf?gallerydata/:config_:1", File.ReadAllText(Path.Combine(Root, "Project 1", "index.htm")))
            Assert.Contains("&button_label=zurück|weiter", ReadConfig("Project 1", 1))

            Answering(Sub(f)
                          ' Moving the second language up swaps the two.
                          CType(f, frmLng2).lstBotLng.SelectedIndex = 1
                          Raise(CType(f, frmLng2).cmblngup_NT, "Click", False)
                          f.DialogResult = DialogResult.OK
                      End Sub, Sub() Raise(form.ts_changeorderlang, "Click"))
            Assert.Equal({"German", "English"}, Texts(LanguageList(form).Items))

            ' Removing German leaves English as the only language, and after closing config_1.txt
            ' no longer exists.
            Answering(Reply(DialogResult.Yes), Sub() Raise(form.ts_removeLang, "Click"))
            Assert.Equal({"English"}, Texts(LanguageList(form).Items))
        Finally
            CloseMain(form)
        End Try
        Assert.Contains("&languages=English&", ReadConfig("Project 1"))
        Assert.False(File.Exists(Path.Combine(Root, "Project 1", "gallerydata", "config_1.txt")))
    End Sub

    <Fact>
    Public Sub ButtonLabelsAreEditedAndLanguagesDeleted()
        Dim form As frmmain = StartMain()
        Try
            Answering(Sub(f)
                          Dim dialog As frmlangcreate = CType(f, frmlangcreate)
                          dialog.lstlang_NT.SelectedItem = "English"
                          ' Setting Text in code does not raise AfterLabelEdit, so the event is
                          ' raised by hand to commit the edit.
                          dialog.lsvButtontext.Items(0).Text = "previous"
                          Raise(dialog.lsvButtontext, "AfterLabelEdit", False, New LabelEditEventArgs(0, "previous"))
                          Raise(dialog.cmbubern, "Click", False)
                      End Sub, Sub() Raise(form.ts_createlang, "Click"))
            Answering(Sub(f)
                          If Not TypeOf f Is frmlangcreate Then
                              ' If a name prompt appears, it is answered with Klingon; the final
                              ' check confirms that no such language was stored.
                              Reply(DialogResult.OK, "Klingon")(f)
                              Exit Sub
                          End If
                          Dim dialog As frmlangcreate = CType(f, frmlangcreate)
                          dialog.lstlang_NT.SelectedItem = "Deutsch"
                          Raise(dialog.cmbdel, "Click", False)
                          Assert.Equal({"English"}, Texts(dialog.lstlang_NT.Items))
                          ' Nothing is selected after the delete, so a new language is refused.
                          Raise(dialog.cmbnewlang, "Click", False)
                          f.DialogResult = DialogResult.Cancel
                      End Sub, Sub() Raise(form.ts_createlang, "Click"))
        Finally
            CloseMain(form)
        End Try
        ' The edited label reached the project's config, and the second label is unchanged.
        Assert.Contains("&button_label=previous|next|", ReadConfig("Project 1"))
        ' Deleting Deutsch in the dialog also removes it from the settings file.
        Assert.DoesNotContain("<Name>Deutsch</Name>", File.ReadAllText(SettingsFile))
        Assert.DoesNotContain("<Name>Klingon</Name>", File.ReadAllText(SettingsFile))
    End Sub
End Class
