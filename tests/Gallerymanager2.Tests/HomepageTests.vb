Imports Gallerymanager2

Public Class HomepageTests
    ''' <summary>
    ''' Types the entry name and presses New.
    ''' </summary>
    Private Shared Sub AddMenu(ByVal Form As frmmain, ByVal Name As String)
        Form.txtnewmenu_NT.Text = Name
        Raise(Form.cmbMenunew, "Click")
    End Sub

    <Fact>
    Public Sub NewMenuEntryIsWrittenForEveryLanguage()
        Dim form As frmmain = StartMain()
        ' Adding the first offered language gives the project a second language, so a new menu
        ' entry must be written to both config files.
        Answering(Sub(f)
                      CType(f, frmLng).lstBotLng.SelectedIndex = 0
                      Raise(CType(f, frmLng).cmbubern, "Click", False)
                  End Sub, Sub() Raise(form.ts_AddLang, "Click"))
        AddMenu(form, "Contact")
        Assert.Equal({"Contact"}, form.lstHpmenu_NT.Items.Cast(Of String).ToArray)
        ' The name box is cleared after each add.
        Assert.Equal("", form.txtnewmenu_NT.Text)
        CloseMain(form)
        For Each language As Integer In {0, 1}
            Assert.Contains("&hp_menuname=Contact&", ReadConfig("Project 1", language))
            ' A new entry has no text yet, and this is stored as no.
            Assert.Contains("&hp_menutext=no&", ReadConfig("Project 1", language))
        Next
    End Sub

    <Fact>
    Public Sub EntriesAreMovedRenamedAndDeleted()
        Dim form As frmmain = StartMain()
        For Each name As String In {"A", "B", "C"}
            AddMenu(form, name)
        Next
        form.lstHpmenu_NT.SelectedIndex = 2
        ' Top moves C to index 0 and the selection follows it, so the Down below moves C, not A.
        Raise(form.cmbMenuTop_NT, "Click")
        Assert.Equal({"C", "A", "B"}, form.lstHpmenu_NT.Items.Cast(Of String).ToArray)
        Assert.Equal(0, form.lstHpmenu_NT.SelectedIndex)
        Raise(form.cmbMenuDown_NT, "Click")
        Assert.Equal({"A", "C", "B"}, form.lstHpmenu_NT.Items.Cast(Of String).ToArray)

        form.txtnewmenu_NT.Text = "A"
        ' The list is A, C, B with C selected; renaming it to A, a name already in use, is refused
        ' with one message. Renaming it to Z then succeeds.
        Assert.Equal(1, Answering(Reply(DialogResult.OK), Sub() Raise(form.cmbMenurename, "Click")))
        form.txtnewmenu_NT.Text = "Z"
        Raise(form.cmbMenurename, "Click")
        form.lstHpmenu_NT.SelectedIndex = 0
        ' Deleting index 0 removes A after a single confirmation, leaving Z and B.
        Assert.Equal(1, Answering(Reply(DialogResult.Yes), Sub() Raise(form.cmbMenudel, "Click")))
        Assert.Equal({"Z", "B"}, form.lstHpmenu_NT.Items.Cast(Of String).ToArray)
        CloseMain(form)
        ' Entries are joined with a pipe in list order.
        Assert.Contains("&hp_menuname=Z|B&", ReadConfig("Project 1"))
    End Sub

    <Fact>
    Public Sub FixedCenteredSizeGivesTheDivAndMargins()
        ' A half pixel is written with a point whatever the culture.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE uses a comma as its decimal separator, so the page would show 300,5 if the margin
        ' were formatted with the thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim form As frmmain = StartMain()
        Try
            form.optfixtsize.Checked = True
            form.txtgallerywidth_NT.Text = "601"
            Raise(form.txtgallerywidth_NT, "Leave")
            form.cboflashalignment_NT.SelectedIndex = 0
            ' Still in the box on closing: saving the project leaves it.
            form.TabControl.SelectedTab = form.Tabhtml
            form.txtgalleryhight_NT.Focus()
            form.txtgalleryhight_NT.Text = "400"
            CloseMain(form)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Contains("<Html_Flashheight>400</Html_Flashheight>", File.ReadAllText(SettingsFile))

        Dim page As String = File.ReadAllText(Path.Combine(Root, "Project 1", "index.htm"))
        Assert.Contains("<div id=""flashposition"">", page)
        ' Each margin is minus half of the matching size: a height of 400 gives -200px and a width
        ' of 601 gives -300.5px, which centres the div.
        Assert.Contains("margin-top: -200px;", page)
        Assert.Contains("margin-left: -300.5px;", page)
        Assert.Contains("width=""601"" height=""400""", page)
    End Sub

    <Fact>
    Public Sub StartPageOptionsReachTheWrittenPages()
        Dim form As frmmain = StartMain()
        ' Unchecking the second file name stops index.html from being written; raising Leave
        ' commits the list.
        form.chklsthtmlfilename.SetItemChecked(1, False)
        Raise(form.chklsthtmlfilename, "Leave")
        form.txttitleofhomepage_NT.Text = "Our trip"
        ' The colour dialog is answered with white, written to the page as #FFFFFF.
        Answering(PickColour(Color.White), Sub() Raise(form.cmbhtmlbackcol, "Click"))
        CloseMain(form)

        Dim project As String = Path.Combine(Root, "Project 1")
        Assert.False(File.Exists(Path.Combine(project, "index.html")))
        Dim page As String = File.ReadAllText(Path.Combine(project, "index.htm"))
        Assert.Contains("<title>Our trip</title>", page)
        Assert.Contains("background-color: #FFFFFF;", page)
        ' Without a fixed size, the movie fills the whole page.
        Assert.Contains("width=""100%"" height=""100%""", page)

        ' A malformed stored colour is shown red.
        File.WriteAllText(SettingsFile, File.ReadAllText(SettingsFile).Replace("#FFFFFF", "#GGHHII"))
        form = ShowMain()
        Assert.Equal(Color.Red.ToArgb, form.cmbhtmlbackcol.BackColor.ToArgb)
        ' With start page creation switched off, saving must not write index.htm again, which is
        ' checked by deleting the file first.
        form.optcreateSP_False.Checked = True
        File.Delete(Path.Combine(project, "index.htm"))
        CloseMain(form)
        Assert.False(File.Exists(Path.Combine(project, "index.htm")))
    End Sub
End Class
