' Keeps the main window in step with the selected project. It fills the project list, the settings
' controls and the file list from ProjConfig and Usersettings. Save_Project writes the
' configuration, copies the chosen design and helper files into the project folders, and then
' regenerates the HTML pages. ShowBrowser always saves before it opens the result. Gallery paths
' are built from Usersettings.Projectrootpath, SelProjekt and GallFolder, and gallery folders are
' numbered from one. SetDefault_from_scratch creates a new project's folders and first gallery,
' while small helpers handle thumbnails, duplicate names and description HTML.
Imports System.IO

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds lsvfiles for the gallery selected in lstGallery_NT, with one row per stored file
    ''' name. Each row shows the size in KB and the dimension string from MadeThumbnail_getSize, or
    ''' "N/A" when the file is not on disk.
    ''' </summary>
    Private Sub lsvfiles_update_help()
        'Dabei unterschieden zwischen Galerie reversed ja/nein
        Dim index As Integer = lstGallery_NT.SelectedIndex
        ' When galleries are displayed reversed, the list position is mapped back to the stored
        ' order through Help_Method.LstIndex_reverse before ProjConfig.Gallerys is read.
        If ProjConfig.Gallery_reversed Then index = Help_Method.LstIndex_reverse(index, lstGallery_NT.Items.Count)
        Dim imagelst As ArrayList
        ' If the index does not resolve to a gallery list, for example SelectedIndex -1 with
        ' nothing selected, the list view is only cleared and the method returns.
        Try
            imagelst = CType(ProjConfig.Gallerys(index), ArrayList)
        Catch ex As Exception
            lsvfiles.Items.Clear()
            Exit Sub
        End Try
        Dim starttime As DateTime
        Cursor = Cursors.WaitCursor
        ' The bar's maximum equals the number of files, so each loop pass advances it by exactly
        ' one.
        frmProgressBar.Pgb.Minimum = 0
        frmProgressBar.Pgb.Maximum = imagelst.Count
        frmProgressBar.Pgb.Value = 0
        Dim ShowProgressbar As Boolean = False
        Dim file_pfad As String
        Dim f As IO.FileInfo
        lsvfiles.Items.Clear()
        ' Repainting is suspended while rows are added, and EndUpdate after the loop resumes it.
        lsvfiles.BeginUpdate()
        For Each elem As String In imagelst
            Dim Item As ListViewItem
            With frmProgressBar.Pgb
                .Value = .Value + 1
                Item = New ListViewItem(elem)
                lsvfiles.Items.Add(Item)
                ' Gallery folders are numbered from one, so stored index 0 reads from "gallery_1",
                ' the folder SetDefault_from_scratch creates.
                file_pfad = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder & "\gallery_" & CStr(index + 1) & "\" & elem
                If My.Computer.FileSystem.FileExists(file_pfad) Then
                    f = My.Computer.FileSystem.GetFileInfo(file_pfad)
                    ' The byte length is divided by 1024 and shown with one decimal, so a 153600
                    ' byte file shows "150.0 KB".
                    Item.SubItems.Add(Format(f.Length / 1024, "0.0") & " KB")
                    ' Only the dimension read is timed, because it is the step that can be slow.
                    starttime = Date.Now
                    Item.SubItems.Add(MadeThumbnail_getSize(file_pfad, False))
                    Dim myts As TimeSpan = Date.Now.Subtract(starttime)
                    ' The progress window appears only once a single dimension read took over 200
                    ' ms and there is more than one file. ShowProgressbar records this so the
                    ' window is closed only if it was shown.
                    If myts.TotalMilliseconds > 200 And Not ShowProgressbar And imagelst.Count > 1 Then
                        ShowProgressbar = True
                        frmProgressBar.Show()
                    End If
                Else
                    Item.SubItems.Add("N/A")
                End If

            End With
        Next
        lsvfiles.EndUpdate()
        Cursor = Cursors.Default
        If ShowProgressbar = True Then frmProgressBar.Close()
    End Sub

    ''' <summary>
    ''' Refills ts_cboproject_NT from Usersettings. With index 0 it selects the project remembered
    ''' in Usersettings; any other index is selected directly. When there are no projects the combo
    ''' stays empty.
    ''' </summary>
    Private Sub lstProject_update(Optional ByVal index As Integer = 0)
        ts_cboproject_NT.Items.Clear()

        ''Projekte in comboproject liste auflisten
        If Usersettings.GetProjectnames().Count > 0 Then
            ts_cboproject_NT.Items.AddRange(Usersettings.GetProjectnames().ToArray)
            If index = 0 Then
                ts_cboproject_NT.SelectedItem = Usersettings.Selected_Project("")
                ' If the remembered name is not in the list, the first entry is chosen instead. An
                ' error from that assignment is ignored.
                If IsNothing(ts_cboproject_NT.SelectedItem) Then
                    Try
                        ts_cboproject_NT.SelectedIndex = 0
                    Catch ex As Exception
                    End Try
                End If
            Else
                ts_cboproject_NT.SelectedIndex = index
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds to Designslist the base name of each file in DesignsPath whose second dot-separated
    ''' part is "swf" in any case, so "blue.SWF" adds "blue".
    ''' </summary>
    Private Sub Designsread(ByVal DesignsPath As String)
        Dim parts() As String
        For Each Datei As String In My.Computer.FileSystem.GetFiles(DesignsPath)
            parts = Split(My.Computer.FileSystem.GetName(Datei.ToString), ".")
            If LCase(parts(1)) = "swf" Then
                Designslist.Add(parts(0))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Copies the design and HTML settings of SrcProj to TargProj. Each value is read with an empty
    ''' value argument and then passed as the value for TargProj.
    ''' </summary>
    Private Sub CopyProjsettings(ByVal SrcProj As String, ByVal TargProj As String)
        With Usersettings
            .Designname(TargProj, .Designname(SrcProj, ""))
            .Gallery_Reverse(TargProj, .Gallery_Reverse(SrcProj, ""))
            .Pic_Reverse(TargProj, .Pic_Reverse(SrcProj, ""))
            .Html_create(TargProj, .Html_create(SrcProj, ""))
            .Html_Titel(TargProj, .Html_Titel(SrcProj, ""))
            .Html_Background_Color(TargProj, .Html_Background_Color(SrcProj, ""))
            .Html_Background_Textur(TargProj, .Html_Background_Textur(SrcProj, ""))
            .Html_Flashwidth(TargProj, .Html_Flashwidth(SrcProj, ""))
            .Html_Flashheight(TargProj, .Html_Flashheight(SrcProj, ""))
        End With
    End Sub

    ''' <summary>
    ''' Clears the gallery list, code box, both preview browsers, file list and thumbnail so nothing
    ''' from the previous project stays visible.
    ''' </summary>
    Private Sub EmptyMainform()
        lstGallery_NT.Items.Clear()
        txtgalcode_NT.Text = String.Empty
        webbGaldesc.DocumentText = String.Empty
        webbtxtpreview.DocumentText = String.Empty
        lsvfiles.Items.Clear()
        PicBoxThumb.Image = Nothing
    End Sub

    ''' <summary>
    ''' Creates a new project: it registers the name, adds it to the combo and creates the project
    ''' and gallery folders. It then makes the project current, sets up one language with its button
    ''' labels and one translated first gallery.
    ''' </summary>
    Private Sub SetDefault_from_scratch(ByVal Projektname As String)
        Dim gallname As String = Translation.GetTextbyText("gallery 1")
        Dim ProjPath As String = Usersettings.Projectrootpath("") & "\" & Projektname
        Dim GallPath As String = ProjPath & GallFolder

        Usersettings.AddProject(Projektname)
        ts_cboproject_NT.Items.Add(Projektname)

        Help_Method.Verz_da_erstelle(ProjPath, True, False)
        Help_Method.Verz_da_erstelle(GallPath, True, False)

        SelProjekt = Projektname

        ' The button language follows the program's interface language file; see
        ' Detect_Button_Lng.
        Dim lngtext As String = Detect_Button_Lng()
        ProjConfig.AddLanguage(lngtext, "")
        ProjConfig.LngTexte.Button_label = Usersettings.Buttonlabel(lngtext, Nothing)
        ProjConfig.AddGallery(gallname)
        ' Refreshes the gallery list with the new, single gallery at position 0.
        lstGallery_update(0)

        ' This is the folder lsvfiles_update_help reads for stored gallery index 0.
        Dim GallOrdner As String = ProjPath & GallFolder & "\gallery_1"
        Help_Method.Verz_da_erstelle(GallOrdner, True, False)
    End Sub

    ''' <summary>
    ''' Copies ProjConfig values and per-project Usersettings into the settings controls. Several
    ''' combos are set by index, so Fillform must already have added their items in the expected
    ''' order.
    ''' </summary>
    Private Sub Parameter2form()
        With ProjConfig
            cboload_NT.SelectedIndex = .Thumbload_effect
            ' Background is stored counting from one: 1 selects "centered", 2 "tiled" and 3
            ' "streched".
            cboalignment_NT.SelectedIndex = CInt(.Background) - 1

            ' Only the first family of a comma list is used, so "Verdana,Arial" selects "Verdana".
            ' A family the combo lacks is added first so that it can be selected.
            Dim ausdruck() As String = Split(.Fontface, ",")
            cbofontface_NT.SelectedItem = ausdruck(0)
            If IsNothing(cbofontface_NT.SelectedItem) Then
                cbofontface_NT.Items.Add(ausdruck(0))
                cbofontface_NT.SelectedItem = ausdruck(0)
            End If

            cbodefault_lang_NT.Items.Clear()
            cbodefault_lang_NT.Items.AddRange(ProjConfig.Languages.ToArray)
            ' With fewer than two languages there is nothing to choose, so the combo is disabled.
            If cbodefault_lang_NT.Items.Count < 2 Then
                cbodefault_lang_NT.Enabled = False
            Else
                cbodefault_lang_NT.Enabled = True
            End If
            ' A stored default language that is empty or not a number falls back to index 0, and
            ' "0" is written back to Usersettings.
            Try
                cbodefault_lang_NT.SelectedIndex = Integer.Parse(Usersettings.Default_Lang(SelProjekt, ""))
            Catch ex As Exception
                cbodefault_lang_NT.SelectedIndex = 0
                Usersettings.Default_Lang(SelProjekt, "0")
            End Try

            txtTsize_NT.Text = .Thumbsize.ToString
            txttumbinL_NT.Text = .Thumbin1line.ToString
            txtfontsize_NT.Text = .Fontsize.ToString
            txtmenu1_rawcount_NT.Text = .Menu1_rawcount.ToString
            txtmenu2_rawcount_NT.Text = .Menu2_rawcount.ToString
            txtDescription_h_NT.Text = .Description_h.ToString
            txtDescription_w_NT.Text = .Description_w.ToString
            txtslidetime_NT.Text = .Slidetime.ToString
            ' "no" is the stored marker for no sound file, and it is shown as an empty box; the
            ' background image uses the same marker.
            If .Sound = "no" Then
                txtsound_NT.Text = String.Empty
            Else
                txtsound_NT.Text = .Sound
            End If
            If .Backgroundimage = "no" Then
                txtBackgroundimage_NT.Text = String.Empty
            Else
                txtBackgroundimage_NT.Text = .Backgroundimage
            End If

            ' Stored colours are hex strings such as "0x000000", turned into button back colours
            ' by HexToSysColor.
            cmbButtColor.BackColor = HexToSysColor(.Buttoncolor)
            cmbB_m_color.BackColor = HexToSysColor(.B_m_color)
            cmbFontColor.BackColor = HexToSysColor(.Fontcolor)
            ' For a black font colour the button text is set to beige so its caption stays visible
            ' on the black face.
            If .Fontcolor = "0x000000" Then cmbFontColor.ForeColor = Color.Beige
            cmbFontbackcolor.BackColor = HexToSysColor(.Fontbackcolor)
            cmbBackgroundcolor.BackColor = HexToSysColor(.Backgroundcolor)

            txtTextwindow_H_NT.Text = .Textwindow_h.ToString
            txtTextwindow_W_NT.Text = .Textwindow_w.ToString

            If .Hideborder Then
                chkhideborder.Checked = True
            Else
                chkhideborder.Checked = False
            End If

            If .Favorits Then
                chkfavorits.Checked = True
            Else
                chkfavorits.Checked = False
            End If

            If .Overview Then
                chkoverview.Checked = True
            Else
                chkoverview.Checked = False
            End If

            If .Videoprev Then
                chkvideoprev.Checked = True
            Else
                chkvideoprev.Checked = False
            End If

            If .Nextbutton Then
                chknextbutton.Checked = True
            Else
                chknextbutton.Checked = False
            End If

            If .Scrollbutton Then
                chkscrollbutton.Checked = True
            Else
                chkscrollbutton.Checked = False
            End If

            If .Search Then
                chksearch.Checked = True
            Else
                chksearch.Checked = False
            End If
            If .Picturedownload Then
                chkpicturedownload.Checked = True
            Else
                chkpicturedownload.Checked = False
            End If

            ' Pic_Reverse and Html_create are stored as text and parsed with Boolean.Parse, so
            ' they must hold "True" or "False".
            Dim reverse As Boolean = Boolean.Parse(Usersettings.Pic_Reverse(SelProjekt, ""))
            If reverse Then
                optpicreverse_True.Checked = True
            Else
                optpicreverse_False.Checked = True
            End If

            If .Gallery_reversed Then
                optgalleryreverse_True.Checked = True
            Else
                optgalleryreverse_False.Checked = True
            End If

        End With

        Dim bool_html_create As Boolean = Boolean.Parse(Usersettings.Html_create(SelProjekt, ""))

        If bool_html_create Then
            optcreateSP_True.Checked = True
        Else
            optcreateSP_False.Checked = True
        End If
        'fulls flash size
        ' The boxes show a fixed size, filled before the option stores them; a full size ("100%") leaves them empty.
        If InStr(Usersettings.Html_Flashwidth(SelProjekt, ""), "%") > 0 Or InStr(Usersettings.Html_Flashheight(SelProjekt, ""), "%") > 0 Then
            txtgallerywidth_NT.Text = String.Empty : txtgalleryhight_NT.Text = String.Empty
            optfullsize.Checked = True
        Else
            txtgallerywidth_NT.Text = Usersettings.Html_Flashwidth(SelProjekt, "")
            txtgalleryhight_NT.Text = Usersettings.Html_Flashheight(SelProjekt, "")
            optfixtsize.Checked = True
        End If

        txttitleofhomepage_NT.Text = Usersettings.Html_Titel(SelProjekt, "")
        cmbhtmlbackcol.BackColor = HexToSysColor_html(Usersettings.Html_Background_Color(SelProjekt, ""))

        ' Maps the stored alignment to the combo order Fillform uses, indexes 0 to 2. Any other
        ' value leaves the previous selection in place.
        Select Case Usersettings.Html_Flash_Alignment(SelProjekt, clsUserSettings.FlAlignment.GetAlignment)
            Case clsUserSettings.FlAlignment.Centered
                cboflashalignment_NT.SelectedIndex = 0
            Case clsUserSettings.FlAlignment.TopCenter
                cboflashalignment_NT.SelectedIndex = 1
            Case clsUserSettings.FlAlignment.None
                cboflashalignment_NT.SelectedIndex = 2
        End Select


        Dim intCounter As Integer
        ' All file name checks are cleared first, so only the names stored for this project end up
        ' checked.
        For intCounter = 0 To chklsthtmlfilename.Items.Count - 1
            chklsthtmlfilename.SetItemChecked(intCounter, False)
        Next
        Dim filenamearray As ArrayList

        filenamearray = Usersettings.Html_Filenames(SelProjekt, Nothing)

        ' An empty first entry means no names were configured. The defaults "index.htm" and
        ' "index.html" are then stored and used.
        If filenamearray(0).ToString = "" Then
            filenamearray(0) = "index.htm"
            filenamearray.Add("index.html")
            Usersettings.Html_Filenames(SelProjekt, filenamearray)
        End If

        For intCounter = 0 To filenamearray.Count - 1
            ' Each stored name is checked at the position where it appears in chklsthtmlfilename.
            chklsthtmlfilename.SetItemChecked(chklsthtmlfilename.Items.IndexOf(filenamearray(intCounter)), True)
        Next

        lstconnection_update(Usersettings.Selected_FTP(SelProjekt, ""))
    End Sub

    ''' <summary>
    ''' Adds the list view columns and the fixed combo items once. Parameter2form selects several of
    ''' these combos by index, so this item order must stay in step with it.
    ''' </summary>
    Private Sub Fillform()
        'lsvfiles columns
        lsvfiles.Columns.Add(Translation.GetTextbyText("filename"), 115, HorizontalAlignment.Left)
        lsvfiles.Columns.Add(Translation.GetTextbyText("filesize"), 90, HorizontalAlignment.Right)
        lsvfiles.Columns.Add(Translation.GetTextbyText("dimension"), 90, HorizontalAlignment.Right)

        'thumb load combobox
        cboload_NT.Items.Add(Translation.GetTextbyText("no effect"))
        cboload_NT.Items.Add(Translation.GetTextbyText("effect 1"))
        cboload_NT.Items.Add(Translation.GetTextbyText("effect 2"))
        cboload_NT.Items.Add(Translation.GetTextbyText("effect 3"))

        'background combobox
        cboalignment_NT.Items.Add(Translation.GetTextbyText("centered"))
        cboalignment_NT.Items.Add(Translation.GetTextbyText("tiled"))
        cboalignment_NT.Items.Add(Translation.GetTextbyText("streched"))

        'fontface combobox
        cbofontface_NT.Items.Add("Arial")
        cbofontface_NT.Items.Add("Times New Roman")
        cbofontface_NT.Items.Add("Verdana")
        cbofontface_NT.Items.Add("Georgia")

        'flash alignment on homepage combobox
        cboflashalignment_NT.Items.Add(Translation.GetTextbyText("centered"))
        cboflashalignment_NT.Items.Add(Translation.GetTextbyText("top, center"))
        cboflashalignment_NT.Items.Add(Translation.GetTextbyText("top, left"))

    End Sub

    ''' <summary>
    ''' Saves the open project in a fixed order: button labels into ProjConfig, the configuration
    ''' file, the design file, cleanup, helper files and finally the HTML pages.
    ''' </summary>
    Public Sub Save_Project()
        Dim i As Integer

        TabControl.Focus()

        Dim Labels As ArrayList
        Dim i2 As Integer = 0
        ' Each language's button labels are copied in by temporarily switching
        ' ProjConfig.LngIndex, then the original index is restored. A language whose first stored
        ' label is empty keeps the labels ProjConfig already has.
        Dim CurLngIndex As Integer = ProjConfig.LngIndex
        For Each elem As String In ProjConfig.Languages
            ProjConfig.LngIndex = i2

            Labels = Usersettings.Buttonlabel(elem, Nothing)
            If Labels(0).ToString <> String.Empty Then
                ProjConfig.LngTexte.Button_label = Labels
            End If

            i2 += 1
        Next
        ProjConfig.LngIndex = CurLngIndex


        Try
            ' The configuration is written with the gallery code from GetlicenseKey. If writing
            ' fails, an error is shown and none of the later steps run.
            ProjConfig.WriteConfig(GetlicenseKey())
        Catch
            MessageBox.Show(Translation.GetTextbyID("0003", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim targetFileName, SourceFileName As String
        ' With no design selected the method returns here, which also skips cleanup, helper file
        ' copying and HTML creation.
        If cboDesign_NT.SelectedIndex = -1 Then
            Exit Sub
        Else
            'wenn in dim swf datei einkopieren
            Usersettings.Designname(SelProjekt, cboDesign_NT.SelectedItem.ToString)

            ' Die gewünschte Datei (Quelle) und die auszugebende Datei(Ziel) definieren :
            Dim ProjektSWFName As String = "gallerymanager.swf"

            ' Every design is copied under the fixed name gallerymanager.swf, overwriting the
            ' previous one. A failed copy is reported.
            Dim Targetpath As String = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder & "\" & ProjektSWFName
            ' The source is "<design name>.swf" in the program's Designs folder, where Designsread
            ' found the names.
            SourceFileName = MyAppPath & "\Designs\" & cboDesign_NT.SelectedItem.ToString & ".swf"
            ' Datei kopieren, wird überschrieben, wenn Ziel bereits vorhanden:
            Try
                My.Computer.FileSystem.CopyFile(SourceFileName, Targetpath, True)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0008", ProjektSWFName), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        'delete old garbage from gallery dir
        DelGarbage()

        'delete old style gallery code files
        Del_old_files()

        'copy coded.class files into shared folder
        SourceFileName = MyAppPath & "\misc\" & CodedDatei
        targetFileName = Usersettings.Projectrootpath("") & "\" & SelProjekt & "\" & SharedFolder & "\" & CodedDatei
        Try
            ' The shared helper file is overwritten on every save, and a failed copy is ignored
            ' without a message.
            My.Computer.FileSystem.CopyFile(SourceFileName, targetFileName, True)
        Catch ex As Exception
        End Try

        Dim src_path As String
        Dim act_proj_dir As String
        Dim Proj_file_name As String

        src_path = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder
        ' The video helper files are only needed, and only copied, when a .flv exists anywhere
        ' under the gallery folder, subfolders included.
        Dim files() As String = Directory.GetFiles(src_path, "*.flv", SearchOption.AllDirectories)
        If files.Length > 0 Then
            ' Wenn PicFLV noch nicht vorhanden in library einkopieren
            Copy_flv_files()
        End If
        act_proj_dir = Usersettings.Projectrootpath("") & "\" & SelProjekt
        ' When HTML creation is on, every file name listed in chklsthtmlfilename, checked or not,
        ' is deleted from the project folder before Create_Html writes the pages. Delete errors
        ' are ignored.
        If Boolean.Parse(Usersettings.Html_create(SelProjekt, "")) Then
            For i = 0 To chklsthtmlfilename.Items.Count - 1
                Proj_file_name = act_proj_dir & "\" & chklsthtmlfilename.Items(i).ToString
                If File.Exists(Proj_file_name) Then
                    Try
                        My.Computer.FileSystem.DeleteFile(Proj_file_name)
                    Catch ex As Exception

                    End Try

                End If

            Next
        End If

        If Boolean.Parse(Usersettings.Html_create(SelProjekt, "")) Then
            Create_Html(act_proj_dir)
        End If
    End Sub

    ''' <summary>
    ''' Saves the project, then opens its start page. That page is the first stored HTML file name
    ''' when HTML creation is on, otherwise a preview.html built by Create_index_html.
    ''' </summary>
    Private Sub ShowBrowser(Optional ByVal Programm As String = "")
        Save_Project()

        Dim filenames As New ArrayList
        Dim filename As String
        If Boolean.Parse(Usersettings.Html_create(SelProjekt, "")) Then
            filenames = Usersettings.Html_Filenames(SelProjekt, Nothing)
            filename = Usersettings.Projectrootpath("") & "\" & SelProjekt & "\" & filenames(0).ToString
        Else
            filename = Usersettings.Projectrootpath("") & "\" & SelProjekt & "\preview.html"
            Create_index_html(filename)
        End If

        Dim browserstring() As String, pfad As String = String.Empty
        ' Programm names a browser entry, and "PRIMARY" means the preview browser chosen in the
        ' settings. GetBrowser entries have the form "name|path", and the path of the first
        ' matching name is used.
        If Programm <> String.Empty Then
            If Programm = "PRIMARY" Then
                Programm = Usersettings.PreviewBrowser("")
            End If
            filenames = Usersettings.GetBrowser()
            For Each item As String In filenames
                browserstring = item.Split("|"c)
                If browserstring(0) = Programm Then
                    pfad = browserstring(1)
                    Exit For
                End If
            Next
        End If

        ' When no entry matched or its path does not exist, the page is opened with the system's
        ' default handler; a failure there shows a warning.
        If Not System.IO.File.Exists(pfad) Then pfad = String.Empty
        filename = SystemPath(filename)

        If pfad = String.Empty Then
            Try
                Process.Start(filename)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0011", filename), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

        Else
            ' The file name is wrapped in quotes so a path containing spaces reaches the browser
            ' as a single argument.
            filename = """" & filename & """"
            Process.Start(pfad, filename)
        End If
    End Sub

    ''' <summary>
    ''' Shows a preview of the selected design: "&lt;design&gt;.jpg" from the Designs folder, or the
    ''' keinbild resource if that file is missing. The image is scaled by Thumbnail_Proportional to
    ''' height 203, then the source bitmap is disposed.
    ''' </summary>
    Private Sub Designvorschau()
        ' Designvorschau
        Dim pfad As String = MyAppPath & "\Designs\" & cboDesign_NT.SelectedItem.ToString & ".jpg"
        If My.Computer.FileSystem.FileExists(pfad) Then
            Dim myoriginal As New Bitmap(SystemPath(pfad))
            PicBoxDesign.Image = Thumbnail_Proportional(myoriginal, 0, 203)
            myoriginal.Dispose()
        Else
            Dim myoriginal As New Bitmap(My.Resources.keinbild)
            PicBoxDesign.Image = Thumbnail_Proportional(myoriginal, 0, 203)
            myoriginal.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Copies PicFLV, nullv.flv and videocontrol.swf from the program's misc folder into the
    ''' project. Each file is copied only when it is not already there, so existing copies are never
    ''' overwritten, and each failed copy shows its own error.
    ''' </summary>
    Private Sub Copy_flv_files()
        '<MX>
        Dim ins_image, out_image As String
        Dim ProjGallPath As String = Usersettings.Projectrootpath("") & "\" & SelProjekt & SharedFolder
        Dim programpath As String = My.Application.Info.DirectoryPath & "\misc"
        ins_image = programpath & "\" & PicFLV
        out_image = ProjGallPath & "\" & PicFLV
        If Not File.Exists(out_image) Then
            Try
                My.Computer.FileSystem.CopyFile(ins_image, out_image, False)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0008", ins_image), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ins_image = programpath & "\nullv.flv"
        out_image = ProjGallPath & "\nullv.flv"
        If Not File.Exists(out_image) Then
            Try
                My.Computer.FileSystem.CopyFile(ins_image, out_image, False)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0008", ins_image), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ins_image = programpath & "\videocontrol.swf"
        out_image = ProjGallPath & "\videocontrol.swf"
        If Not File.Exists(out_image) Then
            Try
                My.Computer.FileSystem.CopyFile(ins_image, out_image, False)
            Catch ex As Exception
                MessageBox.Show(Translation.GetTextbyID("0008", ins_image), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        '</MX>
    End Sub

    ''' <summary>
    ''' Stores a thumbnail scaled to height 150 in ThumbList under the file name, along with the
    ''' size text. An existing entry is kept unless Replace is True, in which case it is removed and
    ''' added again.
    ''' </summary>
    Private Sub Add2ImgLstThumbs(ByVal Picture As Bitmap, ByVal Filename As String, ByVal Size As String, Optional ByVal Replace As Boolean = False)
        If ThumbList.ContainsKey(Filename) Then
            If Not Replace Then Exit Sub
            If Replace Then ThumbList.RemoveByKey(Filename)
        End If
        ThumbList.Add(Filename, pictureedit.Thumbnail_Proportional(Picture, 0, 150), Size)
    End Sub

    ''' <summary>
    ''' Returns a name not in MyArray, recursing until one is free. "photo.jpg" becomes
    ''' "photo(1).jpg", and if that is also taken, the digit before ")" is raised, giving
    ''' "photo(2).jpg". Base names under three characters, such as "ab.jpg", get "(1)" appended.
    ''' </summary>
    Private Function Picdoppel(ByVal Bildname As String, ByVal MyArray As ArrayList) As String
        Dim i As Integer, imagename As String
        Dim bool As Boolean = False
        If Not MyArray.Contains(Bildname) Then
            Return Bildname
        Else
            imagename = Path.GetFileNameWithoutExtension(Bildname)
            If imagename.Length < 3 Then
                Bildname = imagename & "(1)" & Path.GetExtension(Bildname)
            ElseIf imagename.EndsWith(")") And IsNumeric(imagename.Substring(imagename.Length - 2, 1)) Then
                i = Integer.Parse(imagename.Substring(imagename.Length - 2, 1)) + 1
                imagename = imagename.Substring(0, imagename.Length - 2) & i.ToString & ")"
                Bildname = imagename & Path.GetExtension(Bildname)
            Else
                Bildname = imagename & "(1)" & Path.GetExtension(Bildname)
            End If
            Return Picdoppel(Bildname, MyArray)
        End If
    End Function

    ''' <summary>
    ''' Wraps stored description text in a small HTML page for the preview browser controls, where
    ''' "no" means no text. Image sources are prefixed with the project root and project folder so
    ''' relative pictures load, and [LINK] becomes a bold translated label.
    ''' </summary>
    Private Function ToHtml(ByVal Text As String) As String
        If Text = "no" Then
            Return String.Empty
        Else
            Text = Replace(Text, "<img src=""", "<img src=""" & Usersettings.Projectrootpath("") & "/" & SelProjekt & "/")
            Text = Replace(Text, "[LINK]", "<b>" & Translation.GetTextbyText("directlink") & ":</b><br>")
            Return "<html><body><font size='-2' face='VERDANA,ARIAL,HELVETICA'>" & Text & "</font></body></html>"
        End If
    End Function

    ''' <summary>
    ''' Passes the last entry of the first gallery's list to Register.getGallerycode. With no
    ''' galleries or any failure the result is an empty string, and WriteConfig receives that.
    ''' </summary>
    Private Function GetlicenseKey() As String
        Dim gallarray As ArrayList
        Dim myString As String = String.Empty
        Dim gallcode As String
        If ProjConfig.Gallerys.Count = 0 Then Return String.Empty

        Try
            gallarray = CType(ProjConfig.Gallerys.Item(0), ArrayList)
            gallcode = gallarray(gallarray.Count - 1).ToString
            myString = Register.getGallerycode(gallcode)
        Catch ex As Exception
            myString = String.Empty
        End Try
        Return myString
    End Function

    ''' <summary>
    ''' Picks the button label language from the three characters after the first four of the
    ''' interface language file name. "DEU" selects the first entry of Usersettings.GetLanguages,
    ''' and any other value, "ENG" included, selects the second.
    ''' </summary>
    Private Function Detect_Button_Lng() As String
        Dim inilang As String = Usersettings.LanguageFileName("").Substring(4, 3)
        If inilang = "DEU" Then
            Return Usersettings.GetLanguages()(0).ToString
        ElseIf inilang = "ENG" Then
            Return Usersettings.GetLanguages()(1).ToString
        Else
            Return Usersettings.GetLanguages()(1).ToString
        End If
    End Function

End Class
