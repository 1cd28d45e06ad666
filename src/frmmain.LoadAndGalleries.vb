' Starts up the main window and then handles the gallery, homepage-menu and file lists of the open
' project. Load runs a fixed sequence: command-line switches, common and user settings, the
' language file, the registration check, version and link overrides, designs, the project root
' path and finally the project list, so each step can rely on the objects set up before it. The
' handlers then edit ProjConfig, whose per-language texts in LngTexte follow LngIndex, and keep
' the gallery_N folders on disk in step with the gallery order. When Gallery_reversed is set, the
' list box shows the galleries in reverse, so list positions are converted before they index
' ProjConfig. Closing stores the selected project and saves both the settings and the project.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Drawing
Imports System.ComponentModel
Imports Gallerymanager2.Help_Method


Partial Public Class frmmain
    Inherits Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Form Load"
    ''' <summary>
    ''' Order matters here: Translation must exist before any GetTextbyID call, and Usersettings
    ''' before the language and root path steps. Both early exits close the form and return, so
    ''' nothing after them runs with a missing object.
    ''' </summary>
    Private Sub frmmain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim args() As String
        Dim path, version As String

        Me.Icon = My.Resources.gm
        Me.Text = Main_Title
        Me.CenterToScreen()

        'Kommandozeilenparameter prüfen
        args = System.Environment.GetCommandLineArgs
        ' Each argument is matched without its first character, so /dU and -dU act alike, and
        ' arguments that match no case fall through the Select. The settings objects created here
        ' with True are replaced by the loads after the loop, so the same paths are read again
        ' afterwards.
        For Each argument As String In args
            Select Case argument.Remove(0, 1) 'delete the "/" or "-" argument char
                Case "dU"
                    Try
                        ' A failure is shown instead of the message.
                        Usersettings = New clsUserSettings(Usersettingpath, True)
                        MessageBox.Show("User settings are deleted!", "Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Case "dC"
                    ' Resetting the common settings needs administrator rights; without them only
                    ' a stop message is shown and nothing is changed.
                    If Not IsAdmin() Then
                        MessageBox.Show("To delete the common settings administrator rights are require!", "Settings", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Else
                        Try
                            CommonSettings = New clsCommonSettings(Commonsettingpath, True)
                            MessageBox.Show("Common settings are deleted!", "Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                Case "admin"
                    'Set all ftp options for the administrator
                    Admin_tools()
            End Select
        Next

        'Load settings and Language file
        CommonSettings = New clsCommonSettings(Commonsettingpath, False)
        Usersettings = New clsUserSettings(Usersettingpath, False)

        ' LanguageFileName("") reads the stored name, and passing a non-empty name stores it, as
        ' the fallback below does before reading it back.
        Dim langfilename As String = Usersettings.LanguageFileName("")
        Dim langfilepath As String = MyAppPath & "\Language\" & langfilename
        ' If the stored language file is missing, the name is reset from the UI culture: any
        ' culture name starting with de gets LangDEU.xml, every other culture LangENG.xml, and the
        ' path is rebuilt from the newly stored value.
        If Not File.Exists(langfilepath) Then
            If System.Windows.Forms.Application.CurrentCulture.Name.StartsWith("de") Then
                Usersettings.LanguageFileName("LangDEU.xml")
            Else
                Usersettings.LanguageFileName("LangENG.xml")
            End If
            langfilename = Usersettings.LanguageFileName("")
            langfilepath = MyAppPath & "\Language\" & langfilename
        End If

        ' A language file that fails to load leaves no Translation, so the form closes; the
        ' bilingual message is written out directly because GetTextbyID cannot be used yet.
        Try
            Translation = New clsTranslation(langfilepath)
        Catch ex As Exception
            MessageBox.Show("Error in XML-File! / Fehler in der XML-Datei!" & vbCrLf & vbCrLf _
            & langfilepath & vbCrLf & ex.Message, "Language File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try

        ' Register is built from the stored name and key, and its result decides between
        ' registered, unregistered full version and freeware below.
        Register = New clsRegister(CommonSettings.Name(""), CommonSettings.Regkey(""))

        'Prüfen ob freeware oder registriert
        If Register.IsRegistered Then
            ' When registered, the stored name and key are overwritten with Register's values and
            ' saved only if either one differs, so a matching pair causes no write.
            If CommonSettings.Name("") <> Register.Yourcompany_name _
            Or CommonSettings.Regkey("") <> Register.Regkey Then
                CommonSettings.Name(Register.Yourcompany_name)
                CommonSettings.Regkey(Register.Regkey)
                CommonSettings.Save()
            End If
        Else
            ' An unregistered full version closes the form; otherwise the program continues as
            ' freeware and the suffix is appended to Main_Title.
            If Register.IsFullVersion Then
                MessageBox.Show("Program not registered!" & vbCrLf _
                                & "Programm nicht registriert", "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            Else
                Main_Title &= " - Freeware"
            End If
        End If

        'Get the current installer version from the version file
        version = Get_InstallerVersion(Register.IsFullVersion)
        ' Precedence for ProgramVersion: the installer version file first, else ProductVersion
        ' with " GUI" appended, and the stored user value further down overrides both whenever it
        ' is not empty.
        If version <> String.Empty Then
            ProgramVersion = version
        Else
            ProgramVersion = System.Windows.Forms.Application.ProductVersion & " GUI"
        End If

        'Von User gespeicherten Link laden
        Dim txt As String
        ' Stored links replace the current values only when non-empty, so an empty setting keeps
        ' the existing URL.
        txt = Usersettings.URLOnlineHelp()
        If txt <> String.Empty Then URLOnlineHelp = txt

        txt = Usersettings.URLVersionCheck()
        If txt <> String.Empty Then URLVersionCheck = txt

        txt = Usersettings.ProgramVersion()
        If txt <> String.Empty Then ProgramVersion = txt

        'Load Designs
        'targetpath
        path = MyAppPath & "\Designs"
        ' Designsread fills Designslist from the Designs folder; when none are found, message 0001
        ' is shown and the design box stays empty, but loading continues.
        Designsread(path)

        If Designslist Is Nothing OrElse Designslist.Count = 0 Then
            MessageBox.Show(Translation.GetTextbyID("0001"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            cboDesign_NT.Items.AddRange(Designslist.ToArray)
        End If

        Fillform()

        'Define a new rootpath
        Dim path_R1, NewPath, SelectedPath As String
        ' Only runs when no project root is stored. The suggestion lies in My Documents, and the
        ' dialog repeats with message 0019 as long as the chosen path equals the one from
        ' Get_R1_Gallerypath; if that path equals the suggestion, the suggestion gets a trailing 2
        ' so the first proposal is not refused.
        If Usersettings.Projectrootpath("") = String.Empty Then
            path_R1 = Get_R1_Gallerypath()
            NewPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\Gallerymanager"
            If path_R1 = NewPath Then NewPath &= "2"
            Do
                SelectedPath = dlgProjectrootPath.Show(NewPath, False)
                If path_R1 <> SelectedPath Then Exit Do
                MessageBox.Show(Translation.GetTextbyID("0019"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Loop

            Usersettings.Projectrootpath(SelectedPath)

            ' An import is offered only when Get_R1_Gallerypath returned a path; on Yes, Import_R1
            ' and then Import_ftp run, in that order.
            If path_R1 <> String.Empty Then
                Dim d As DialogResult
                d = MessageBox.Show(Translation.GetTextbyID("0048"), "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If d = Windows.Forms.DialogResult.Yes Then
                    'R1-Import
                    Import_R1(path_R1)
                    Import_ftp()
                End If
            End If
        End If

        'Projekte einlesen
        lstProject_update()

        'create an standard project
        If IsNothing(ProjConfig) Then
            ' If lstProject_update left ProjConfig as Nothing, a first project is created under
            ' the root with the translated name passed through AdjustPath, filled with defaults
            ' and selected as entry 0 of the project box.
            Dim projectname As String
            projectname = AdjustPath(Translation.GetTextbyText("Project 1"))
            ProjConfig = New clsConfig(Usersettings.Projectrootpath("") & "\" & projectname & GallFolder, False)
            SetDefault_from_scratch(projectname)
            ts_cboproject_NT.SelectedIndex = 0
        End If

        ' Captions are translated last, after every control has been filled, so the texts set
        ' above are covered as well.
        Translation.RenameControls(Me, False) 'Controls auf selected language setzen
        Translation.RenameToolstrip(tsmain_NT)

        Update_TS_Preview()
    End Sub
#End Region

#Region "frmMain_FormClosing"
    ''' <summary>
    ''' User settings are saved first, so the selected project is kept even when ProjConfig is
    ''' Nothing and the rest of the closing work is skipped.
    ''' </summary>
    Private Sub frmmain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Usersettings.Selected_Project(SelProjekt)
        Usersettings.Save()
        If IsNothing(ProjConfig) Then Exit Sub

        If SelProjekt <> String.Empty Then
            ' A failing Save_Project only shows message 0003; closing goes on and the user
            ' settings are saved once more.
            Try
                Save_Project()
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0003"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Save_Project stores the field left by its focus change and the design as well.
            Usersettings.Save()

            'Delete the preview.html
            Dim filepath As String = Usersettings.Projectrootpath("") & "\" & SelProjekt & "\preview.html"
            ' The preview file is removed without checking the outcome: a failed delete is
            ' swallowed so it cannot stop the form from closing.
            If My.Computer.FileSystem.FileExists(filepath) Then
                Try
                    My.Computer.FileSystem.DeleteFile(filepath)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
#End Region


#Region "Handles Gallery"

#Region "Gallery Menu"


    ''' <summary>
    ''' Checks run in this order: a project must exist (0046), the freeware limit, a non-empty name
    ''' (0031); then AddGallery runs, and any exception it throws is shown as 0030 and leaves the
    ''' list unchanged.
    ''' </summary>
    Private Sub cmbGalnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGalnew.Click

        If Usersettings.GetProjectnames.Count = 0 Then
            MessageBox.Show(Translation.GetTextbyID("0046"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not Register.IsRegistered Then
            ' Unregistered copies hold at most three galleries: with Count 3 the test 3 > 2
            ' refuses a fourth one.
            If ProjConfig.Gallerys.Count > 2 Then
                MessageBox.Show(Translation.GetTextbyID("0051"), "Gallerymanager Freeware Limit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        If txtnewGal_NT.Text = String.Empty Then
            MessageBox.Show(Translation.GetTextbyID("0031"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Try
            ProjConfig.AddGallery(txtnewGal_NT.Text)
        Catch ex As Exception
            'behandelt playlist und config file
            MessageBox.Show(Translation.GetTextbyID("0030"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' AddGallery appends the gallery to ProjConfig, so the new entry sits at list position 0
        ' when the list is reversed and at Count - 1 otherwise.
        If ProjConfig.Gallery_reversed Then
            lstGallery_update(0)
        Else
            lstGallery_update(ProjConfig.Gallerys.Count - 1)
        End If

        txtnewGal_NT.Text = String.Empty

        'Create a new folder
        Dim path As String = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder & "\gallery_" & ProjConfig.Gallerys.Count.ToString
        ' The folder is named after the new count, so the third gallery gets gallery_3, matching
        ' the indx + 1 naming used when thumbnails are loaded.
        If Not My.Computer.FileSystem.DirectoryExists(path) Then
            Help_Method.Verz_da_erstelle(path, True, False)
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected galleries after a Yes. List positions are first converted to ProjConfig
    ''' indices; the folders are shifted using the count from before the deletion, then DelGallery
    ''' drops the entries and position 0 is reselected.
    ''' </summary>
    Private Sub cmbGalDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGalDel.Click

        If lstGallery_NT.SelectedIndex = -1 Then Exit Sub

        Dim Dia As DialogResult
        Dim path As String
        Dim list As ArrayList

        Dia = MessageBox.Show(Translation.GetTextbyID("0032"), "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Dia <> Windows.Forms.DialogResult.Yes Then Exit Sub

        path = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder
        list = Help_Method.LstSelectedIndices2AL(lstGallery_NT.SelectedIndices)

        If ProjConfig.Gallery_reversed Then list = Help_Method.LstIndices_reverse(list, lstGallery_NT.Items.Count)
        ' MoveGalFolder and DelGallery expect the indices ascending; reversing made them descending.
        list.Sort()
        MoveGalFolder(ProjConfig.Gallerys.Count, list, Direction.Delete, path)

        ProjConfig.DelGallery(list)
        lstGallery_update(0)
    End Sub

    ''' <summary>
    ''' Only the current language's Galleryname list changes, and a name already in it is refused
    ''' with 0030.
    ''' </summary>
    Private Sub cmbGalrename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGalrename.Click

        If lstGallery_NT.SelectedIndex = -1 Then Exit Sub

        If txtnewGal_NT.Text = String.Empty Then
            MessageBox.Show(Translation.GetTextbyID("0031"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If ProjConfig.LngTexte.Galleryname.Contains(txtnewGal_NT.Text) Then
            MessageBox.Show(Translation.GetTextbyID("0030"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Renamen
        With ProjConfig.LngTexte.Galleryname
            ' The entry is found by the selected item's text through IndexOf, not by list
            ' position, so the same code works whether or not the list is reversed.
            .Item(.IndexOf(lstGallery_NT.SelectedItem.ToString)) = txtnewGal_NT.Text
        End With

        'Update text in the Box
        lstGallery_update(lstGallery_NT.SelectedIndex)

        txtnewGal_NT.Text = String.Empty
    End Sub

#Region "Description"
    ''' <summary>
    ''' Edits the description of the selected gallery in an HtmlEdit dialog rooted at the project
    ''' folder; the list position is converted so indx addresses Gallery_text.
    ''' </summary>
    Private Sub cmbGaldesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGaldesc.Click

        If lstGallery_NT.SelectedIndex = -1 Then Exit Sub

        Dim Dia As DialogResult
        Dim indx As Integer

        indx = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then indx = Help_Method.LstIndex_reverse(indx, lstGallery_NT.Items.Count)

        With ProjConfig.LngTexte.Gallery_text

            Dim HTMLBox As New HtmlEdit
            HTMLBox.RootPath = Usersettings.Projectrootpath("") & "\" & SelProjekt
            HTMLBox.SharedPath = SharedFolder
            HTMLBox.Caption = Translation.GetTextbyText("description")
            If .Item(indx).ToString = "no" Then
            Else
                HTMLBox.Edittext = .Item(indx).ToString
            End If

            Dia = HTMLBox.ShowDialog(Me)
            ' The text "no" stands for an empty description: it is not loaded into the editor, and
            ' an emptied editor stores "no" again and clears the preview. Cancel leaves the stored
            ' text as it was.
            If Dia = DialogResult.OK Then
                If HTMLBox.Edittext = String.Empty Then
                    HTMLBox.Edittext = "no"
                    webbGaldesc.DocumentText = String.Empty
                Else
                    webbGaldesc.DocumentText = ToHtml(HTMLBox.Edittext)
                End If

                .Item(indx) = HTMLBox.Edittext
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Directlink.Show receives the stored text as it is, "no" included; an empty result is stored
    ''' as "no", and the preview is rebuilt from whatever ends up stored.
    ''' </summary>
    Private Sub cmbgaldirectlink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgaldirectlink.Click

        If lstGallery_NT.SelectedIndex = -1 Then Exit Sub

        Dim org As String
        Dim txt As String

        Dim indx As Integer
        indx = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then indx = Help_Method.LstIndex_reverse(indx, lstGallery_NT.Items.Count)

        With ProjConfig.LngTexte.Gallery_text
            If .Item(indx).ToString = "no" Then
            Else
                org = .Item(indx).ToString
            End If

            txt = Directlink.Show(.Item(indx).ToString)

            If txt = String.Empty Then txt = "no"
            .Item(indx) = txt

            webbGaldesc.DocumentText = ToHtml(CStr(.Item(indx)))
        End With
    End Sub

#End Region

#Region "Homepage Menu"

    Private Sub cmbMenunew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMenunew.Click
        ' Menuname_rejected has already shown its message when it returns True, so the handler
        ' only leaves.
        If Menuname_rejected() Then Exit Sub

        ' Every language gets the entry, with "no" as its text, as AddGallery does for galleries.
        Dim c As Integer = ProjConfig.LngIndex
        For z As Integer = 0 To ProjConfig.Languages.Count - 1
            ProjConfig.LngIndex = z
            ProjConfig.LngTexte.Hp_menuname.Add(txtnewmenu_NT.Text)
            ProjConfig.LngTexte.Hp_menutext.Add("no")
        Next
        ' LngIndex is restored so the view stays on the current language; with three languages and
        ' current index 1, entries are added at 0, 1 and 2 and LngIndex goes back to 1.
        ProjConfig.LngIndex = c

        ' The new entry is the last one in the list, so its index is selected.
        lstHpmenu_update(ProjConfig.LngTexte.Hp_menuname.Count - 1)
        txtnewmenu_NT.Text = String.Empty
    End Sub

    Private Sub cmbMenudel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMenudel.Click
        If lstHpmenu_NT.SelectedIndex = -1 Then Exit Sub

        Dim Dia As DialogResult = MessageBox.Show(Translation.GetTextbyID("0032"), "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Dia <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' The selected indices are taken once and applied to every language, which relies on all
        ' languages holding the menu entries at the same positions, as adding and deleting keep
        ' them. Names and texts are removed together so both lists stay aligned.
        Dim list As ArrayList = Help_Method.LstSelectedIndices2AL(lstHpmenu_NT.SelectedIndices)
        Dim c As Integer = ProjConfig.LngIndex
        For z As Integer = 0 To ProjConfig.Languages.Count - 1
            ProjConfig.LngIndex = z
            ' From the highest index down, so the lower ones stay valid.
            For count As Integer = list.Count - 1 To 0 Step -1
                ProjConfig.LngTexte.Hp_menuname.RemoveAt(CInt(list(count)))
                ProjConfig.LngTexte.Hp_menutext.RemoveAt(CInt(list(count)))
            Next
        Next
        ProjConfig.LngIndex = c

        lstHpmenu_update(0)
    End Sub

    ''' <summary>
    ''' Unlike adding and deleting, only the current language's name is replaced; the texts and the
    ''' other languages keep their values.
    ''' </summary>
    Private Sub cmbMenurename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMenurename.Click
        If lstHpmenu_NT.SelectedIndex = -1 Then Exit Sub
        If Menuname_rejected() Then Exit Sub

        Dim indx As Integer = lstHpmenu_NT.SelectedIndex
        ProjConfig.LngTexte.Hp_menuname.Item(indx) = txtnewmenu_NT.Text
        lstHpmenu_update(indx)
        txtnewmenu_NT.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Shows message 0031 for an empty box and 0030 for a name the menu already has.
    ''' </summary>
    Private Function Menuname_rejected() As Boolean
        If txtnewmenu_NT.Text = String.Empty Then
            MessageBox.Show(Translation.GetTextbyID("0031"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If
        If ProjConfig.LngTexte.Hp_menuname.Contains(txtnewmenu_NT.Text) Then
            MessageBox.Show(Translation.GetTextbyID("0030"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub cmbMenudesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMenudesc.Click
        If lstHpmenu_NT.SelectedIndex = -1 Then Exit Sub

        With ProjConfig.LngTexte.Hp_menutext
            Dim HTMLBox As New HtmlEdit
            HTMLBox.RootPath = Usersettings.Projectrootpath("") & "\" & SelProjekt
            HTMLBox.SharedPath = SharedFolder
            HTMLBox.Caption = Translation.GetTextbyText("description")
            ' "no" marks an empty text; it is not loaded into the editor.
            If .Item(lstHpmenu_NT.SelectedIndex).ToString <> "no" Then
                HTMLBox.Edittext = .Item(lstHpmenu_NT.SelectedIndex).ToString
            End If

            ' On OK an emptied editor stores "no"; Cancel leaves the entry untouched.
            If HTMLBox.ShowDialog(Me) = DialogResult.OK Then
                If HTMLBox.Edittext = String.Empty Then HTMLBox.Edittext = "no"
                .Item(lstHpmenu_NT.SelectedIndex) = HTMLBox.Edittext
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens Directlink with the stored text of the selected entry; an empty result is stored as
    ''' "no", the empty marker.
    ''' </summary>
    Private Sub cmbdirectlink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdirectlink.Click
        If lstHpmenu_NT.SelectedIndex = -1 Then Exit Sub

        With ProjConfig.LngTexte.Hp_menutext
            Dim txt As String = Directlink.Show(.Item(lstHpmenu_NT.SelectedIndex).ToString)
            If txt = String.Empty Then txt = "no"
            .Item(lstHpmenu_NT.SelectedIndex) = txt
        End With
    End Sub

    ''' <summary>
    ''' One handler serves all four move buttons, and the sender decides the direction. The menu
    ''' list is never reversed, so its positions go straight to MoveHpmenu, whose returned indices
    ''' are reselected.
    ''' </summary>
    Private Sub cmbMenuMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMenuTop_NT.Click, cmbMenuUp_NT.Click, cmbMenuDown_NT.Click, cmbMenuBot_NT.Click
        If lstHpmenu_NT.SelectedIndex = -1 Then Exit Sub

        Dim varDirection As clsConfig.Direction
        If sender Is cmbMenuTop_NT Then
            varDirection = clsConfig.Direction.MoveTop
        ElseIf sender Is cmbMenuUp_NT Then
            varDirection = clsConfig.Direction.MoveUp
        ElseIf sender Is cmbMenuDown_NT Then
            varDirection = clsConfig.Direction.MoveDown
        Else
            varDirection = clsConfig.Direction.MoveBottom
        End If
        lstHpmenu_update(ProjConfig.MoveHpmenu(Help_Method.LstSelectedIndices2AL(lstHpmenu_NT.SelectedIndices), varDirection))
    End Sub

#End Region

#Region "Ordererchanged"

    ''' <summary>
    ''' Clears every view first so nothing from the previous gallery stays visible while the new one
    ''' is loaded.
    ''' </summary>
    Private Sub lstGallery_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGallery_NT.SelectedIndexChanged

        webbtxtpreview.DocumentText = String.Empty
        webbGaldesc.DocumentText = String.Empty
        lsvfiles.Items.Clear()

        'Delete Thumb
        PicBoxThumb.Image = Nothing

        Dim indx As Integer
        indx = lstGallery_NT.SelectedIndex
        ' Nothing selected, e.g. while the list is refilled: the cleared views stay empty.
        If indx = -1 Then Exit Sub
        If ProjConfig.Gallery_reversed Then indx = Help_Method.LstIndex_reverse(indx, lstGallery_NT.Items.Count)

        'Update Code
        Dim code As String
        ' Gallerycode holds "no" when there is no code; it is shown as an empty box.
        code = ProjConfig.Gallerycode.Item(indx).ToString

        If code = "no" Then code = String.Empty
        txtgalcode_NT.Text = code

        ' The code box is editable only in a registered copy with exactly one gallery selected;
        ' with several selected, one box cannot stand for all of them.
        If Register.IsRegistered Then
            If lstGallery_NT.SelectedIndices.Count > 1 Then
                txtgalcode_NT.Enabled = False
            Else
                txtgalcode_NT.Enabled = True
            End If
        Else
            txtgalcode_NT.Enabled = False
        End If

        Dim LngTxtDesc As ArrayList
        LngTxtDesc = ProjConfig.LngTexte.Gallery_text
        webbGaldesc.DocumentText = ToHtml(LngTxtDesc.Item(indx).ToString)

        Dim filelist As ArrayList

        ' lsvfiles_update runs only when galleries exist and the entry at indx can be cast to an
        ' ArrayList; a failed cast leaves the file list empty.
        If ProjConfig.Gallerys.Count <> 0 Then
            Try
                filelist = CType(ProjConfig.Gallerys.Item(indx), ArrayList)
            Catch ex As Exception
                Exit Sub
            End Try

            lsvfiles_update()
        End If
    End Sub

#End Region

#Region "ListBox Gallery"

    ''' <summary>
    ''' Writes the code box into Gallerycode at the converted index when the box loses focus; an
    ''' empty box is stored as "no".
    ''' </summary>
    Private Sub txtgalcode_NT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtgalcode_NT.Leave

        Dim indx As Integer
        indx = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then indx = Help_Method.LstIndex_reverse(indx, lstGallery_NT.Items.Count)

        With ProjConfig.Gallerycode
            If txtgalcode_NT.Text <> String.Empty Then
                .Item(indx) = txtgalcode_NT.Text
            Else
                .Item(indx) = "no"
            End If
        End With
    End Sub

    ''' <summary>
    ''' With a reversed list, the top of the list is the end of ProjConfig's order, so MoveBottom is
    ''' used and the returned indices are reversed back to list positions before they are
    ''' reselected. ProjConfig is reordered first, then MoveGalFolder shifts the gallery_N folders
    ''' the same way.
    ''' </summary>
    Private Sub cmbGalTop_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGalTop_NT.Click
        Dim path As String
        Dim res As ArrayList
        Dim sort As ArrayList

        path = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder

        res = Help_Method.LstSelectedIndices2AL(lstGallery_NT.SelectedIndices)

        If ProjConfig.Gallery_reversed Then
            res = Help_Method.LstIndices_reverse(res, lstGallery_NT.Items.Count)

            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveBottom)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveBottom, path)

            sort = Help_Method.LstIndices_reverse(sort, lstGallery_NT.Items.Count)
        Else
            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveTop)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveTop, path)
        End If

        lstGallery_update(sort)

    End Sub

    ''' <summary>
    ''' Same scheme as the top button: on a reversed list, up on screen is MoveDown in ProjConfig.
    ''' </summary>
    Private Sub cmbGalUp_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGalUp_NT.Click
        Dim path As String
        Dim res As ArrayList
        Dim sort As ArrayList

        path = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder

        res = Help_Method.LstSelectedIndices2AL(lstGallery_NT.SelectedIndices)

        If ProjConfig.Gallery_reversed Then
            res = Help_Method.LstIndices_reverse(res, lstGallery_NT.Items.Count)

            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveDown)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveDown, path)
            sort = Help_Method.LstIndices_reverse(sort, lstGallery_NT.Items.Count)
        Else
            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveUp)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveUp, path)
        End If

        lstGallery_update(sort)

    End Sub

    ''' <summary>
    ''' Same scheme: on a reversed list, down on screen is MoveUp in ProjConfig, and the folders
    ''' follow the same direction.
    ''' </summary>
    Private Sub cmbGaldown_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGaldown_NT.Click
        Dim path As String
        Dim res As ArrayList
        Dim sort As ArrayList

        path = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder

        res = Help_Method.LstSelectedIndices2AL(lstGallery_NT.SelectedIndices)

        If ProjConfig.Gallery_reversed Then
            res = Help_Method.LstIndices_reverse(res, lstGallery_NT.Items.Count)

            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveUp)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveUp, path)

            sort = Help_Method.LstIndices_reverse(sort, lstGallery_NT.Items.Count)
        Else
            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveDown)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveDown, path)
        End If

        lstGallery_update(sort)

    End Sub

    ''' <summary>
    ''' Same scheme: on a reversed list, bottom on screen is MoveTop in ProjConfig.
    ''' </summary>
    Private Sub cmbGalBut_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGalBut_NT.Click
        Dim path As String
        Dim res As ArrayList
        Dim sort As ArrayList

        path = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder

        res = Help_Method.LstSelectedIndices2AL(lstGallery_NT.SelectedIndices)

        If ProjConfig.Gallery_reversed Then
            res = Help_Method.LstIndices_reverse(res, lstGallery_NT.Items.Count)

            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveTop)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveTop, path)

            sort = Help_Method.LstIndices_reverse(sort, lstGallery_NT.Items.Count)
        Else
            sort = ProjConfig.MoveGallery(res, clsConfig.Direction.MoveBottom)
            MoveGalFolder(ProjConfig.Gallerys.Count, res, Direction.MoveBottom, path)
        End If

        lstGallery_update(sort)

    End Sub

#End Region


#Region "Files"

#Region "Ordererchanged"
    Private Sub lsvfiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvfiles.SelectedIndexChanged

        webbtxtpreview.DocumentText = String.Empty
        'Delete Thumb
        PicBoxThumb.Image = Nothing

        Dim indx As Integer
        indx = lstGallery_NT.SelectedIndex
        ' The gallery index is converted so that indx + 1 names the folder: ProjConfig index 0 is
        ' read from gallery_1.
        If ProjConfig.Gallery_reversed Then indx = Help_Method.LstIndex_reverse(indx, lstGallery_NT.Items.Count)

        ' Text preview, thumbnail and the description and rotate buttons need exactly one selected
        ' file; with none or several, the buttons are disabled and the views stay cleared.
        If lsvfiles.SelectedIndices.Count = 1 Then
            webbtxtpreview.DocumentText = ToHtml(ProjConfig.GetPictext(lsvfiles.SelectedItems(0).Text).ToString)

            'Load thumbnail
            cmbFileDesc.Enabled = True
            cmbRotleft.Enabled = True
            cmbRotright.Enabled = True    'Clickable

            Dim filename, filepath As String
            filename = lsvfiles.SelectedItems(0).Text
            filepath = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder & "\gallery_" & CStr(indx + 1) & "\" & filename
            PicBoxThumb.Image = GetThumbnail(filepath)
        Else
            cmbFileDesc.Enabled = False
            cmbRotleft.Enabled = False
            cmbRotright.Enabled = False     'not clickable
        End If
    End Sub
#End Region


#End Region

#End Region

End Class
