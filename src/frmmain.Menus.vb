' Menu and toolbar handlers of the main form: they create, rename, remove, copy and open projects,
' manage the current project's languages, build the preview browser menu, reach the online help
' and version check, add the admin tools, and refill the gallery, menu and file lists. They share
' SelProjekt (the open project's name, where empty means there is nothing to save), ProjConfig
' (the loaded configuration) and Configpath. Selecting a project saves the previous one if
' SelProjekt is set, then LoadProject builds ProjConfig and selects its first language. That
' selection fires the language handler, which sets LngIndex and refills the lists before
' Parameter2form runs. Handlers that change the project list clear SelProjekt before a project is
' reselected, so no stale name is saved.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Net
Imports System.Collections
Imports System.Drawing.Imaging

Imports Gallerymanager2.Help_Method

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    Private Sub QuitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        frmsettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Creates the project as the first start does (folders, one language, one gallery) and
    ''' selects it; the selection saves the project that was open and loads the new one.
    ''' </summary>
    Private Sub ts_addproject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_addproject.Click
        ' An empty answer from the input dialog ends the handler with nothing created.
        Dim Projektname As String = Inputdialog.Show(Translation.GetTextbyText("project name"))
        If Projektname = String.Empty Then Exit Sub

        ' The name is adjusted before the duplicate check, so the check and the folder both use
        ' the adjusted form.
        Projektname = Help_Method.AdjustPath(Projektname)
        If Usersettings.GetProjectnames().Contains(Projektname) Then
            MessageBox.Show(Translation.GetTextbyID("0021", Projektname), "Gallerymanager", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The open project is saved before ProjConfig is replaced, or its unsaved changes would be
        ' lost.
        If SelProjekt <> String.Empty Then Save_Project()
        ' The configuration path is the project root, a backslash, the name, then GallFolder; the
        ' flag is False here, while LoadProject passes True when it opens an existing project.
        ProjConfig = New clsConfig(Usersettings.Projectrootpath("") & "\" & Projektname & GallFolder, False)
        SetDefault_from_scratch(Projektname)
        ' Written here and SelProjekt cleared, so selecting it loads the new project and saves
        ' nothing for it before Parameter2form has filled its settings.
        ProjConfig.WriteConfig(GetlicenseKey())
        SelProjekt = String.Empty
        ts_cboproject_NT.SelectedItem = Projektname
    End Sub

    Private Sub ts_renameproject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_renameproject.Click
        If ts_cboproject_NT.SelectedIndex = -1 Then Exit Sub
        Dim AskText As String
        Dim neuerName As String
        Dim altePosition As Integer
        Dim CurProjekt As String

        ' The prompt and the default answer use the combo's selected item, while the folder path
        ' below uses SelProjekt.
        AskText = Translation.GetTextbyID("0045", ts_cboproject_NT.SelectedItem.ToString)
        neuerName = Inputdialog.Show(AskText, Translation.GetTextbyText("rename project"), ts_cboproject_NT.SelectedItem.ToString)
        If neuerName = String.Empty Then Exit Sub

        neuerName = Help_Method.AdjustPath(neuerName)

        altePosition = ts_cboproject_NT.SelectedIndex
        ' The old folder path is built before any rename, because RenameDirectory needs the
        ' existing path and only the new name.
        CurProjekt = Usersettings.Projectrootpath("") & "\" & SelProjekt

        ' Renaming to the current name only warns; nothing is saved or renamed.
        If SelProjekt = neuerName Then
            MessageBox.Show(Translation.GetTextbyID("0029", ""), "Gallerymanager", _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' Saved under the old name first: the reload below reads the project from its files.
            Save_Project()
            Try
                ' The settings entry is renamed before the folder; if this throws, the folder is
                ' untouched and the handler stops with message 0021, the same message shown for a
                ' duplicate name on create.
                Usersettings.RenameProject(SelProjekt, neuerName)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0021", neuerName), "Gallerymanager", _
                                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Try
                My.Computer.FileSystem.RenameDirectory(CurProjekt, neuerName)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0006", ""), "Gallerymanager", _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' If the folder rename fails, the settings entry is renamed back so settings and
                ' disk keep the same name; Exit Try then lets the reload below run anyway.
                Usersettings.RenameProject(neuerName, SelProjekt) 'wiederherstellen verfahren
                Exit Try
            End Try

            ' With SelProjekt empty, a project selection made while refreshing the list will not
            ' save again under the old name.
            SelProjekt = String.Empty
            ts_cbolang_NT.Items.Clear()
            ' The list is refreshed at the old index, so the renamed project keeps its place in
            ' the combo.
            lstProject_update(altePosition)
        End If
    End Sub

    Private Sub ts_removeproject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_removeproject.Click
        If ts_cboproject_NT.SelectedIndex = -1 Then Exit Sub
        Dim CurProjekt As String

        ' The folder to delete is taken from SelProjekt, while the confirmation and the settings
        ' entry use the combo's selected item.
        CurProjekt = Usersettings.Projectrootpath("") & "\" & SelProjekt
        Dim ret As DialogResult
        ret = MessageBox.Show(Translation.GetTextbyID("0020", ts_cboproject_NT.SelectedItem.ToString), _
                                    "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ret <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Try
            ' The folder is deleted with all its contents before the settings entry is removed, so
            ' a failed delete keeps the project listed.
            My.Computer.FileSystem.DeleteDirectory(CurProjekt, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Usersettings.DelProject(ts_cboproject_NT.SelectedItem.ToString)
            ' With ProjConfig set to Nothing, the language handler returns at once until another
            ' project is loaded.
            ProjConfig = Nothing
        Catch ex As System.IO.DirectoryNotFoundException
            MessageBox.Show(Translation.GetTextbyID("0010", ""), "Gallerymanager", _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Usersettings.DelProject(ts_cboproject_NT.SelectedItem.ToString)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Gallerymanager", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally block runs in every case, even after a failed delete, clearing the form
            ' and reselecting the first project without saving the removed one.
            SelProjekt = String.Empty
            EmptyMainform()
            lstProject_update(0)
        End Try
    End Sub

    Private Sub ts_copyproject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_copyproject.Click
        If ts_cboproject_NT.SelectedIndex = -1 Then Exit Sub
        Dim CurProjekt As String
        Dim CurGallFolder As String
        Dim NewProjekt As String
        Dim AskText As String

        AskText = Translation.GetTextbyID("0043", "")
        NewProjekt = Inputdialog.Show(AskText, Translation.GetTextbyText("copy project"), "")
        If NewProjekt = String.Empty Then Exit Sub

        NewProjekt = Help_Method.AdjustPath(NewProjekt)

        ' Both the source path and the copy come from SelProjekt, the project that is open now.
        CurProjekt = Usersettings.Projectrootpath("") & "\" & SelProjekt
        CurGallFolder = CurProjekt & GallFolder
        ' Saved before copying so the files copied below hold the current state.
        Save_Project()


        Dim Newpath As String
        Dim Oldpath As String

        Newpath = Usersettings.Projectrootpath("") & "\" & NewProjekt
        Oldpath = Usersettings.Projectrootpath("") & "\" & SelProjekt

        ' The same-name check comes after the save, so choosing the same name still saves the
        ' project but copies nothing.
        If SelProjekt = NewProjekt Then
            MessageBox.Show(Translation.GetTextbyID("0029", ""), "Gallerymanager", _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Try
                ' AddProject failing, as it does for a name already in use, stops the copy before
                ' any folder is created.
                Usersettings.AddProject(NewProjekt)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0021", NewProjekt), "Gallerymanager", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            ' The per-project user settings are copied as well as the files, so the copy shares
            ' the source's settings.
            CopyProjsettings(SelProjekt, NewProjekt)

            Help_Method.Verz_da_erstelle(Newpath, True, False)

            ' CopyDirectory with overwrite True copies the whole project folder into the new
            ' folder.
            My.Computer.FileSystem.CopyDirectory(Oldpath, Newpath, True)

            ' The last entry of the project names list is selected after the copy.
            lstProject_update(Usersettings.GetProjectnames().Count - 1)
        End If


    End Sub

    Private Sub ts_cboproject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_cboproject_NT.SelectedIndexChanged
        ' The project being left is saved first; SelProjekt is empty right after create, rename or
        ' remove, so nothing is saved then.
        If SelProjekt <> String.Empty Then
            Save_Project()
        End If

        SelProjekt = ts_cboproject_NT.SelectedItem.ToString

        Text = " " & SelProjekt & " - " & Main_Title
        ' Configpath is set here for LoadProject, which reads the project's configuration from it.
        Configpath = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder

        ' The gallery name box, description view and file list are cleared so nothing from the
        ' previous project stays on screen.
        txtnewGal_NT.Text = String.Empty
        webbGaldesc.DocumentText = String.Empty
        lsvfiles.Items.Clear()
        LoadProject()

    End Sub

    Private Sub ts_openprojectfolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_openprojectfolder.Click
        ' Saved first so Explorer shows the project files as they are now.
        Save_Project()

        ' The /e switch opens the folder in Explorer's folder view.
        Shell("explorer.exe /e," & Usersettings.Projectrootpath("") & "\" & SelProjekt, AppWinStyle.NormalFocus)
    End Sub

    Private Sub ts_cbolang_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_cbolang_NT.SelectedIndexChanged

        ' ProjConfig is Nothing before any project loads and after a removal, when there is no
        ' language to apply.
        If IsNothing(ProjConfig) = True Then Exit Sub
        ' The combo's index becomes the project's language index, and both lists are then refilled
        ' for that language with their first entry selected.
        ProjConfig.LngIndex = ts_cbolang_NT.SelectedIndex

        lstGallery_update(0)
        lstHpmenu_update(0)
    End Sub

    Private Sub ts_AddLang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_AddLang.Click
        ' The selected language is required because the new language is based on it.
        If ts_cbolang_NT.SelectedIndex = -1 Then Exit Sub 'wenn Nichts ausgewählt

        Dim Basename As String
        Dim NewLang As String

        Basename = ts_cbolang_NT.SelectedItem.ToString

        ' The dialog receives the existing languages; an empty result means the user cancelled.
        NewLang = frmLng.Show(ProjConfig.Languages)
        If NewLang = String.Empty Then Exit Sub

        ProjConfig.AddLanguage(NewLang, Basename)
        ' The new language is appended, so its index is Count - 1; for example a third language
        ' gets index 2.
        ProjConfig.LngIndex = ProjConfig.Languages.Count - 1

        ' The button label for the new language is read from the user settings.
        ProjConfig.LngTexte.Button_label = Usersettings.Buttonlabel(NewLang, Nothing)

        ts_cbolang_NT.Items.Clear()
        ts_cbolang_NT.Items.AddRange(ProjConfig.Languages.ToArray)
        ' Pending messages are processed after refilling the combo and before it is selected.
        My.Application.DoEvents()
        ' Selecting the last item fires the language handler, which sets LngIndex to the new
        ' language again and refills the lists.
        ts_cbolang_NT.SelectedIndex = ts_cbolang_NT.Items.Count - 1

        Parameter2form()

    End Sub

    Private Sub ts_removeLang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_removeLang.Click
        If ts_cbolang_NT.SelectedIndex = -1 Then Exit Sub 'wenn Nichts ausgewählt
        ' At least one language must stay, so with a single language the handler warns and stops.
        If ProjConfig.Languages.Count < 2 Then
            MessageBox.Show(Translation.GetTextbyID("0034", ""), "Gallerymanager", _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim ret As DialogResult = MessageBox.Show(Translation.GetTextbyID("0026", ts_cbolang_NT.SelectedItem.ToString), _
                                                        "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If ret <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' The selected item's position in Languages is looked up and the language name at that
        ' position is passed to DelLanguage.
        ProjConfig.DelLanguage(ProjConfig.Languages(ProjConfig.Languages.IndexOf(ts_cbolang_NT.SelectedItem)).ToString)

        ts_cbolang_NT.Items.Clear()
        ts_cbolang_NT.Items.AddRange(ProjConfig.Languages.ToArray)
        My.Application.DoEvents()

        ' The form is emptied, then selecting the first language fires the language handler and
        ' Parameter2form fills the form again.
        EmptyMainform()
        ts_cbolang_NT.SelectedIndex = 0
        Parameter2form()
    End Sub

    Private Sub ts_changeorderlang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_changeorderlang.Click
        ' After the dialog closes, the combo is rebuilt from Languages whatever the dialog
        ' returned, and the first language is selected.
        frmLng2.ShowDialog()

        ts_cbolang_NT.Items.Clear()

        ts_cbolang_NT.Items.AddRange(ProjConfig.Languages.ToArray)
        ts_cbolang_NT.SelectedIndex = 0

        Parameter2form()
    End Sub


    Private Sub ts_renamelang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_renamelang.Click
        If ts_cbolang_NT.SelectedIndex = -1 Then Exit Sub
        Dim AskText As String
        Dim NeuerName As String

        AskText = Translation.GetTextbyID("0044", ts_cbolang_NT.SelectedItem.ToString)
        NeuerName = Inputdialog.Show(AskText, Translation.GetTextbyText("rename language"), "")
        If NeuerName = String.Empty Then Exit Sub

        ' The new name is set on the current language's texts, which is the language at LngIndex.
        ProjConfig.LngTexte.Language = NeuerName

        ts_cbolang_NT.Items.Clear()
        ts_cbolang_NT.Items.AddRange(ProjConfig.Languages.ToArray)
        ' The rebuilt combo is reselected by the new name rather than by index.
        ts_cbolang_NT.SelectedItem = NeuerName

        Parameter2form()
    End Sub

    Private Sub ts_createlang_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_createlang.Click
        frmlangcreate.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the preview drop-down each time: a standard browser entry, one entry for each
    ''' stored browser, a separator and an add entry.
    ''' </summary>
    Private Sub Update_TS_Preview()
        With tssbpreview
            .DropDownItems.Clear()

            Dim std As New ToolStripMenuItem(Translation.GetTextbyText("standard browser"))
            AddHandler std.Click, AddressOf StdBrowser_clicked
            .DropDownItems.Add(std)

            Dim bw As ArrayList
            bw = Usersettings.GetBrowser()

            Dim tsmi As ToolStripMenuItem
            Dim item As String
            Dim items() As String
            For Each item In bw
                ' Each stored browser is "name|path", for example "Viewer|C:\Tools\view.exe",
                ' giving the menu text "Viewer" and the executable path.
                items = Split(item, "|")
                tsmi = New ToolStripMenuItem(items(0))
                AddHandler tsmi.Click, AddressOf BrowserItem_clicked
                ' A browser whose executable no longer exists gets no menu entry.
                If IO.File.Exists(items(1)) = True Then
                    Try
                        ' If reading the icon fails, the entry is still added, just without an
                        ' image.
                        tsmi.Image = GetIconFromFile(items(1), 0).ToBitmap
                    Catch ex As Exception
                    End Try
                    .DropDownItems.Add(tsmi)
                End If
            Next

            .DropDownItems.Add(New ToolStripSeparator)

            Dim add As New ToolStripMenuItem(Translation.GetTextbyText("add browser"))
            AddHandler add.Click, AddressOf AddBrowser_clicked
            .DropDownItems.Add(add)

        End With

    End Sub

    Private Sub AddBrowser_clicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim ret As DialogResult
        ' The menu is rebuilt only when the browser dialog returns OK.
        ret = Browserselection.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            Update_TS_Preview()
        End If
    End Sub

    Private Sub StdBrowser_clicked(ByVal sender As Object, ByVal e As EventArgs)
        ShowBrowser("")
    End Sub

    Private Sub BrowserItem_clicked(ByVal sender As Object, ByVal e As EventArgs)
        ' The clicked item's text, the browser name from the stored entry, is what ShowBrowser
        ' receives.
        ShowBrowser(sender.ToString)
    End Sub

    Private Sub tssbpreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssbpreview.ButtonClick
        ' The button part of the split button passes "PRIMARY", while the standard browser entry
        ' passes an empty string.
        ShowBrowser("PRIMARY")
    End Sub

    Private Sub ts_Help_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_Help.Click
        ' The help URL is checked first, so an unreachable page shows message 0014 instead of
        ' opening.
        If CheckURL(URLOnlineHelp) = False Then
            MessageBox.Show(Translation.GetTextbyID("0014", ""), "Gallerymanager", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim SupportURL As String
        ' The program version is sent as a query value, giving the help URL followed by
        ' "?version=" and the version.
        SupportURL = URLOnlineHelp & "?version=" & ProgramVersion
        Process.Start(SupportURL)
    End Sub

    Private Sub ts_checkVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_checkVersion.Click

        If CheckURL(URLVersionCheck) = False Then
            MessageBox.Show(Translation.GetTextbyID("0014", ""), "Gallerymanager", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Dim SW As String
        Dim VT As String

        Dim GesamtURL As String

        ' The license type sent is "full" for a registered copy and "freeware" otherwise.
        If Register.IsRegistered = True Then
            VT = "full"
        Else
            VT = "freeware"
        End If

        ' Any culture name starting with "de" sends "de"; every other culture sends "en".
        If Application.CurrentCulture.Name.StartsWith("de") = True Then
            SW = "de"
        Else
            SW = "en"
        End If
        Dim SuppURL As String
        SuppURL = Get_SupportUrl(Register.IsRegistered)

        ' The body is form encoded, for example "version=V&license=full&lang=de&supporturl=S",
        ' with V and S taken from ProgramVersion and Get_SupportUrl.
        GesamtURL = "version=" & ProgramVersion & "&license=" & VT & "&lang=" & SW & "&supporturl=" & SuppURL

        Dim wbr As New WebRequest_POST(URLVersionCheck)
        Dim strResponse As String = String.Empty
        Try
            ' The body is posted to the version check URL and the reply is read as text.
            strResponse = wbr.GetResponse(GesamtURL)
        Catch ex As WebException
            ' A "407" in the error text, past position 0, opens the same query in the browser with
            ' "&browser=true"; every other web error shows message 0014; either way the handler
            ' ends.
            If ex.Message.IndexOf("407") > 0 Then
                'Proxy Authentication requested
                Process.Start(URLVersionCheck & "?" & GesamtURL & "&browser=true")
            Else
                MessageBox.Show(Translation.GetTextbyID("0014", ""), "Gallerymanager", _
                                                                MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            Exit Sub 'jump to Exit Sub
        End Try

        ' A reply starting with "true" only shows message 0013.
        If strResponse.StartsWith("true") = True Then
            MessageBox.Show(Translation.GetTextbyID("0013", ""), Translation.GetTextbyText("check for newer version"), _
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            'Now redirect to supportsite
            Try
                ' Any other reply is opened if it starts with an http or https scheme, in any
                ' letter case; otherwise, or if starting it fails, the version check URL itself is
                ' opened.
                If strResponse.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse _
                   strResponse.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                    Process.Start(strResponse) 'either the default browser or the more detailed supporposite
                Else
                    Process.Start(URLVersionCheck)
                End If
            Catch ex As Exception
                Process.Start(URLVersionCheck)
            End Try
        End If

    End Sub

    Private Sub ts_Info_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_Info.Click
        Infobox.ShowDialog()
        ' Focus returns to the main form after the info dialog closes.
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Adds a separator and an "Admintools" drop-down with five entries to the main tool strip;
    ''' each entry has a name ending in "_NT".
    ''' </summary>
    Private Sub Admin_tools()
        tsmain_NT.Items.Add(New ToolStripSeparator)

        Dim adminmenu As New ToolStripDropDownButton("Admintools")
        adminmenu.Name = "adminmenu_NT"
        tsmain_NT.Items.Add(adminmenu)

        Dim item As ToolStripMenuItem

        item = New ToolStripMenuItem("Usersettings")
        AddHandler item.Click, AddressOf Userset_clicked
        item.Name = "Userset_NT"
        adminmenu.DropDownItems.Add(item)

        item = New ToolStripMenuItem("Commonsettings (reg)")
        AddHandler item.Click, AddressOf Commonset_clicked
        item.Name = "Commonset_NT"
        adminmenu.DropDownItems.Add(item)

        item = New ToolStripMenuItem("Programmpfad")
        AddHandler item.Click, AddressOf Apppath_clicked
        item.Name = "Apppath_NT"
        adminmenu.DropDownItems.Add(item)

        Dim itemExp As New ToolStripMenuItem("CSV_Export")
        AddHandler itemExp.Click, AddressOf CSV_Export_clicked
        itemExp.Name = "CSV_Export_NT"
        adminmenu.DropDownItems.Add(itemExp)

        item = New ToolStripMenuItem("csv2xml")
        AddHandler item.Click, AddressOf Csv2xml_clicked
        item.Name = "Csv2xml_NT"
        adminmenu.DropDownItems.Add(item)
    End Sub

    Private Sub Userset_clicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Each of these three handlers opens one folder in Explorer's folder view.
        Shell("explorer.exe /e," & Usersettingpath, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Commonset_clicked(ByVal sender As Object, ByVal e As EventArgs)
        Shell("explorer.exe /e," & Commonsettingpath, AppWinStyle.NormalFocus)
    End Sub

    Private Sub Apppath_clicked(ByVal sender As Object, ByVal e As EventArgs)
        Shell("explorer.exe /e," & MyAppPath, AppWinStyle.NormalFocus)
    End Sub

    Private Sub CSV_Export_clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim saveCSVdlg As New SaveFileDialog

        With saveCSVdlg
            .Filter = "Textfiles (*.txt)|*.txt"
            .FilterIndex = 1
            ' The suggested file name is the language file's name without its extension.
            .FileName = System.IO.Path.GetFileNameWithoutExtension(Usersettings.LanguageFileName(""))
            .RestoreDirectory = True
            .AddExtension = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Translation.Export_csv(.FileName)

                MessageBox.Show("File successful saved at: " & ControlChars.CrLf & _
                                                        .FileName, _
                                                        "Export", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End With
    End Sub

    Private Sub Csv2xml_clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim loadCSVdlg As New OpenFileDialog
        With loadCSVdlg
            .Title = "Choose *.CSV File to convert"
            .Filter = "CSV-Files (*.csv)|*.csv"
            .FilterIndex = 1
            .RestoreDirectory = True
            ' Cancelling the CSV choice ends the conversion before the save dialog opens.
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        End With

        Dim savexmldlg As New SaveFileDialog
        With savexmldlg
            .Title = "Save language file as XML"
            .Filter = "XML-Files (*.xml)|*.xml"
            .FilterIndex = 1
            ' The suggested XML name is "Lang" plus the CSV base name in upper case, so "de.csv"
            ' suggests "LangDE".
            .FileName = "Lang" & System.IO.Path.GetFileNameWithoutExtension(loadCSVdlg.FileName).ToUpper
            .RestoreDirectory = True
            .AddExtension = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Translation.Convert_csv2xml(loadCSVdlg.FileName, .FileName)
                System.Windows.Forms.MessageBox.Show("File successful saved at: " & ControlChars.CrLf & .FileName, _
                                                        "Export", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            End If
        End With
    End Sub

    Private Sub LoadProject()
        Try
            ' True is passed here to read the configuration from Configpath.
            ProjConfig = New clsConfig(Configpath, True)
        Catch ex As Exception
            ' If loading fails, the project is only removed from the user settings and its folder
            ' stays on disk; the project list is then reset to the first entry.
            MessageBox.Show(Translation.GetTextbyID("0002", ""), "Gallerymanager", _
                                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            Usersettings.DelProject(SelProjekt)
            SelProjekt = String.Empty
            lstProject_update(0)
            Exit Sub
        End Try

        ts_cbolang_NT.Items.Clear()
        ts_cbolang_NT.Items.AddRange(ProjConfig.Languages.ToArray)
        My.Application.DoEvents()
        ' Selecting the first language fires the language handler before Parameter2form fills the
        ' form.
        ts_cbolang_NT.SelectedIndex = 0
        Parameter2form()

        ProjConfig.Yourcompany_name = Register.Yourcompany_name

        ' The design stored for the project is selected; if the combo has no such item,
        ' SelectedItem stays Nothing.
        cboDesign_NT.SelectedItem = Usersettings.Designname(SelProjekt, "")
        If IsNothing(cboDesign_NT.SelectedItem) = True Then
            Try
                ' The first design is then used, and an empty design list is ignored.
                cboDesign_NT.SelectedIndex = 0
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub lstGallery_update(ByVal index As Integer)
        ' With no galleries the form and thumbnails are cleared and the list is left as it was.
        If ProjConfig.LngTexte.Galleryname.Count = 0 Then
            EmptyMainform()
            ThumbList.Clear()
            Exit Sub
        End If

        lstGallery_NT.Items.Clear()
        If ProjConfig.Gallery_reversed = True Then
            Dim rev As ArrayList

            rev = ProjConfig.LngTexte.Galleryname
            ' The names are reversed only for display, then reversed back so the stored order is
            ' unchanged; for A, B, C the list shows C, B, A.
            rev.Reverse()
            lstGallery_NT.Items.AddRange(rev.ToArray)
            rev.Reverse()
        Else
            lstGallery_NT.Items.AddRange(ProjConfig.LngTexte.Galleryname.ToArray)
        End If

        ' The index counts display positions, so with a reversed list index 0 is the last gallery
        ' in stored order.
        lstGallery_NT.SelectedIndex = index
    End Sub

    Public Sub lstGallery_update(Optional ByVal Indicies As ArrayList = Nothing)
        ' Only a Nothing list clears the form here; an empty list gives an empty gallery list.
        If ProjConfig.LngTexte.Galleryname Is Nothing Then
            EmptyMainform()
            ThumbList.Clear()
            Exit Sub
        End If

        lstGallery_NT.Items.Clear()
        If ProjConfig.Gallery_reversed = True Then
            Dim rev As ArrayList

            rev = ProjConfig.LngTexte.Galleryname
            rev.Reverse()
            lstGallery_NT.Items.AddRange(rev.ToArray)
            rev.Reverse()
        Else
            lstGallery_NT.Items.AddRange(ProjConfig.LngTexte.Galleryname.ToArray)
        End If

        ' Each index is a display position and is added to the selection, so several galleries can
        ' be selected; Nothing leaves no selection.
        If IsNothing(Indicies) = False Then
            Dim item As Object
            For Each item In Indicies
                lstGallery_NT.SetSelected(CInt(item), True)
            Next
        End If
    End Sub

    Private Sub lstHpmenu_update(ByVal index As Integer)
        If ProjConfig.LngTexte.Hp_menuname.Count = 0 Then
            lstHpmenu_NT.Items.Clear()
            Exit Sub
        End If

        lstHpmenu_NT.Items.Clear()
        lstHpmenu_NT.Items.AddRange(ProjConfig.LngTexte.Hp_menuname.ToArray)

        ' An index outside the list, or one the control cannot select, is ignored and leaves no
        ' selection.
        Try
            lstHpmenu_NT.SetSelected(index, True)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub lstHpmenu_update(ByVal Indicies As ArrayList)
        If ProjConfig.LngTexte.Hp_menuname.Count = 0 Then
            lstHpmenu_NT.Items.Clear()
            Exit Sub
        End If

        lstHpmenu_NT.Items.Clear()
        lstHpmenu_NT.Items.AddRange(ProjConfig.LngTexte.Hp_menuname.ToArray)

        ' One Try covers the whole loop, so a Nothing list or the first bad index ends it and
        ' skips every later index.
        Try
            Dim item As String
            For Each item In Indicies
                lstHpmenu_NT.SetSelected(CInt(item), True)
            Next

        Catch ex As Exception
        End Try
    End Sub


    Private Sub lsvfiles_update(Optional ByVal Index As Integer = 0)
        lsvfiles_update_help()

        Try
            ' An index outside the refilled list, 0 on an empty list for example, leaves nothing
            ' selected.
            lsvfiles.Items.Item(Index).Selected = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub lsvfiles_update(ByVal Indicies As ArrayList)
        lsvfiles_update_help()

        If IsNothing(Indicies) = False Then
            Dim item As Object
            For Each item In Indicies
                ' Each index has its own Try, so a bad index skips only itself and the rest are
                ' still selected.
                Try
                    lsvfiles.Items.Item(CInt(item)).Selected = True
                Catch ex As Exception
                End Try
            Next
        End If

    End Sub

End Class
