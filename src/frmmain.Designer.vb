Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeichernunterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjektToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NeuesProjektToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjektLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjektUnbenennenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjektKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjektImportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeicherortFürProjekteÄndernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NeueDesignsHinzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FragezeichenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OnlineHilfeFAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tabSettings = New System.Windows.Forms.TabPage
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Setting1 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lblB_m_color = New System.Windows.Forms.Label
        Me.cmbB_m_color = New System.Windows.Forms.Button
        Me.lblbuttoncolor = New System.Windows.Forms.Label
        Me.cmbButtColor = New System.Windows.Forms.Button
        Me.chkscrollbutton = New System.Windows.Forms.CheckBox
        Me.chknextbutton = New System.Windows.Forms.CheckBox
        Me.chkvideoprev = New System.Windows.Forms.CheckBox
        Me.chkoverview = New System.Windows.Forms.CheckBox
        Me.chkfavorits = New System.Windows.Forms.CheckBox
        Me.lbltumpinlDesc = New System.Windows.Forms.Label
        Me.chkhideborder = New System.Windows.Forms.CheckBox
        Me.gbthumbs = New System.Windows.Forms.GroupBox
        Me.cboload_NT = New System.Windows.Forms.ComboBox
        Me.lblladeeffekt = New System.Windows.Forms.Label
        Me.txttumbinL_NT = New System.Windows.Forms.TextBox
        Me.lblTumbinline = New System.Windows.Forms.Label
        Me.txtTsize_NT = New System.Windows.Forms.TextBox
        Me.lblsizetumb = New System.Windows.Forms.Label
        Me.lblSound = New System.Windows.Forms.Label
        Me.cmbsoundEndf = New System.Windows.Forms.Button
        Me.txtsound_NT = New System.Windows.Forms.TextBox
        Me.cmbsoundwaehlen = New System.Windows.Forms.Button
        Me.gbgallbg = New System.Windows.Forms.GroupBox
        Me.cboalignment_NT = New System.Windows.Forms.ComboBox
        Me.cmbBackgroundcolor = New System.Windows.Forms.Button
        Me.lblBackgroundimage = New System.Windows.Forms.Label
        Me.cmbBackgroundimageEntf = New System.Windows.Forms.Button
        Me.txtBackgroundimage_NT = New System.Windows.Forms.TextBox
        Me.lblalignment = New System.Windows.Forms.Label
        Me.cmbBackgroundimage = New System.Windows.Forms.Button
        Me.lblBackgroundcolor = New System.Windows.Forms.Label
        Me.Setting2 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cbodefault_lang_NT = New System.Windows.Forms.ComboBox
        Me.lbldefault_lang = New System.Windows.Forms.Label
        Me.lblslidetime_note = New System.Windows.Forms.Label
        Me.txtslidetime_NT = New System.Windows.Forms.TextBox
        Me.lblslidetime = New System.Windows.Forms.Label
        Me.chkpicturedownload = New System.Windows.Forms.CheckBox
        Me.lblgalleryreverse = New System.Windows.Forms.Label
        Me.lblpicreverse = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.optpicreverse_True = New System.Windows.Forms.RadioButton
        Me.optpicreverse_False = New System.Windows.Forms.RadioButton
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.optgalleryreverse_True = New System.Windows.Forms.RadioButton
        Me.optgalleryreverse_False = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtmenu2_rawcount_NT = New System.Windows.Forms.TextBox
        Me.lblmenu2_rawcount = New System.Windows.Forms.Label
        Me.txtmenu1_rawcount_NT = New System.Windows.Forms.TextBox
        Me.lblmenu1_rawcount = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtDescription_w_NT = New System.Windows.Forms.TextBox
        Me.lblDescription_w = New System.Windows.Forms.Label
        Me.txtDescription_h_NT = New System.Windows.Forms.TextBox
        Me.lblDescription_h = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtTextwindow_W_NT = New System.Windows.Forms.TextBox
        Me.lblTextwindow_W = New System.Windows.Forms.Label
        Me.txtTextwindow_H_NT = New System.Windows.Forms.TextBox
        Me.lblTextwindow_H = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblfontface = New System.Windows.Forms.Label
        Me.cbofontface_NT = New System.Windows.Forms.ComboBox
        Me.cmbFontbackcolor = New System.Windows.Forms.Button
        Me.lblfontbackcolor = New System.Windows.Forms.Label
        Me.cmbFontColor = New System.Windows.Forms.Button
        Me.txtfontsize_NT = New System.Windows.Forms.TextBox
        Me.lblfontcolor = New System.Windows.Forms.Label
        Me.lblfontsize = New System.Windows.Forms.Label
        Me.grbHompage = New System.Windows.Forms.GroupBox
        Me.cmbdirectlink = New System.Windows.Forms.Button
        Me.txtnewmenu_NT = New System.Windows.Forms.TextBox
        Me.cmbMenuBot_NT = New System.Windows.Forms.Button
        Me.cmbMenuDown_NT = New System.Windows.Forms.Button
        Me.cmbMenuUp_NT = New System.Windows.Forms.Button
        Me.cmbMenuTop_NT = New System.Windows.Forms.Button
        Me.cmbMenurename = New System.Windows.Forms.Button
        Me.lstHpmenu_NT = New System.Windows.Forms.ListBox
        Me.cmbMenunew = New System.Windows.Forms.Button
        Me.cmbMenudel = New System.Windows.Forms.Button
        Me.cmbMenudesc = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PicBoxDesign = New System.Windows.Forms.PictureBox
        Me.cboDesign_NT = New System.Windows.Forms.ComboBox
        Me.lblchoiceDesign = New System.Windows.Forms.Label
        Me.TabGallery = New System.Windows.Forms.TabPage
        Me.lblfiles = New System.Windows.Forms.GroupBox
        Me.grbrotate = New System.Windows.Forms.GroupBox
        Me.cmbRotright = New System.Windows.Forms.Button
        Me.cmbRotleft = New System.Windows.Forms.Button
        Me.grbresize = New System.Windows.Forms.GroupBox
        Me.chkQuality = New System.Windows.Forms.CheckBox
        Me.cmbresample = New System.Windows.Forms.Button
        Me.lblheight = New System.Windows.Forms.Label
        Me.txtheigh_NT = New System.Windows.Forms.TextBox
        Me.cmbFileBot_NT = New System.Windows.Forms.Button
        Me.cmbFileDesc = New System.Windows.Forms.Button
        Me.cmbFileDown_NT = New System.Windows.Forms.Button
        Me.lsvfiles = New System.Windows.Forms.ListView
        Me.cmbFileDel = New System.Windows.Forms.Button
        Me.cmbFileNew = New System.Windows.Forms.Button
        Me.webbtxtpreview = New System.Windows.Forms.WebBrowser
        Me.lblFileDesc = New System.Windows.Forms.Label
        Me.cmbFileUp_NT = New System.Windows.Forms.Button
        Me.cmbFileTop_NT = New System.Windows.Forms.Button
        Me.PicBoxThumb = New System.Windows.Forms.PictureBox
        Me.gbGalname = New System.Windows.Forms.GroupBox
        Me.cmbgaldirectlink = New System.Windows.Forms.Button
        Me.lblgalbeschr = New System.Windows.Forms.Label
        Me.webbGaldesc = New System.Windows.Forms.WebBrowser
        Me.lblGaleriecode = New System.Windows.Forms.Label
        Me.txtgalcode_NT = New System.Windows.Forms.TextBox
        Me.txtnewGal_NT = New System.Windows.Forms.TextBox
        Me.cmbGalTop_NT = New System.Windows.Forms.Button
        Me.cmbGalBut_NT = New System.Windows.Forms.Button
        Me.cmbGaldesc = New System.Windows.Forms.Button
        Me.lstGallery_NT = New System.Windows.Forms.ListBox
        Me.cmbGaldown_NT = New System.Windows.Forms.Button
        Me.cmbGalUp_NT = New System.Windows.Forms.Button
        Me.cmbGalrename = New System.Windows.Forms.Button
        Me.cmbGalnew = New System.Windows.Forms.Button
        Me.cmbGalDel = New System.Windows.Forms.Button
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.Tabhtml = New System.Windows.Forms.TabPage
        Me.grbindexpage = New System.Windows.Forms.GroupBox
        Me.panHtml = New System.Windows.Forms.Panel
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.panfixedsize = New System.Windows.Forms.Panel
        Me.lblgallerywidth = New System.Windows.Forms.Label
        Me.txtgallerywidth_NT = New System.Windows.Forms.TextBox
        Me.lblalignment2 = New System.Windows.Forms.Label
        Me.lblgalleryhight = New System.Windows.Forms.Label
        Me.txtgalleryhight_NT = New System.Windows.Forms.TextBox
        Me.cboflashalignment_NT = New System.Windows.Forms.ComboBox
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.optfixtsize = New System.Windows.Forms.RadioButton
        Me.optfullsize = New System.Windows.Forms.RadioButton
        Me.txttitleofhomepage_NT = New System.Windows.Forms.TextBox
        Me.lblBackgroundcolor2 = New System.Windows.Forms.Label
        Me.cmbhtmlbackcol = New System.Windows.Forms.Button
        Me.lbltitleofhomepage = New System.Windows.Forms.Label
        Me.lblhtmlfilename = New System.Windows.Forms.Label
        Me.chklsthtmlfilename = New System.Windows.Forms.CheckedListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblcreatestartpage = New System.Windows.Forms.Label
        Me.optcreateSP_True = New System.Windows.Forms.RadioButton
        Me.optcreateSP_False = New System.Windows.Forms.RadioButton
        Me.TabFTP = New System.Windows.Forms.TabPage
        Me.gbconnection = New System.Windows.Forms.GroupBox
        Me.cmbconnectionrename = New System.Windows.Forms.Button
        Me.txtconnection_NT = New System.Windows.Forms.TextBox
        Me.lstconnection_NT = New System.Windows.Forms.ListBox
        Me.cmbconnectiondelete = New System.Windows.Forms.Button
        Me.cmbconnetctionadd = New System.Windows.Forms.Button
        Me.lbltitel = New System.Windows.Forms.Label
        Me.gbserverdata = New System.Windows.Forms.GroupBox
        Me.txtPassword_NT = New System.Windows.Forms.TextBox
        Me.lblpassword = New System.Windows.Forms.Label
        Me.txtUsername_NT = New System.Windows.Forms.TextBox
        Me.lbltargetfolder = New System.Windows.Forms.Label
        Me.lblusername = New System.Windows.Forms.Label
        Me.txttargetfolder_NT = New System.Windows.Forms.TextBox
        Me.txtPort_NT = New System.Windows.Forms.TextBox
        Me.lblservername = New System.Windows.Forms.Label
        Me.lblport = New System.Windows.Forms.Label
        Me.txtServername_NT = New System.Windows.Forms.TextBox
        Me.lblprogress = New System.Windows.Forms.Label
        Me.cmbcancel = New System.Windows.Forms.Button
        Me.pbar_upload = New System.Windows.Forms.ProgressBar
        Me.txtstatus_NT = New System.Windows.Forms.TextBox
        Me.cmbuploadfiles = New System.Windows.Forms.Button
        Me.ts_ddbfile = New System.Windows.Forms.ToolStripDropDownButton
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tss1 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_ddbproject = New System.Windows.Forms.ToolStripDropDownButton
        Me.ts_cboproject_NT = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_addproject = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_removeproject = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_renameproject = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_copyproject = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_openprojectfolder = New System.Windows.Forms.ToolStripMenuItem
        Me.tss2 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_ddblang = New System.Windows.Forms.ToolStripDropDownButton
        Me.ts_AddLang = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_removeLang = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_renamelang = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_changeorderlang = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_createlang = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_cbolang_NT = New System.Windows.Forms.ToolStripComboBox
        Me.tss3 = New System.Windows.Forms.ToolStripSeparator
        Me.tssbpreview = New System.Windows.Forms.ToolStripSplitButton
        Me.tss4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsddbhelp_NT = New System.Windows.Forms.ToolStripDropDownButton
        Me.ts_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_checkVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_Info = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmain_NT = New System.Windows.Forms.ToolStrip
        Me.chksearch = New System.Windows.Forms.CheckBox
        Me.tabSettings.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Setting1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.gbthumbs.SuspendLayout()
        Me.gbgallbg.SuspendLayout()
        Me.Setting2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grbHompage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PicBoxDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGallery.SuspendLayout()
        Me.lblfiles.SuspendLayout()
        Me.grbrotate.SuspendLayout()
        Me.grbresize.SuspendLayout()
        CType(Me.PicBoxThumb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbGalname.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.Tabhtml.SuspendLayout()
        Me.grbindexpage.SuspendLayout()
        Me.panHtml.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.panfixedsize.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabFTP.SuspendLayout()
        Me.gbconnection.SuspendLayout()
        Me.gbserverdata.SuspendLayout()
        Me.tsmain_NT.SuspendLayout()
        Me.SuspendLayout()
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpeichernunterToolStripMenuItem, Me.toolStripSeparator1, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'SpeichernunterToolStripMenuItem
        '
        Me.SpeichernunterToolStripMenuItem.Name = "SpeichernunterToolStripMenuItem"
        Me.SpeichernunterToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SpeichernunterToolStripMenuItem.Text = "Config.txt Speichern &unter"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(210, 6)
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ProjektToolStripMenuItem
        '
        Me.ProjektToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuesProjektToolStripMenuItem, Me.ProjektLöschenToolStripMenuItem, Me.ProjektUnbenennenToolStripMenuItem, Me.ProjektKopierenToolStripMenuItem, Me.ProjektImportierenToolStripMenuItem})
        Me.ProjektToolStripMenuItem.Name = "ProjektToolStripMenuItem"
        Me.ProjektToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ProjektToolStripMenuItem.Text = "Projekt"
        '
        'NeuesProjektToolStripMenuItem
        '
        Me.NeuesProjektToolStripMenuItem.Name = "NeuesProjektToolStripMenuItem"
        Me.NeuesProjektToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.NeuesProjektToolStripMenuItem.Text = "Neues Projekt"
        '
        'ProjektLöschenToolStripMenuItem
        '
        Me.ProjektLöschenToolStripMenuItem.Name = "ProjektLöschenToolStripMenuItem"
        Me.ProjektLöschenToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ProjektLöschenToolStripMenuItem.Text = "Projekt löschen"
        '
        'ProjektUnbenennenToolStripMenuItem
        '
        Me.ProjektUnbenennenToolStripMenuItem.Name = "ProjektUnbenennenToolStripMenuItem"
        Me.ProjektUnbenennenToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ProjektUnbenennenToolStripMenuItem.Text = "Projekt unbenennen"
        '
        'ProjektKopierenToolStripMenuItem
        '
        Me.ProjektKopierenToolStripMenuItem.Name = "ProjektKopierenToolStripMenuItem"
        Me.ProjektKopierenToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ProjektKopierenToolStripMenuItem.Text = "Projekt kopieren"
        '
        'ProjektImportierenToolStripMenuItem
        '
        Me.ProjektImportierenToolStripMenuItem.Name = "ProjektImportierenToolStripMenuItem"
        Me.ProjektImportierenToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ProjektImportierenToolStripMenuItem.Text = "Projekt importieren"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpeicherortFürProjekteÄndernToolStripMenuItem, Me.NeueDesignsHinzufügenToolStripMenuItem})
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'SpeicherortFürProjekteÄndernToolStripMenuItem
        '
        Me.SpeicherortFürProjekteÄndernToolStripMenuItem.Name = "SpeicherortFürProjekteÄndernToolStripMenuItem"
        Me.SpeicherortFürProjekteÄndernToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SpeicherortFürProjekteÄndernToolStripMenuItem.Text = "Speicherort für Projekte ändern"
        '
        'NeueDesignsHinzufügenToolStripMenuItem
        '
        Me.NeueDesignsHinzufügenToolStripMenuItem.Name = "NeueDesignsHinzufügenToolStripMenuItem"
        Me.NeueDesignsHinzufügenToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.NeueDesignsHinzufügenToolStripMenuItem.Text = "Neue Designs hinzufügen"
        '
        'FragezeichenMenuItem
        '
        Me.FragezeichenMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHilfeFAQToolStripMenuItem, Me.LiToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.FragezeichenMenuItem.Name = "FragezeichenMenuItem"
        Me.FragezeichenMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.FragezeichenMenuItem.Text = "?"
        '
        'OnlineHilfeFAQToolStripMenuItem
        '
        Me.OnlineHilfeFAQToolStripMenuItem.Name = "OnlineHilfeFAQToolStripMenuItem"
        Me.OnlineHilfeFAQToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OnlineHilfeFAQToolStripMenuItem.Text = "Online Hilfe / FAQ"
        '
        'LiToolStripMenuItem
        '
        Me.LiToolStripMenuItem.Name = "LiToolStripMenuItem"
        Me.LiToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.LiToolStripMenuItem.Text = "Lizenzbestimmungen"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.TabControl1)
        Me.tabSettings.Controls.Add(Me.grbHompage)
        Me.tabSettings.Controls.Add(Me.GroupBox2)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSettings.Size = New System.Drawing.Size(814, 509)
        Me.tabSettings.TabIndex = 1
        Me.tabSettings.Text = "settings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Setting1)
        Me.TabControl1.Controls.Add(Me.Setting2)
        Me.TabControl1.Location = New System.Drawing.Point(304, 15)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(504, 488)
        Me.TabControl1.TabIndex = 64
        '
        'Setting1
        '
        Me.Setting1.Controls.Add(Me.chksearch)
        Me.Setting1.Controls.Add(Me.GroupBox8)
        Me.Setting1.Controls.Add(Me.chkscrollbutton)
        Me.Setting1.Controls.Add(Me.chknextbutton)
        Me.Setting1.Controls.Add(Me.chkvideoprev)
        Me.Setting1.Controls.Add(Me.chkoverview)
        Me.Setting1.Controls.Add(Me.chkfavorits)
        Me.Setting1.Controls.Add(Me.lbltumpinlDesc)
        Me.Setting1.Controls.Add(Me.chkhideborder)
        Me.Setting1.Controls.Add(Me.gbthumbs)
        Me.Setting1.Controls.Add(Me.lblSound)
        Me.Setting1.Controls.Add(Me.cmbsoundEndf)
        Me.Setting1.Controls.Add(Me.txtsound_NT)
        Me.Setting1.Controls.Add(Me.cmbsoundwaehlen)
        Me.Setting1.Controls.Add(Me.gbgallbg)
        Me.Setting1.Location = New System.Drawing.Point(4, 22)
        Me.Setting1.Name = "Setting1"
        Me.Setting1.Padding = New System.Windows.Forms.Padding(3)
        Me.Setting1.Size = New System.Drawing.Size(496, 462)
        Me.Setting1.TabIndex = 0
        Me.Setting1.Text = "general"
        Me.Setting1.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblB_m_color)
        Me.GroupBox8.Controls.Add(Me.cmbB_m_color)
        Me.GroupBox8.Controls.Add(Me.lblbuttoncolor)
        Me.GroupBox8.Controls.Add(Me.cmbButtColor)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 232)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(483, 50)
        Me.GroupBox8.TabIndex = 107
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "color_controls"
        '
        'lblB_m_color
        '
        Me.lblB_m_color.AutoSize = True
        Me.lblB_m_color.Location = New System.Drawing.Point(9, 23)
        Me.lblB_m_color.Name = "lblB_m_color"
        Me.lblB_m_color.Size = New System.Drawing.Size(80, 13)
        Me.lblB_m_color.TabIndex = 96
        Me.lblB_m_color.Text = "buttoncolor_std"
        '
        'cmbB_m_color
        '
        Me.cmbB_m_color.Location = New System.Drawing.Point(122, 19)
        Me.cmbB_m_color.Name = "cmbB_m_color"
        Me.cmbB_m_color.Size = New System.Drawing.Size(85, 20)
        Me.cmbB_m_color.TabIndex = 95
        Me.cmbB_m_color.Text = "choose"
        Me.cmbB_m_color.UseVisualStyleBackColor = True
        '
        'lblbuttoncolor
        '
        Me.lblbuttoncolor.AutoSize = True
        Me.lblbuttoncolor.Location = New System.Drawing.Point(266, 23)
        Me.lblbuttoncolor.Name = "lblbuttoncolor"
        Me.lblbuttoncolor.Size = New System.Drawing.Size(58, 13)
        Me.lblbuttoncolor.TabIndex = 94
        Me.lblbuttoncolor.Text = "highlighted"
        '
        'cmbButtColor
        '
        Me.cmbButtColor.Location = New System.Drawing.Point(378, 19)
        Me.cmbButtColor.Name = "cmbButtColor"
        Me.cmbButtColor.Size = New System.Drawing.Size(85, 20)
        Me.cmbButtColor.TabIndex = 90
        Me.cmbButtColor.Text = "choose"
        Me.cmbButtColor.UseVisualStyleBackColor = True
        '
        'chkscrollbutton
        '
        Me.chkscrollbutton.AutoSize = True
        Me.chkscrollbutton.Location = New System.Drawing.Point(255, 358)
        Me.chkscrollbutton.Name = "chkscrollbutton"
        Me.chkscrollbutton.Size = New System.Drawing.Size(80, 17)
        Me.chkscrollbutton.TabIndex = 106
        Me.chkscrollbutton.Text = "scrollbutton"
        Me.chkscrollbutton.UseVisualStyleBackColor = True
        '
        'chknextbutton
        '
        Me.chknextbutton.AutoSize = True
        Me.chknextbutton.Location = New System.Drawing.Point(255, 338)
        Me.chknextbutton.Name = "chknextbutton"
        Me.chknextbutton.Size = New System.Drawing.Size(76, 17)
        Me.chknextbutton.TabIndex = 105
        Me.chknextbutton.Text = "nextbutton"
        Me.chknextbutton.UseVisualStyleBackColor = True
        '
        'chkvideoprev
        '
        Me.chkvideoprev.AutoSize = True
        Me.chkvideoprev.Location = New System.Drawing.Point(20, 398)
        Me.chkvideoprev.Name = "chkvideoprev"
        Me.chkvideoprev.Size = New System.Drawing.Size(73, 17)
        Me.chkvideoprev.TabIndex = 104
        Me.chkvideoprev.Text = "videoprev"
        Me.chkvideoprev.UseVisualStyleBackColor = True
        '
        'chkoverview
        '
        Me.chkoverview.AutoSize = True
        Me.chkoverview.Location = New System.Drawing.Point(20, 378)
        Me.chkoverview.Name = "chkoverview"
        Me.chkoverview.Size = New System.Drawing.Size(69, 17)
        Me.chkoverview.TabIndex = 103
        Me.chkoverview.Text = "overview"
        Me.chkoverview.UseVisualStyleBackColor = True
        '
        'chkfavorits
        '
        Me.chkfavorits.AutoSize = True
        Me.chkfavorits.Location = New System.Drawing.Point(20, 358)
        Me.chkfavorits.Name = "chkfavorits"
        Me.chkfavorits.Size = New System.Drawing.Size(60, 17)
        Me.chkfavorits.TabIndex = 102
        Me.chkfavorits.Text = "favorits"
        Me.chkfavorits.UseVisualStyleBackColor = True
        '
        'lbltumpinlDesc
        '
        Me.lbltumpinlDesc.AutoSize = True
        Me.lbltumpinlDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltumpinlDesc.Location = New System.Drawing.Point(15, 440)
        Me.lbltumpinlDesc.Name = "lbltumpinlDesc"
        Me.lbltumpinlDesc.Size = New System.Drawing.Size(41, 13)
        Me.lbltumpinlDesc.TabIndex = 101
        Me.lbltumpinlDesc.Text = "(*) note"
        '
        'chkhideborder
        '
        Me.chkhideborder.AutoSize = True
        Me.chkhideborder.Location = New System.Drawing.Point(20, 338)
        Me.chkhideborder.Name = "chkhideborder"
        Me.chkhideborder.Size = New System.Drawing.Size(156, 17)
        Me.chkhideborder.TabIndex = 100
        Me.chkhideborder.Text = "show picture without border"
        Me.chkhideborder.UseVisualStyleBackColor = True
        '
        'gbthumbs
        '
        Me.gbthumbs.Controls.Add(Me.cboload_NT)
        Me.gbthumbs.Controls.Add(Me.lblladeeffekt)
        Me.gbthumbs.Controls.Add(Me.txttumbinL_NT)
        Me.gbthumbs.Controls.Add(Me.lblTumbinline)
        Me.gbthumbs.Controls.Add(Me.txtTsize_NT)
        Me.gbthumbs.Controls.Add(Me.lblsizetumb)
        Me.gbthumbs.Location = New System.Drawing.Point(6, 120)
        Me.gbthumbs.Name = "gbthumbs"
        Me.gbthumbs.Size = New System.Drawing.Size(484, 106)
        Me.gbthumbs.TabIndex = 99
        Me.gbthumbs.TabStop = False
        Me.gbthumbs.Text = "thumbs"
        '
        'cboload_NT
        '
        Me.cboload_NT.FormattingEnabled = True
        Me.cboload_NT.Location = New System.Drawing.Point(136, 75)
        Me.cboload_NT.Name = "cboload_NT"
        Me.cboload_NT.Size = New System.Drawing.Size(120, 21)
        Me.cboload_NT.TabIndex = 97
        '
        'lblladeeffekt
        '
        Me.lblladeeffekt.AutoSize = True
        Me.lblladeeffekt.Location = New System.Drawing.Point(9, 79)
        Me.lblladeeffekt.Name = "lblladeeffekt"
        Me.lblladeeffekt.Size = New System.Drawing.Size(54, 13)
        Me.lblladeeffekt.TabIndex = 91
        Me.lblladeeffekt.Text = "loadeffect"
        '
        'txttumbinL_NT
        '
        Me.txttumbinL_NT.Location = New System.Drawing.Point(136, 47)
        Me.txttumbinL_NT.Name = "txttumbinL_NT"
        Me.txttumbinL_NT.Size = New System.Drawing.Size(109, 20)
        Me.txttumbinL_NT.TabIndex = 96
        '
        'lblTumbinline
        '
        Me.lblTumbinline.AutoSize = True
        Me.lblTumbinline.Location = New System.Drawing.Point(9, 51)
        Me.lblTumbinline.Name = "lblTumbinline"
        Me.lblTumbinline.Size = New System.Drawing.Size(54, 13)
        Me.lblTumbinline.TabIndex = 92
        Me.lblTumbinline.Text = "tumbinline"
        '
        'txtTsize_NT
        '
        Me.txtTsize_NT.Location = New System.Drawing.Point(136, 19)
        Me.txtTsize_NT.Name = "txtTsize_NT"
        Me.txtTsize_NT.Size = New System.Drawing.Size(109, 20)
        Me.txtTsize_NT.TabIndex = 95
        '
        'lblsizetumb
        '
        Me.lblsizetumb.AutoSize = True
        Me.lblsizetumb.Location = New System.Drawing.Point(9, 23)
        Me.lblsizetumb.Name = "lblsizetumb"
        Me.lblsizetumb.Size = New System.Drawing.Size(48, 13)
        Me.lblsizetumb.TabIndex = 93
        Me.lblsizetumb.Text = "sizetumb"
        '
        'lblSound
        '
        Me.lblSound.AutoSize = True
        Me.lblSound.Location = New System.Drawing.Point(15, 299)
        Me.lblSound.Name = "lblSound"
        Me.lblSound.Size = New System.Drawing.Size(34, 13)
        Me.lblSound.TabIndex = 80
        Me.lblSound.Text = "music"
        '
        'cmbsoundEndf
        '
        Me.cmbsoundEndf.Location = New System.Drawing.Point(401, 295)
        Me.cmbsoundEndf.Name = "cmbsoundEndf"
        Me.cmbsoundEndf.Size = New System.Drawing.Size(80, 20)
        Me.cmbsoundEndf.TabIndex = 82
        Me.cmbsoundEndf.Text = "delete"
        Me.cmbsoundEndf.UseVisualStyleBackColor = True
        '
        'txtsound_NT
        '
        Me.txtsound_NT.BackColor = System.Drawing.SystemColors.Window
        Me.txtsound_NT.Location = New System.Drawing.Point(142, 295)
        Me.txtsound_NT.Name = "txtsound_NT"
        Me.txtsound_NT.ReadOnly = True
        Me.txtsound_NT.Size = New System.Drawing.Size(170, 20)
        Me.txtsound_NT.TabIndex = 79
        '
        'cmbsoundwaehlen
        '
        Me.cmbsoundwaehlen.Location = New System.Drawing.Point(317, 295)
        Me.cmbsoundwaehlen.Name = "cmbsoundwaehlen"
        Me.cmbsoundwaehlen.Size = New System.Drawing.Size(80, 20)
        Me.cmbsoundwaehlen.TabIndex = 81
        Me.cmbsoundwaehlen.Text = "browse"
        Me.cmbsoundwaehlen.UseVisualStyleBackColor = True
        '
        'gbgallbg
        '
        Me.gbgallbg.Controls.Add(Me.cboalignment_NT)
        Me.gbgallbg.Controls.Add(Me.cmbBackgroundcolor)
        Me.gbgallbg.Controls.Add(Me.lblBackgroundimage)
        Me.gbgallbg.Controls.Add(Me.cmbBackgroundimageEntf)
        Me.gbgallbg.Controls.Add(Me.txtBackgroundimage_NT)
        Me.gbgallbg.Controls.Add(Me.lblalignment)
        Me.gbgallbg.Controls.Add(Me.cmbBackgroundimage)
        Me.gbgallbg.Controls.Add(Me.lblBackgroundcolor)
        Me.gbgallbg.Location = New System.Drawing.Point(6, 8)
        Me.gbgallbg.Name = "gbgallbg"
        Me.gbgallbg.Size = New System.Drawing.Size(484, 106)
        Me.gbgallbg.TabIndex = 78
        Me.gbgallbg.TabStop = False
        Me.gbgallbg.Text = "gallery background"
        '
        'cboalignment_NT
        '
        Me.cboalignment_NT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboalignment_NT.FormattingEnabled = True
        Me.cboalignment_NT.Location = New System.Drawing.Point(136, 47)
        Me.cboalignment_NT.Name = "cboalignment_NT"
        Me.cboalignment_NT.Size = New System.Drawing.Size(120, 21)
        Me.cboalignment_NT.TabIndex = 46
        '
        'cmbBackgroundcolor
        '
        Me.cmbBackgroundcolor.Location = New System.Drawing.Point(136, 76)
        Me.cmbBackgroundcolor.Name = "cmbBackgroundcolor"
        Me.cmbBackgroundcolor.Size = New System.Drawing.Size(85, 20)
        Me.cmbBackgroundcolor.TabIndex = 50
        Me.cmbBackgroundcolor.Text = "choose"
        Me.cmbBackgroundcolor.UseVisualStyleBackColor = True
        '
        'lblBackgroundimage
        '
        Me.lblBackgroundimage.AutoSize = True
        Me.lblBackgroundimage.Location = New System.Drawing.Point(9, 23)
        Me.lblBackgroundimage.Name = "lblBackgroundimage"
        Me.lblBackgroundimage.Size = New System.Drawing.Size(92, 13)
        Me.lblBackgroundimage.TabIndex = 45
        Me.lblBackgroundimage.Text = "backgroundimage"
        '
        'cmbBackgroundimageEntf
        '
        Me.cmbBackgroundimageEntf.Location = New System.Drawing.Point(395, 19)
        Me.cmbBackgroundimageEntf.Name = "cmbBackgroundimageEntf"
        Me.cmbBackgroundimageEntf.Size = New System.Drawing.Size(80, 20)
        Me.cmbBackgroundimageEntf.TabIndex = 44
        Me.cmbBackgroundimageEntf.Text = "delete"
        Me.cmbBackgroundimageEntf.UseVisualStyleBackColor = True
        '
        'txtBackgroundimage_NT
        '
        Me.txtBackgroundimage_NT.BackColor = System.Drawing.SystemColors.Window
        Me.txtBackgroundimage_NT.Location = New System.Drawing.Point(136, 19)
        Me.txtBackgroundimage_NT.Name = "txtBackgroundimage_NT"
        Me.txtBackgroundimage_NT.ReadOnly = True
        Me.txtBackgroundimage_NT.Size = New System.Drawing.Size(170, 20)
        Me.txtBackgroundimage_NT.TabIndex = 3
        '
        'lblalignment
        '
        Me.lblalignment.AutoSize = True
        Me.lblalignment.Location = New System.Drawing.Point(9, 51)
        Me.lblalignment.Name = "lblalignment"
        Me.lblalignment.Size = New System.Drawing.Size(52, 13)
        Me.lblalignment.TabIndex = 47
        Me.lblalignment.Text = "alignment"
        '
        'cmbBackgroundimage
        '
        Me.cmbBackgroundimage.Location = New System.Drawing.Point(311, 19)
        Me.cmbBackgroundimage.Name = "cmbBackgroundimage"
        Me.cmbBackgroundimage.Size = New System.Drawing.Size(80, 20)
        Me.cmbBackgroundimage.TabIndex = 13
        Me.cmbBackgroundimage.Text = "browse"
        Me.cmbBackgroundimage.UseVisualStyleBackColor = True
        '
        'lblBackgroundcolor
        '
        Me.lblBackgroundcolor.AutoSize = True
        Me.lblBackgroundcolor.Location = New System.Drawing.Point(9, 80)
        Me.lblBackgroundcolor.Name = "lblBackgroundcolor"
        Me.lblBackgroundcolor.Size = New System.Drawing.Size(87, 13)
        Me.lblBackgroundcolor.TabIndex = 49
        Me.lblBackgroundcolor.Text = "backgroundcolor"
        '
        'Setting2
        '
        Me.Setting2.Controls.Add(Me.GroupBox6)
        Me.Setting2.Controls.Add(Me.GroupBox5)
        Me.Setting2.Controls.Add(Me.GroupBox4)
        Me.Setting2.Controls.Add(Me.GroupBox1)
        Me.Setting2.Controls.Add(Me.GroupBox3)
        Me.Setting2.Location = New System.Drawing.Point(4, 22)
        Me.Setting2.Name = "Setting2"
        Me.Setting2.Padding = New System.Windows.Forms.Padding(3)
        Me.Setting2.Size = New System.Drawing.Size(496, 462)
        Me.Setting2.TabIndex = 1
        Me.Setting2.Text = "extended"
        Me.Setting2.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbodefault_lang_NT)
        Me.GroupBox6.Controls.Add(Me.lbldefault_lang)
        Me.GroupBox6.Controls.Add(Me.lblslidetime_note)
        Me.GroupBox6.Controls.Add(Me.txtslidetime_NT)
        Me.GroupBox6.Controls.Add(Me.lblslidetime)
        Me.GroupBox6.Controls.Add(Me.chkpicturedownload)
        Me.GroupBox6.Controls.Add(Me.lblgalleryreverse)
        Me.GroupBox6.Controls.Add(Me.lblpicreverse)
        Me.GroupBox6.Controls.Add(Me.Panel5)
        Me.GroupBox6.Controls.Add(Me.Panel4)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 260)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(484, 196)
        Me.GroupBox6.TabIndex = 87
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "special"
        '
        'cbodefault_lang_NT
        '
        Me.cbodefault_lang_NT.FormattingEnabled = True
        Me.cbodefault_lang_NT.Location = New System.Drawing.Point(119, 130)
        Me.cbodefault_lang_NT.Name = "cbodefault_lang_NT"
        Me.cbodefault_lang_NT.Size = New System.Drawing.Size(121, 21)
        Me.cbodefault_lang_NT.TabIndex = 91
        '
        'lbldefault_lang
        '
        Me.lbldefault_lang.AutoSize = True
        Me.lbldefault_lang.Location = New System.Drawing.Point(9, 133)
        Me.lbldefault_lang.Name = "lbldefault_lang"
        Me.lbldefault_lang.Size = New System.Drawing.Size(89, 13)
        Me.lbldefault_lang.TabIndex = 90
        Me.lbldefault_lang.Text = "default_language"
        '
        'lblslidetime_note
        '
        Me.lblslidetime_note.AutoSize = True
        Me.lblslidetime_note.Location = New System.Drawing.Point(218, 26)
        Me.lblslidetime_note.Name = "lblslidetime_note"
        Me.lblslidetime_note.Size = New System.Drawing.Size(53, 13)
        Me.lblslidetime_note.TabIndex = 89
        Me.lblslidetime_note.Text = "1 - 9 Sec."
        '
        'txtslidetime_NT
        '
        Me.txtslidetime_NT.Location = New System.Drawing.Point(174, 22)
        Me.txtslidetime_NT.Name = "txtslidetime_NT"
        Me.txtslidetime_NT.Size = New System.Drawing.Size(30, 20)
        Me.txtslidetime_NT.TabIndex = 88
        '
        'lblslidetime
        '
        Me.lblslidetime.AutoSize = True
        Me.lblslidetime.Location = New System.Drawing.Point(9, 26)
        Me.lblslidetime.Name = "lblslidetime"
        Me.lblslidetime.Size = New System.Drawing.Size(47, 13)
        Me.lblslidetime.TabIndex = 87
        Me.lblslidetime.Text = "slidetime"
        '
        'chkpicturedownload
        '
        Me.chkpicturedownload.AutoSize = True
        Me.chkpicturedownload.Location = New System.Drawing.Point(12, 107)
        Me.chkpicturedownload.Name = "chkpicturedownload"
        Me.chkpicturedownload.Size = New System.Drawing.Size(104, 17)
        Me.chkpicturedownload.TabIndex = 86
        Me.chkpicturedownload.Text = "picturedownload"
        Me.chkpicturedownload.UseVisualStyleBackColor = True
        '
        'lblgalleryreverse
        '
        Me.lblgalleryreverse.AutoSize = True
        Me.lblgalleryreverse.Location = New System.Drawing.Point(9, 81)
        Me.lblgalleryreverse.Name = "lblgalleryreverse"
        Me.lblgalleryreverse.Size = New System.Drawing.Size(72, 13)
        Me.lblgalleryreverse.TabIndex = 0
        Me.lblgalleryreverse.Text = "galleryreverse"
        '
        'lblpicreverse
        '
        Me.lblpicreverse.AutoSize = True
        Me.lblpicreverse.Location = New System.Drawing.Point(9, 53)
        Me.lblpicreverse.Name = "lblpicreverse"
        Me.lblpicreverse.Size = New System.Drawing.Size(56, 13)
        Me.lblpicreverse.TabIndex = 0
        Me.lblpicreverse.Text = "picreverse"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.optpicreverse_True)
        Me.Panel5.Controls.Add(Me.optpicreverse_False)
        Me.Panel5.Location = New System.Drawing.Point(121, 46)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(165, 23)
        Me.Panel5.TabIndex = 85
        '
        'optpicreverse_True
        '
        Me.optpicreverse_True.AutoSize = True
        Me.optpicreverse_True.Location = New System.Drawing.Point(8, 5)
        Me.optpicreverse_True.Name = "optpicreverse_True"
        Me.optpicreverse_True.Size = New System.Drawing.Size(51, 17)
        Me.optpicreverse_True.TabIndex = 55
        Me.optpicreverse_True.Text = "begin"
        Me.optpicreverse_True.UseVisualStyleBackColor = True
        '
        'optpicreverse_False
        '
        Me.optpicreverse_False.AutoSize = True
        Me.optpicreverse_False.Location = New System.Drawing.Point(90, 3)
        Me.optpicreverse_False.Name = "optpicreverse_False"
        Me.optpicreverse_False.Size = New System.Drawing.Size(43, 17)
        Me.optpicreverse_False.TabIndex = 57
        Me.optpicreverse_False.Text = "end"
        Me.optpicreverse_False.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.optgalleryreverse_True)
        Me.Panel4.Controls.Add(Me.optgalleryreverse_False)
        Me.Panel4.Location = New System.Drawing.Point(121, 74)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(165, 23)
        Me.Panel4.TabIndex = 84
        '
        'optgalleryreverse_True
        '
        Me.optgalleryreverse_True.AutoSize = True
        Me.optgalleryreverse_True.Location = New System.Drawing.Point(8, 3)
        Me.optgalleryreverse_True.Name = "optgalleryreverse_True"
        Me.optgalleryreverse_True.Size = New System.Drawing.Size(51, 17)
        Me.optgalleryreverse_True.TabIndex = 55
        Me.optgalleryreverse_True.Text = "begin"
        Me.optgalleryreverse_True.UseVisualStyleBackColor = True
        '
        'optgalleryreverse_False
        '
        Me.optgalleryreverse_False.AutoSize = True
        Me.optgalleryreverse_False.Location = New System.Drawing.Point(90, 3)
        Me.optgalleryreverse_False.Name = "optgalleryreverse_False"
        Me.optgalleryreverse_False.Size = New System.Drawing.Size(43, 17)
        Me.optgalleryreverse_False.TabIndex = 57
        Me.optgalleryreverse_False.Text = "end"
        Me.optgalleryreverse_False.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtmenu2_rawcount_NT)
        Me.GroupBox5.Controls.Add(Me.lblmenu2_rawcount)
        Me.GroupBox5.Controls.Add(Me.txtmenu1_rawcount_NT)
        Me.GroupBox5.Controls.Add(Me.lblmenu1_rawcount)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 204)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(483, 50)
        Me.GroupBox5.TabIndex = 62
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "menu visible rows (without scrolling)"
        '
        'txtmenu2_rawcount_NT
        '
        Me.txtmenu2_rawcount_NT.Location = New System.Drawing.Point(386, 19)
        Me.txtmenu2_rawcount_NT.Name = "txtmenu2_rawcount_NT"
        Me.txtmenu2_rawcount_NT.Size = New System.Drawing.Size(85, 20)
        Me.txtmenu2_rawcount_NT.TabIndex = 1
        '
        'lblmenu2_rawcount
        '
        Me.lblmenu2_rawcount.AutoSize = True
        Me.lblmenu2_rawcount.Location = New System.Drawing.Point(255, 23)
        Me.lblmenu2_rawcount.Name = "lblmenu2_rawcount"
        Me.lblmenu2_rawcount.Size = New System.Drawing.Size(50, 13)
        Me.lblmenu2_rawcount.TabIndex = 0
        Me.lblmenu2_rawcount.Text = "textmenu"
        '
        'txtmenu1_rawcount_NT
        '
        Me.txtmenu1_rawcount_NT.Location = New System.Drawing.Point(119, 19)
        Me.txtmenu1_rawcount_NT.Name = "txtmenu1_rawcount_NT"
        Me.txtmenu1_rawcount_NT.Size = New System.Drawing.Size(85, 20)
        Me.txtmenu1_rawcount_NT.TabIndex = 1
        '
        'lblmenu1_rawcount
        '
        Me.lblmenu1_rawcount.AutoSize = True
        Me.lblmenu1_rawcount.Location = New System.Drawing.Point(9, 23)
        Me.lblmenu1_rawcount.Name = "lblmenu1_rawcount"
        Me.lblmenu1_rawcount.Size = New System.Drawing.Size(63, 13)
        Me.lblmenu1_rawcount.TabIndex = 0
        Me.lblmenu1_rawcount.Text = "gallerymenu"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDescription_w_NT)
        Me.GroupBox4.Controls.Add(Me.lblDescription_w)
        Me.GroupBox4.Controls.Add(Me.txtDescription_h_NT)
        Me.GroupBox4.Controls.Add(Me.lblDescription_h)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 148)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(483, 50)
        Me.GroupBox4.TabIndex = 64
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "window picture description"
        '
        'txtDescription_w_NT
        '
        Me.txtDescription_w_NT.Location = New System.Drawing.Point(386, 19)
        Me.txtDescription_w_NT.Name = "txtDescription_w_NT"
        Me.txtDescription_w_NT.Size = New System.Drawing.Size(85, 20)
        Me.txtDescription_w_NT.TabIndex = 1
        '
        'lblDescription_w
        '
        Me.lblDescription_w.AutoSize = True
        Me.lblDescription_w.Location = New System.Drawing.Point(255, 23)
        Me.lblDescription_w.Name = "lblDescription_w"
        Me.lblDescription_w.Size = New System.Drawing.Size(32, 13)
        Me.lblDescription_w.TabIndex = 0
        Me.lblDescription_w.Text = "width"
        '
        'txtDescription_h_NT
        '
        Me.txtDescription_h_NT.Location = New System.Drawing.Point(119, 19)
        Me.txtDescription_h_NT.Name = "txtDescription_h_NT"
        Me.txtDescription_h_NT.Size = New System.Drawing.Size(85, 20)
        Me.txtDescription_h_NT.TabIndex = 1
        '
        'lblDescription_h
        '
        Me.lblDescription_h.AutoSize = True
        Me.lblDescription_h.Location = New System.Drawing.Point(9, 23)
        Me.lblDescription_h.Name = "lblDescription_h"
        Me.lblDescription_h.Size = New System.Drawing.Size(30, 13)
        Me.lblDescription_h.TabIndex = 0
        Me.lblDescription_h.Text = "hight"
        Me.lblDescription_h.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTextwindow_W_NT)
        Me.GroupBox1.Controls.Add(Me.lblTextwindow_W)
        Me.GroupBox1.Controls.Add(Me.txtTextwindow_H_NT)
        Me.GroupBox1.Controls.Add(Me.lblTextwindow_H)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(483, 50)
        Me.GroupBox1.TabIndex = 64
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "window for gallery description / text menu"
        '
        'txtTextwindow_W_NT
        '
        Me.txtTextwindow_W_NT.Location = New System.Drawing.Point(386, 19)
        Me.txtTextwindow_W_NT.Name = "txtTextwindow_W_NT"
        Me.txtTextwindow_W_NT.Size = New System.Drawing.Size(85, 20)
        Me.txtTextwindow_W_NT.TabIndex = 1
        '
        'lblTextwindow_W
        '
        Me.lblTextwindow_W.AutoSize = True
        Me.lblTextwindow_W.Location = New System.Drawing.Point(255, 23)
        Me.lblTextwindow_W.Name = "lblTextwindow_W"
        Me.lblTextwindow_W.Size = New System.Drawing.Size(32, 13)
        Me.lblTextwindow_W.TabIndex = 0
        Me.lblTextwindow_W.Text = "width"
        '
        'txtTextwindow_H_NT
        '
        Me.txtTextwindow_H_NT.Location = New System.Drawing.Point(119, 19)
        Me.txtTextwindow_H_NT.Name = "txtTextwindow_H_NT"
        Me.txtTextwindow_H_NT.Size = New System.Drawing.Size(85, 20)
        Me.txtTextwindow_H_NT.TabIndex = 1
        '
        'lblTextwindow_H
        '
        Me.lblTextwindow_H.AutoSize = True
        Me.lblTextwindow_H.Location = New System.Drawing.Point(9, 23)
        Me.lblTextwindow_H.Name = "lblTextwindow_H"
        Me.lblTextwindow_H.Size = New System.Drawing.Size(30, 13)
        Me.lblTextwindow_H.TabIndex = 0
        Me.lblTextwindow_H.Text = "hight"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblfontface)
        Me.GroupBox3.Controls.Add(Me.cbofontface_NT)
        Me.GroupBox3.Controls.Add(Me.cmbFontbackcolor)
        Me.GroupBox3.Controls.Add(Me.lblfontbackcolor)
        Me.GroupBox3.Controls.Add(Me.cmbFontColor)
        Me.GroupBox3.Controls.Add(Me.txtfontsize_NT)
        Me.GroupBox3.Controls.Add(Me.lblfontcolor)
        Me.GroupBox3.Controls.Add(Me.lblfontsize)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(483, 78)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "textfields general"
        '
        'lblfontface
        '
        Me.lblfontface.AutoSize = True
        Me.lblfontface.Location = New System.Drawing.Point(255, 51)
        Me.lblfontface.Name = "lblfontface"
        Me.lblfontface.Size = New System.Drawing.Size(46, 13)
        Me.lblfontface.TabIndex = 62
        Me.lblfontface.Text = "fontface"
        '
        'cbofontface_NT
        '
        Me.cbofontface_NT.FormattingEnabled = True
        Me.cbofontface_NT.Location = New System.Drawing.Point(351, 47)
        Me.cbofontface_NT.Name = "cbofontface_NT"
        Me.cbofontface_NT.Size = New System.Drawing.Size(120, 21)
        Me.cbofontface_NT.TabIndex = 63
        '
        'cmbFontbackcolor
        '
        Me.cmbFontbackcolor.Location = New System.Drawing.Point(119, 47)
        Me.cmbFontbackcolor.Name = "cmbFontbackcolor"
        Me.cmbFontbackcolor.Size = New System.Drawing.Size(85, 20)
        Me.cmbFontbackcolor.TabIndex = 61
        Me.cmbFontbackcolor.Text = "choose"
        Me.cmbFontbackcolor.UseVisualStyleBackColor = True
        '
        'lblfontbackcolor
        '
        Me.lblfontbackcolor.AutoSize = True
        Me.lblfontbackcolor.Location = New System.Drawing.Point(9, 51)
        Me.lblfontbackcolor.Name = "lblfontbackcolor"
        Me.lblfontbackcolor.Size = New System.Drawing.Size(72, 13)
        Me.lblfontbackcolor.TabIndex = 0
        Me.lblfontbackcolor.Text = "fontbackcolor"
        '
        'cmbFontColor
        '
        Me.cmbFontColor.Location = New System.Drawing.Point(119, 19)
        Me.cmbFontColor.Name = "cmbFontColor"
        Me.cmbFontColor.Size = New System.Drawing.Size(85, 20)
        Me.cmbFontColor.TabIndex = 61
        Me.cmbFontColor.Text = "choose"
        Me.cmbFontColor.UseVisualStyleBackColor = True
        '
        'txtfontsize_NT
        '
        Me.txtfontsize_NT.Location = New System.Drawing.Point(386, 19)
        Me.txtfontsize_NT.Name = "txtfontsize_NT"
        Me.txtfontsize_NT.Size = New System.Drawing.Size(85, 20)
        Me.txtfontsize_NT.TabIndex = 1
        '
        'lblfontcolor
        '
        Me.lblfontcolor.AutoSize = True
        Me.lblfontcolor.Location = New System.Drawing.Point(9, 23)
        Me.lblfontcolor.Name = "lblfontcolor"
        Me.lblfontcolor.Size = New System.Drawing.Size(48, 13)
        Me.lblfontcolor.TabIndex = 0
        Me.lblfontcolor.Text = "fontcolor"
        '
        'lblfontsize
        '
        Me.lblfontsize.AutoSize = True
        Me.lblfontsize.Location = New System.Drawing.Point(255, 23)
        Me.lblfontsize.Name = "lblfontsize"
        Me.lblfontsize.Size = New System.Drawing.Size(43, 13)
        Me.lblfontsize.TabIndex = 0
        Me.lblfontsize.Text = "fontsize"
        '
        'grbHompage
        '
        Me.grbHompage.Controls.Add(Me.cmbdirectlink)
        Me.grbHompage.Controls.Add(Me.txtnewmenu_NT)
        Me.grbHompage.Controls.Add(Me.cmbMenuBot_NT)
        Me.grbHompage.Controls.Add(Me.cmbMenuDown_NT)
        Me.grbHompage.Controls.Add(Me.cmbMenuUp_NT)
        Me.grbHompage.Controls.Add(Me.cmbMenuTop_NT)
        Me.grbHompage.Controls.Add(Me.cmbMenurename)
        Me.grbHompage.Controls.Add(Me.lstHpmenu_NT)
        Me.grbHompage.Controls.Add(Me.cmbMenunew)
        Me.grbHompage.Controls.Add(Me.cmbMenudel)
        Me.grbHompage.Controls.Add(Me.cmbMenudesc)
        Me.grbHompage.Location = New System.Drawing.Point(6, 309)
        Me.grbHompage.Name = "grbHompage"
        Me.grbHompage.Size = New System.Drawing.Size(292, 190)
        Me.grbHompage.TabIndex = 63
        Me.grbHompage.TabStop = False
        Me.grbHompage.Text = "textmenu"
        '
        'cmbdirectlink
        '
        Me.cmbdirectlink.Location = New System.Drawing.Point(196, 135)
        Me.cmbdirectlink.Name = "cmbdirectlink"
        Me.cmbdirectlink.Size = New System.Drawing.Size(82, 23)
        Me.cmbdirectlink.TabIndex = 35
        Me.cmbdirectlink.Text = "directlink"
        Me.cmbdirectlink.UseVisualStyleBackColor = True
        '
        'txtnewmenu_NT
        '
        Me.txtnewmenu_NT.Location = New System.Drawing.Point(6, 27)
        Me.txtnewmenu_NT.Name = "txtnewmenu_NT"
        Me.txtnewmenu_NT.Size = New System.Drawing.Size(144, 20)
        Me.txtnewmenu_NT.TabIndex = 34
        '
        'cmbMenuBot_NT
        '
        Me.cmbMenuBot_NT.BackgroundImage = My.Resources.Resources.unten
        Me.cmbMenuBot_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbMenuBot_NT.Location = New System.Drawing.Point(156, 135)
        Me.cmbMenuBot_NT.Name = "cmbMenuBot_NT"
        Me.cmbMenuBot_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbMenuBot_NT.TabIndex = 33
        Me.cmbMenuBot_NT.UseVisualStyleBackColor = True
        '
        'cmbMenuDown_NT
        '
        Me.cmbMenuDown_NT.BackgroundImage = My.Resources.Resources.runter
        Me.cmbMenuDown_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbMenuDown_NT.Location = New System.Drawing.Point(156, 108)
        Me.cmbMenuDown_NT.Name = "cmbMenuDown_NT"
        Me.cmbMenuDown_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbMenuDown_NT.TabIndex = 32
        Me.cmbMenuDown_NT.UseVisualStyleBackColor = True
        '
        'cmbMenuUp_NT
        '
        Me.cmbMenuUp_NT.BackgroundImage = My.Resources.Resources.hoch
        Me.cmbMenuUp_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbMenuUp_NT.Location = New System.Drawing.Point(156, 81)
        Me.cmbMenuUp_NT.Name = "cmbMenuUp_NT"
        Me.cmbMenuUp_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbMenuUp_NT.TabIndex = 31
        Me.cmbMenuUp_NT.UseVisualStyleBackColor = True
        '
        'cmbMenuTop_NT
        '
        Me.cmbMenuTop_NT.BackgroundImage = My.Resources.Resources.oben
        Me.cmbMenuTop_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbMenuTop_NT.Location = New System.Drawing.Point(156, 54)
        Me.cmbMenuTop_NT.Name = "cmbMenuTop_NT"
        Me.cmbMenuTop_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbMenuTop_NT.TabIndex = 30
        Me.cmbMenuTop_NT.UseVisualStyleBackColor = True
        '
        'cmbMenurename
        '
        Me.cmbMenurename.Location = New System.Drawing.Point(196, 81)
        Me.cmbMenurename.Name = "cmbMenurename"
        Me.cmbMenurename.Size = New System.Drawing.Size(82, 23)
        Me.cmbMenurename.TabIndex = 23
        Me.cmbMenurename.Text = "rename"
        Me.cmbMenurename.UseVisualStyleBackColor = True
        '
        'lstHpmenu_NT
        '
        Me.lstHpmenu_NT.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lstHpmenu_NT.FormattingEnabled = True
        Me.lstHpmenu_NT.Location = New System.Drawing.Point(6, 53)
        Me.lstHpmenu_NT.Name = "lstHpmenu_NT"
        Me.lstHpmenu_NT.Size = New System.Drawing.Size(144, 108)
        Me.lstHpmenu_NT.TabIndex = 17
        '
        'cmbMenunew
        '
        Me.cmbMenunew.Location = New System.Drawing.Point(196, 27)
        Me.cmbMenunew.Name = "cmbMenunew"
        Me.cmbMenunew.Size = New System.Drawing.Size(82, 23)
        Me.cmbMenunew.TabIndex = 20
        Me.cmbMenunew.Text = "add"
        Me.cmbMenunew.UseVisualStyleBackColor = True
        '
        'cmbMenudel
        '
        Me.cmbMenudel.Location = New System.Drawing.Point(196, 54)
        Me.cmbMenudel.Name = "cmbMenudel"
        Me.cmbMenudel.Size = New System.Drawing.Size(82, 23)
        Me.cmbMenudel.TabIndex = 21
        Me.cmbMenudel.Text = "remove"
        Me.cmbMenudel.UseVisualStyleBackColor = True
        '
        'cmbMenudesc
        '
        Me.cmbMenudesc.Location = New System.Drawing.Point(196, 108)
        Me.cmbMenudesc.Name = "cmbMenudesc"
        Me.cmbMenudesc.Size = New System.Drawing.Size(82, 23)
        Me.cmbMenudesc.TabIndex = 22
        Me.cmbMenudesc.Text = "description"
        Me.cmbMenudesc.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PicBoxDesign)
        Me.GroupBox2.Controls.Add(Me.cboDesign_NT)
        Me.GroupBox2.Controls.Add(Me.lblchoiceDesign)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(292, 293)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "design"
        '
        'PicBoxDesign
        '
        Me.PicBoxDesign.Location = New System.Drawing.Point(9, 68)
        Me.PicBoxDesign.Name = "PicBoxDesign"
        Me.PicBoxDesign.Size = New System.Drawing.Size(270, 203)
        Me.PicBoxDesign.TabIndex = 55
        Me.PicBoxDesign.TabStop = False
        '
        'cboDesign_NT
        '
        Me.cboDesign_NT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesign_NT.FormattingEnabled = True
        Me.cboDesign_NT.Location = New System.Drawing.Point(111, 29)
        Me.cboDesign_NT.Name = "cboDesign_NT"
        Me.cboDesign_NT.Size = New System.Drawing.Size(138, 21)
        Me.cboDesign_NT.TabIndex = 53
        '
        'lblchoiceDesign
        '
        Me.lblchoiceDesign.AutoSize = True
        Me.lblchoiceDesign.Location = New System.Drawing.Point(25, 32)
        Me.lblchoiceDesign.Name = "lblchoiceDesign"
        Me.lblchoiceDesign.Size = New System.Drawing.Size(39, 13)
        Me.lblchoiceDesign.TabIndex = 54
        Me.lblchoiceDesign.Text = "choice"
        '
        'TabGallery
        '
        Me.TabGallery.Controls.Add(Me.lblfiles)
        Me.TabGallery.Controls.Add(Me.gbGalname)
        Me.TabGallery.Location = New System.Drawing.Point(4, 22)
        Me.TabGallery.Name = "TabGallery"
        Me.TabGallery.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGallery.Size = New System.Drawing.Size(814, 509)
        Me.TabGallery.TabIndex = 0
        Me.TabGallery.Text = "gallery"
        Me.TabGallery.UseVisualStyleBackColor = True
        '
        'lblfiles
        '
        Me.lblfiles.Controls.Add(Me.grbrotate)
        Me.lblfiles.Controls.Add(Me.grbresize)
        Me.lblfiles.Controls.Add(Me.cmbFileBot_NT)
        Me.lblfiles.Controls.Add(Me.cmbFileDesc)
        Me.lblfiles.Controls.Add(Me.cmbFileDown_NT)
        Me.lblfiles.Controls.Add(Me.lsvfiles)
        Me.lblfiles.Controls.Add(Me.cmbFileDel)
        Me.lblfiles.Controls.Add(Me.cmbFileNew)
        Me.lblfiles.Controls.Add(Me.webbtxtpreview)
        Me.lblfiles.Controls.Add(Me.lblFileDesc)
        Me.lblfiles.Controls.Add(Me.cmbFileUp_NT)
        Me.lblfiles.Controls.Add(Me.cmbFileTop_NT)
        Me.lblfiles.Controls.Add(Me.PicBoxThumb)
        Me.lblfiles.Location = New System.Drawing.Point(6, 181)
        Me.lblfiles.Name = "lblfiles"
        Me.lblfiles.Size = New System.Drawing.Size(802, 320)
        Me.lblfiles.TabIndex = 25
        Me.lblfiles.TabStop = False
        Me.lblfiles.Text = "files"
        '
        'grbrotate
        '
        Me.grbrotate.Controls.Add(Me.cmbRotright)
        Me.grbrotate.Controls.Add(Me.cmbRotleft)
        Me.grbrotate.Location = New System.Drawing.Point(588, 23)
        Me.grbrotate.Name = "grbrotate"
        Me.grbrotate.Size = New System.Drawing.Size(205, 55)
        Me.grbrotate.TabIndex = 38
        Me.grbrotate.TabStop = False
        Me.grbrotate.Text = "rotate"
        '
        'cmbRotright
        '
        Me.cmbRotright.Location = New System.Drawing.Point(124, 19)
        Me.cmbRotright.Name = "cmbRotright"
        Me.cmbRotright.Size = New System.Drawing.Size(51, 23)
        Me.cmbRotright.TabIndex = 36
        Me.cmbRotright.Text = "right"
        Me.cmbRotright.UseVisualStyleBackColor = True
        '
        'cmbRotleft
        '
        Me.cmbRotleft.Location = New System.Drawing.Point(30, 19)
        Me.cmbRotleft.Name = "cmbRotleft"
        Me.cmbRotleft.Size = New System.Drawing.Size(51, 23)
        Me.cmbRotleft.TabIndex = 35
        Me.cmbRotleft.Text = "left"
        Me.cmbRotleft.UseVisualStyleBackColor = True
        '
        'grbresize
        '
        Me.grbresize.Controls.Add(Me.chkQuality)
        Me.grbresize.Controls.Add(Me.cmbresample)
        Me.grbresize.Controls.Add(Me.lblheight)
        Me.grbresize.Controls.Add(Me.txtheigh_NT)
        Me.grbresize.Location = New System.Drawing.Point(588, 83)
        Me.grbresize.Name = "grbresize"
        Me.grbresize.Size = New System.Drawing.Size(205, 90)
        Me.grbresize.TabIndex = 37
        Me.grbresize.TabStop = False
        Me.grbresize.Text = "resize"
        '
        'chkQuality
        '
        Me.chkQuality.AutoSize = True
        Me.chkQuality.Location = New System.Drawing.Point(8, 60)
        Me.chkQuality.Name = "chkQuality"
        Me.chkQuality.Size = New System.Drawing.Size(151, 17)
        Me.chkQuality.TabIndex = 31
        Me.chkQuality.Text = "resample highquality (slow)"
        Me.chkQuality.UseVisualStyleBackColor = True
        '
        'cmbresample
        '
        Me.cmbresample.Location = New System.Drawing.Point(13, 27)
        Me.cmbresample.Name = "cmbresample"
        Me.cmbresample.Size = New System.Drawing.Size(70, 23)
        Me.cmbresample.TabIndex = 30
        Me.cmbresample.Text = "start"
        Me.cmbresample.UseVisualStyleBackColor = True
        '
        'lblheight
        '
        Me.lblheight.AutoSize = True
        Me.lblheight.Location = New System.Drawing.Point(100, 13)
        Me.lblheight.Name = "lblheight"
        Me.lblheight.Size = New System.Drawing.Size(71, 13)
        Me.lblheight.TabIndex = 34
        Me.lblheight.Text = "picture height"
        '
        'txtheigh_NT
        '
        Me.txtheigh_NT.Location = New System.Drawing.Point(103, 29)
        Me.txtheigh_NT.Name = "txtheigh_NT"
        Me.txtheigh_NT.Size = New System.Drawing.Size(75, 20)
        Me.txtheigh_NT.TabIndex = 33
        '
        'cmbFileBot_NT
        '
        Me.cmbFileBot_NT.BackgroundImage = My.Resources.Resources.unten
        Me.cmbFileBot_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbFileBot_NT.Location = New System.Drawing.Point(328, 194)
        Me.cmbFileBot_NT.Name = "cmbFileBot_NT"
        Me.cmbFileBot_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbFileBot_NT.TabIndex = 29
        Me.cmbFileBot_NT.UseVisualStyleBackColor = True
        '
        'cmbFileDesc
        '
        Me.cmbFileDesc.Location = New System.Drawing.Point(623, 248)
        Me.cmbFileDesc.Name = "cmbFileDesc"
        Me.cmbFileDesc.Size = New System.Drawing.Size(140, 23)
        Me.cmbFileDesc.TabIndex = 23
        Me.cmbFileDesc.Text = "add/change"
        Me.cmbFileDesc.UseVisualStyleBackColor = True
        '
        'cmbFileDown_NT
        '
        Me.cmbFileDown_NT.BackgroundImage = My.Resources.Resources.runter
        Me.cmbFileDown_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbFileDown_NT.Location = New System.Drawing.Point(328, 163)
        Me.cmbFileDown_NT.Name = "cmbFileDown_NT"
        Me.cmbFileDown_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbFileDown_NT.TabIndex = 28
        Me.cmbFileDown_NT.UseVisualStyleBackColor = True
        '
        'lsvfiles
        '
        Me.lsvfiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvfiles.FullRowSelect = True
        Me.lsvfiles.GridLines = True
        Me.lsvfiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvfiles.HideSelection = False
        Me.lsvfiles.LabelEdit = True
        Me.lsvfiles.Location = New System.Drawing.Point(9, 23)
        Me.lsvfiles.Name = "lsvfiles"
        Me.lsvfiles.Size = New System.Drawing.Size(313, 262)
        Me.lsvfiles.TabIndex = 27
        Me.lsvfiles.UseCompatibleStateImageBehavior = False
        Me.lsvfiles.View = System.Windows.Forms.View.Details
        '
        'cmbFileDel
        '
        Me.cmbFileDel.Location = New System.Drawing.Point(240, 290)
        Me.cmbFileDel.Name = "cmbFileDel"
        Me.cmbFileDel.Size = New System.Drawing.Size(82, 23)
        Me.cmbFileDel.TabIndex = 25
        Me.cmbFileDel.Text = "remove"
        Me.cmbFileDel.UseVisualStyleBackColor = True
        '
        'cmbFileNew
        '
        Me.cmbFileNew.Location = New System.Drawing.Point(9, 290)
        Me.cmbFileNew.Name = "cmbFileNew"
        Me.cmbFileNew.Size = New System.Drawing.Size(82, 23)
        Me.cmbFileNew.TabIndex = 24
        Me.cmbFileNew.Text = "add"
        Me.cmbFileNew.UseVisualStyleBackColor = True
        '
        'webbtxtpreview
        '
        Me.webbtxtpreview.AllowWebBrowserDrop = False
        Me.webbtxtpreview.IsWebBrowserContextMenuEnabled = False
        Me.webbtxtpreview.Location = New System.Drawing.Point(359, 188)
        Me.webbtxtpreview.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webbtxtpreview.Name = "webbtxtpreview"
        Me.webbtxtpreview.Size = New System.Drawing.Size(220, 125)
        Me.webbtxtpreview.TabIndex = 22
        Me.webbtxtpreview.WebBrowserShortcutsEnabled = False
        '
        'lblFileDesc
        '
        Me.lblFileDesc.AutoSize = True
        Me.lblFileDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileDesc.Location = New System.Drawing.Point(653, 228)
        Me.lblFileDesc.Name = "lblFileDesc"
        Me.lblFileDesc.Size = New System.Drawing.Size(69, 13)
        Me.lblFileDesc.TabIndex = 21
        Me.lblFileDesc.Text = "description"
        '
        'cmbFileUp_NT
        '
        Me.cmbFileUp_NT.BackgroundImage = My.Resources.Resources.hoch
        Me.cmbFileUp_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbFileUp_NT.Location = New System.Drawing.Point(328, 132)
        Me.cmbFileUp_NT.Name = "cmbFileUp_NT"
        Me.cmbFileUp_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbFileUp_NT.TabIndex = 11
        Me.cmbFileUp_NT.UseVisualStyleBackColor = True
        '
        'cmbFileTop_NT
        '
        Me.cmbFileTop_NT.BackgroundImage = My.Resources.Resources.oben
        Me.cmbFileTop_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbFileTop_NT.Location = New System.Drawing.Point(328, 103)
        Me.cmbFileTop_NT.Name = "cmbFileTop_NT"
        Me.cmbFileTop_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbFileTop_NT.TabIndex = 10
        Me.cmbFileTop_NT.UseVisualStyleBackColor = True
        '
        'PicBoxThumb
        '
        Me.PicBoxThumb.Location = New System.Drawing.Point(359, 23)
        Me.PicBoxThumb.Name = "PicBoxThumb"
        Me.PicBoxThumb.Size = New System.Drawing.Size(220, 150)
        Me.PicBoxThumb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicBoxThumb.TabIndex = 19
        Me.PicBoxThumb.TabStop = False
        '
        'gbGalname
        '
        Me.gbGalname.Controls.Add(Me.cmbgaldirectlink)
        Me.gbGalname.Controls.Add(Me.lblgalbeschr)
        Me.gbGalname.Controls.Add(Me.webbGaldesc)
        Me.gbGalname.Controls.Add(Me.lblGaleriecode)
        Me.gbGalname.Controls.Add(Me.txtgalcode_NT)
        Me.gbGalname.Controls.Add(Me.txtnewGal_NT)
        Me.gbGalname.Controls.Add(Me.cmbGalTop_NT)
        Me.gbGalname.Controls.Add(Me.cmbGalBut_NT)
        Me.gbGalname.Controls.Add(Me.cmbGaldesc)
        Me.gbGalname.Controls.Add(Me.lstGallery_NT)
        Me.gbGalname.Controls.Add(Me.cmbGaldown_NT)
        Me.gbGalname.Controls.Add(Me.cmbGalUp_NT)
        Me.gbGalname.Controls.Add(Me.cmbGalrename)
        Me.gbGalname.Controls.Add(Me.cmbGalnew)
        Me.gbGalname.Controls.Add(Me.cmbGalDel)
        Me.gbGalname.Location = New System.Drawing.Point(6, 8)
        Me.gbGalname.Name = "gbGalname"
        Me.gbGalname.Size = New System.Drawing.Size(802, 167)
        Me.gbGalname.TabIndex = 24
        Me.gbGalname.TabStop = False
        Me.gbGalname.Text = "gallerymenu"
        '
        'cmbgaldirectlink
        '
        Me.cmbgaldirectlink.Location = New System.Drawing.Point(681, 21)
        Me.cmbgaldirectlink.Name = "cmbgaldirectlink"
        Me.cmbgaldirectlink.Size = New System.Drawing.Size(82, 23)
        Me.cmbgaldirectlink.TabIndex = 39
        Me.cmbgaldirectlink.Text = "directlink"
        Me.cmbgaldirectlink.UseVisualStyleBackColor = True
        '
        'lblgalbeschr
        '
        Me.lblgalbeschr.AutoSize = True
        Me.lblgalbeschr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgalbeschr.Location = New System.Drawing.Point(356, 27)
        Me.lblgalbeschr.Name = "lblgalbeschr"
        Me.lblgalbeschr.Size = New System.Drawing.Size(69, 13)
        Me.lblgalbeschr.TabIndex = 34
        Me.lblgalbeschr.Text = "description"
        '
        'webbGaldesc
        '
        Me.webbGaldesc.AllowWebBrowserDrop = False
        Me.webbGaldesc.IsWebBrowserContextMenuEnabled = False
        Me.webbGaldesc.Location = New System.Drawing.Point(359, 50)
        Me.webbGaldesc.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webbGaldesc.Name = "webbGaldesc"
        Me.webbGaldesc.Size = New System.Drawing.Size(437, 109)
        Me.webbGaldesc.TabIndex = 33
        Me.webbGaldesc.WebBrowserShortcutsEnabled = False
        '
        'lblGaleriecode
        '
        Me.lblGaleriecode.AutoSize = True
        Me.lblGaleriecode.Location = New System.Drawing.Point(261, 120)
        Me.lblGaleriecode.Name = "lblGaleriecode"
        Me.lblGaleriecode.Size = New System.Drawing.Size(61, 13)
        Me.lblGaleriecode.TabIndex = 32
        Me.lblGaleriecode.Text = "gallerycode"
        '
        'txtgalcode_NT
        '
        Me.txtgalcode_NT.Location = New System.Drawing.Point(264, 138)
        Me.txtgalcode_NT.MaxLength = 15
        Me.txtgalcode_NT.Name = "txtgalcode_NT"
        Me.txtgalcode_NT.Size = New System.Drawing.Size(82, 20)
        Me.txtgalcode_NT.TabIndex = 31
        '
        'txtnewGal_NT
        '
        Me.txtnewGal_NT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnewGal_NT.Location = New System.Drawing.Point(9, 24)
        Me.txtnewGal_NT.Name = "txtnewGal_NT"
        Me.txtnewGal_NT.Size = New System.Drawing.Size(210, 21)
        Me.txtnewGal_NT.TabIndex = 30
        '
        'cmbGalTop_NT
        '
        Me.cmbGalTop_NT.BackgroundImage = My.Resources.Resources.oben
        Me.cmbGalTop_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbGalTop_NT.Location = New System.Drawing.Point(224, 50)
        Me.cmbGalTop_NT.Name = "cmbGalTop_NT"
        Me.cmbGalTop_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbGalTop_NT.TabIndex = 29
        Me.cmbGalTop_NT.UseVisualStyleBackColor = True
        '
        'cmbGalBut_NT
        '
        Me.cmbGalBut_NT.BackgroundImage = My.Resources.Resources.unten
        Me.cmbGalBut_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbGalBut_NT.Location = New System.Drawing.Point(224, 134)
        Me.cmbGalBut_NT.Name = "cmbGalBut_NT"
        Me.cmbGalBut_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbGalBut_NT.TabIndex = 28
        Me.cmbGalBut_NT.UseVisualStyleBackColor = True
        '
        'cmbGaldesc
        '
        Me.cmbGaldesc.Location = New System.Drawing.Point(512, 21)
        Me.cmbGaldesc.Name = "cmbGaldesc"
        Me.cmbGaldesc.Size = New System.Drawing.Size(153, 23)
        Me.cmbGaldesc.TabIndex = 23
        Me.cmbGaldesc.Text = "add/change"
        Me.cmbGaldesc.UseVisualStyleBackColor = True
        '
        'lstGallery_NT
        '
        Me.lstGallery_NT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGallery_NT.FormattingEnabled = True
        Me.lstGallery_NT.ItemHeight = 15
        Me.lstGallery_NT.Location = New System.Drawing.Point(9, 50)
        Me.lstGallery_NT.Name = "lstGallery_NT"
        Me.lstGallery_NT.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstGallery_NT.Size = New System.Drawing.Size(210, 109)
        Me.lstGallery_NT.TabIndex = 18
        '
        'cmbGaldown_NT
        '
        Me.cmbGaldown_NT.BackgroundImage = My.Resources.Resources.runter
        Me.cmbGaldown_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbGaldown_NT.Location = New System.Drawing.Point(224, 106)
        Me.cmbGaldown_NT.Name = "cmbGaldown_NT"
        Me.cmbGaldown_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbGaldown_NT.TabIndex = 21
        Me.cmbGaldown_NT.UseVisualStyleBackColor = True
        '
        'cmbGalUp_NT
        '
        Me.cmbGalUp_NT.BackgroundImage = My.Resources.Resources.hoch
        Me.cmbGalUp_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbGalUp_NT.Location = New System.Drawing.Point(224, 78)
        Me.cmbGalUp_NT.Name = "cmbGalUp_NT"
        Me.cmbGalUp_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbGalUp_NT.TabIndex = 20
        Me.cmbGalUp_NT.UseVisualStyleBackColor = True
        '
        'cmbGalrename
        '
        Me.cmbGalrename.Location = New System.Drawing.Point(264, 81)
        Me.cmbGalrename.Name = "cmbGalrename"
        Me.cmbGalrename.Size = New System.Drawing.Size(82, 23)
        Me.cmbGalrename.TabIndex = 17
        Me.cmbGalrename.Text = "rename"
        Me.cmbGalrename.UseVisualStyleBackColor = True
        '
        'cmbGalnew
        '
        Me.cmbGalnew.Location = New System.Drawing.Point(264, 21)
        Me.cmbGalnew.Name = "cmbGalnew"
        Me.cmbGalnew.Size = New System.Drawing.Size(82, 23)
        Me.cmbGalnew.TabIndex = 16
        Me.cmbGalnew.Text = "add"
        Me.cmbGalnew.UseVisualStyleBackColor = True
        '
        'cmbGalDel
        '
        Me.cmbGalDel.Location = New System.Drawing.Point(264, 51)
        Me.cmbGalDel.Name = "cmbGalDel"
        Me.cmbGalDel.Size = New System.Drawing.Size(82, 23)
        Me.cmbGalDel.TabIndex = 15
        Me.cmbGalDel.Text = "remove"
        Me.cmbGalDel.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabGallery)
        Me.TabControl.Controls.Add(Me.tabSettings)
        Me.TabControl.Controls.Add(Me.Tabhtml)
        Me.TabControl.Controls.Add(Me.TabFTP)
        Me.TabControl.Location = New System.Drawing.Point(7, 34)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(822, 535)
        Me.TabControl.TabIndex = 1
        '
        'Tabhtml
        '
        Me.Tabhtml.Controls.Add(Me.grbindexpage)
        Me.Tabhtml.Location = New System.Drawing.Point(4, 22)
        Me.Tabhtml.Name = "Tabhtml"
        Me.Tabhtml.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabhtml.Size = New System.Drawing.Size(814, 509)
        Me.Tabhtml.TabIndex = 2
        Me.Tabhtml.Text = "indexpage"
        Me.Tabhtml.UseVisualStyleBackColor = True
        '
        'grbindexpage
        '
        Me.grbindexpage.Controls.Add(Me.panHtml)
        Me.grbindexpage.Controls.Add(Me.Panel1)
        Me.grbindexpage.Location = New System.Drawing.Point(6, 8)
        Me.grbindexpage.Name = "grbindexpage"
        Me.grbindexpage.Size = New System.Drawing.Size(802, 495)
        Me.grbindexpage.TabIndex = 44
        Me.grbindexpage.TabStop = False
        Me.grbindexpage.Text = "settings indexpage"
        '
        'panHtml
        '
        Me.panHtml.Controls.Add(Me.GroupBox7)
        Me.panHtml.Controls.Add(Me.txttitleofhomepage_NT)
        Me.panHtml.Controls.Add(Me.lblBackgroundcolor2)
        Me.panHtml.Controls.Add(Me.cmbhtmlbackcol)
        Me.panHtml.Controls.Add(Me.lbltitleofhomepage)
        Me.panHtml.Controls.Add(Me.lblhtmlfilename)
        Me.panHtml.Controls.Add(Me.chklsthtmlfilename)
        Me.panHtml.Location = New System.Drawing.Point(14, 78)
        Me.panHtml.Name = "panHtml"
        Me.panHtml.Size = New System.Drawing.Size(456, 376)
        Me.panHtml.TabIndex = 68
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.panfixedsize)
        Me.GroupBox7.Controls.Add(Me.Panel19)
        Me.GroupBox7.Location = New System.Drawing.Point(17, 70)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(417, 150)
        Me.GroupBox7.TabIndex = 70
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "integration of gallery"
        '
        'panfixedsize
        '
        Me.panfixedsize.Controls.Add(Me.lblgallerywidth)
        Me.panfixedsize.Controls.Add(Me.txtgallerywidth_NT)
        Me.panfixedsize.Controls.Add(Me.lblalignment2)
        Me.panfixedsize.Controls.Add(Me.lblgalleryhight)
        Me.panfixedsize.Controls.Add(Me.txtgalleryhight_NT)
        Me.panfixedsize.Controls.Add(Me.cboflashalignment_NT)
        Me.panfixedsize.Location = New System.Drawing.Point(5, 52)
        Me.panfixedsize.Name = "panfixedsize"
        Me.panfixedsize.Size = New System.Drawing.Size(233, 92)
        Me.panfixedsize.TabIndex = 68
        '
        'lblgallerywidth
        '
        Me.lblgallerywidth.AutoSize = True
        Me.lblgallerywidth.Location = New System.Drawing.Point(11, 7)
        Me.lblgallerywidth.Name = "lblgallerywidth"
        Me.lblgallerywidth.Size = New System.Drawing.Size(62, 13)
        Me.lblgallerywidth.TabIndex = 45
        Me.lblgallerywidth.Text = "gallerywidth"
        '
        'txtgallerywidth_NT
        '
        Me.txtgallerywidth_NT.Location = New System.Drawing.Point(108, 3)
        Me.txtgallerywidth_NT.Name = "txtgallerywidth_NT"
        Me.txtgallerywidth_NT.Size = New System.Drawing.Size(100, 20)
        Me.txtgallerywidth_NT.TabIndex = 48
        '
        'lblalignment2
        '
        Me.lblalignment2.AutoSize = True
        Me.lblalignment2.Location = New System.Drawing.Point(11, 67)
        Me.lblalignment2.Name = "lblalignment2"
        Me.lblalignment2.Size = New System.Drawing.Size(52, 13)
        Me.lblalignment2.TabIndex = 66
        Me.lblalignment2.Text = "alignment"
        '
        'lblgalleryhight
        '
        Me.lblgalleryhight.AutoSize = True
        Me.lblgalleryhight.Location = New System.Drawing.Point(11, 37)
        Me.lblgalleryhight.Name = "lblgalleryhight"
        Me.lblgalleryhight.Size = New System.Drawing.Size(60, 13)
        Me.lblgalleryhight.TabIndex = 46
        Me.lblgalleryhight.Text = "galleryhight"
        '
        'txtgalleryhight_NT
        '
        Me.txtgalleryhight_NT.Location = New System.Drawing.Point(108, 33)
        Me.txtgalleryhight_NT.Name = "txtgalleryhight_NT"
        Me.txtgalleryhight_NT.Size = New System.Drawing.Size(100, 20)
        Me.txtgalleryhight_NT.TabIndex = 49
        '
        'cboflashalignment_NT
        '
        Me.cboflashalignment_NT.FormattingEnabled = True
        Me.cboflashalignment_NT.Location = New System.Drawing.Point(108, 63)
        Me.cboflashalignment_NT.Name = "cboflashalignment_NT"
        Me.cboflashalignment_NT.Size = New System.Drawing.Size(121, 21)
        Me.cboflashalignment_NT.TabIndex = 67
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.optfixtsize)
        Me.Panel19.Controls.Add(Me.optfullsize)
        Me.Panel19.Location = New System.Drawing.Point(15, 23)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(233, 22)
        Me.Panel19.TabIndex = 69
        '
        'optfixtsize
        '
        Me.optfixtsize.AutoSize = True
        Me.optfixtsize.Location = New System.Drawing.Point(143, 2)
        Me.optfixtsize.Name = "optfixtsize"
        Me.optfixtsize.Size = New System.Drawing.Size(65, 17)
        Me.optfixtsize.TabIndex = 71
        Me.optfixtsize.TabStop = True
        Me.optfixtsize.Text = "fixedsize"
        Me.optfixtsize.UseVisualStyleBackColor = True
        '
        'optfullsize
        '
        Me.optfullsize.AutoSize = True
        Me.optfullsize.Location = New System.Drawing.Point(8, 4)
        Me.optfullsize.Name = "optfullsize"
        Me.optfullsize.Size = New System.Drawing.Size(56, 17)
        Me.optfullsize.TabIndex = 70
        Me.optfullsize.TabStop = True
        Me.optfullsize.Text = "fullsize"
        Me.optfullsize.UseVisualStyleBackColor = True
        '
        'txttitleofhomepage_NT
        '
        Me.txttitleofhomepage_NT.Location = New System.Drawing.Point(128, 10)
        Me.txttitleofhomepage_NT.Name = "txttitleofhomepage_NT"
        Me.txttitleofhomepage_NT.Size = New System.Drawing.Size(306, 20)
        Me.txttitleofhomepage_NT.TabIndex = 30
        '
        'lblBackgroundcolor2
        '
        Me.lblBackgroundcolor2.AutoSize = True
        Me.lblBackgroundcolor2.Location = New System.Drawing.Point(14, 42)
        Me.lblBackgroundcolor2.Name = "lblBackgroundcolor2"
        Me.lblBackgroundcolor2.Size = New System.Drawing.Size(87, 13)
        Me.lblBackgroundcolor2.TabIndex = 31
        Me.lblBackgroundcolor2.Text = "backgroundcolor"
        '
        'cmbhtmlbackcol
        '
        Me.cmbhtmlbackcol.Location = New System.Drawing.Point(128, 38)
        Me.cmbhtmlbackcol.Name = "cmbhtmlbackcol"
        Me.cmbhtmlbackcol.Size = New System.Drawing.Size(53, 20)
        Me.cmbhtmlbackcol.TabIndex = 34
        Me.cmbhtmlbackcol.Text = "choose"
        Me.cmbhtmlbackcol.UseVisualStyleBackColor = True
        '
        'lbltitleofhomepage
        '
        Me.lbltitleofhomepage.AutoSize = True
        Me.lbltitleofhomepage.Location = New System.Drawing.Point(14, 14)
        Me.lbltitleofhomepage.Name = "lbltitleofhomepage"
        Me.lbltitleofhomepage.Size = New System.Drawing.Size(82, 13)
        Me.lbltitleofhomepage.TabIndex = 35
        Me.lbltitleofhomepage.Text = "titleofhomepage"
        '
        'lblhtmlfilename
        '
        Me.lblhtmlfilename.AutoSize = True
        Me.lblhtmlfilename.Location = New System.Drawing.Point(14, 245)
        Me.lblhtmlfilename.Name = "lblhtmlfilename"
        Me.lblhtmlfilename.Size = New System.Drawing.Size(68, 13)
        Me.lblhtmlfilename.TabIndex = 63
        Me.lblhtmlfilename.Text = "html filename"
        '
        'chklsthtmlfilename
        '
        Me.chklsthtmlfilename.FormattingEnabled = True
        Me.chklsthtmlfilename.Items.AddRange(New Object() {"index.htm", "index.html", "welcome.htm", "welcome.html", "home.htm ", "home.html", "start.htm", "start.html", "default.htm", "default.html"})
        Me.chklsthtmlfilename.Location = New System.Drawing.Point(17, 264)
        Me.chklsthtmlfilename.Name = "chklsthtmlfilename"
        Me.chklsthtmlfilename.Size = New System.Drawing.Size(150, 64)
        Me.chklsthtmlfilename.TabIndex = 62
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblcreatestartpage)
        Me.Panel1.Controls.Add(Me.optcreateSP_True)
        Me.Panel1.Controls.Add(Me.optcreateSP_False)
        Me.Panel1.Location = New System.Drawing.Point(29, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(186, 40)
        Me.Panel1.TabIndex = 61
        '
        'lblcreatestartpage
        '
        Me.lblcreatestartpage.AutoSize = True
        Me.lblcreatestartpage.Location = New System.Drawing.Point(3, 3)
        Me.lblcreatestartpage.Name = "lblcreatestartpage"
        Me.lblcreatestartpage.Size = New System.Drawing.Size(84, 13)
        Me.lblcreatestartpage.TabIndex = 0
        Me.lblcreatestartpage.Text = "create startpage"
        '
        'optcreateSP_True
        '
        Me.optcreateSP_True.AutoSize = True
        Me.optcreateSP_True.Location = New System.Drawing.Point(13, 20)
        Me.optcreateSP_True.Name = "optcreateSP_True"
        Me.optcreateSP_True.Size = New System.Drawing.Size(41, 17)
        Me.optcreateSP_True.TabIndex = 55
        Me.optcreateSP_True.TabStop = True
        Me.optcreateSP_True.Text = "yes"
        Me.optcreateSP_True.UseVisualStyleBackColor = True
        '
        'optcreateSP_False
        '
        Me.optcreateSP_False.AutoSize = True
        Me.optcreateSP_False.Location = New System.Drawing.Point(95, 20)
        Me.optcreateSP_False.Name = "optcreateSP_False"
        Me.optcreateSP_False.Size = New System.Drawing.Size(37, 17)
        Me.optcreateSP_False.TabIndex = 57
        Me.optcreateSP_False.TabStop = True
        Me.optcreateSP_False.Text = "no"
        Me.optcreateSP_False.UseVisualStyleBackColor = True
        '
        'TabFTP
        '
        Me.TabFTP.Controls.Add(Me.gbconnection)
        Me.TabFTP.Controls.Add(Me.gbserverdata)
        Me.TabFTP.Controls.Add(Me.lblprogress)
        Me.TabFTP.Controls.Add(Me.cmbcancel)
        Me.TabFTP.Controls.Add(Me.pbar_upload)
        Me.TabFTP.Controls.Add(Me.txtstatus_NT)
        Me.TabFTP.Controls.Add(Me.cmbuploadfiles)
        Me.TabFTP.Location = New System.Drawing.Point(4, 22)
        Me.TabFTP.Name = "TabFTP"
        Me.TabFTP.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFTP.Size = New System.Drawing.Size(814, 509)
        Me.TabFTP.TabIndex = 3
        Me.TabFTP.Text = "ftp-upload"
        Me.TabFTP.UseVisualStyleBackColor = True
        '
        'gbconnection
        '
        Me.gbconnection.Controls.Add(Me.cmbconnectionrename)
        Me.gbconnection.Controls.Add(Me.txtconnection_NT)
        Me.gbconnection.Controls.Add(Me.lstconnection_NT)
        Me.gbconnection.Controls.Add(Me.cmbconnectiondelete)
        Me.gbconnection.Controls.Add(Me.cmbconnetctionadd)
        Me.gbconnection.Controls.Add(Me.lbltitel)
        Me.gbconnection.Location = New System.Drawing.Point(55, 23)
        Me.gbconnection.Name = "gbconnection"
        Me.gbconnection.Size = New System.Drawing.Size(298, 173)
        Me.gbconnection.TabIndex = 0
        Me.gbconnection.TabStop = False
        Me.gbconnection.Text = "connection"
        '
        'cmbconnectionrename
        '
        Me.cmbconnectionrename.Location = New System.Drawing.Point(204, 102)
        Me.cmbconnectionrename.Name = "cmbconnectionrename"
        Me.cmbconnectionrename.Size = New System.Drawing.Size(82, 23)
        Me.cmbconnectionrename.TabIndex = 55
        Me.cmbconnectionrename.Text = "rename"
        Me.cmbconnectionrename.UseVisualStyleBackColor = True
        '
        'txtconnection_NT
        '
        Me.txtconnection_NT.Location = New System.Drawing.Point(16, 47)
        Me.txtconnection_NT.Name = "txtconnection_NT"
        Me.txtconnection_NT.Size = New System.Drawing.Size(182, 20)
        Me.txtconnection_NT.TabIndex = 54
        '
        'lstconnection_NT
        '
        Me.lstconnection_NT.FormattingEnabled = True
        Me.lstconnection_NT.Location = New System.Drawing.Point(16, 73)
        Me.lstconnection_NT.Name = "lstconnection_NT"
        Me.lstconnection_NT.Size = New System.Drawing.Size(182, 56)
        Me.lstconnection_NT.TabIndex = 53
        '
        'cmbconnectiondelete
        '
        Me.cmbconnectiondelete.Location = New System.Drawing.Point(204, 75)
        Me.cmbconnectiondelete.Name = "cmbconnectiondelete"
        Me.cmbconnectiondelete.Size = New System.Drawing.Size(82, 23)
        Me.cmbconnectiondelete.TabIndex = 51
        Me.cmbconnectiondelete.Text = "remove"
        Me.cmbconnectiondelete.UseVisualStyleBackColor = True
        '
        'cmbconnetctionadd
        '
        Me.cmbconnetctionadd.Location = New System.Drawing.Point(204, 47)
        Me.cmbconnetctionadd.Name = "cmbconnetctionadd"
        Me.cmbconnetctionadd.Size = New System.Drawing.Size(82, 23)
        Me.cmbconnetctionadd.TabIndex = 50
        Me.cmbconnetctionadd.Text = "add"
        Me.cmbconnetctionadd.UseVisualStyleBackColor = True
        '
        'lbltitel
        '
        Me.lbltitel.AutoSize = True
        Me.lbltitel.Location = New System.Drawing.Point(13, 31)
        Me.lbltitel.Name = "lbltitel"
        Me.lbltitel.Size = New System.Drawing.Size(33, 13)
        Me.lbltitel.TabIndex = 49
        Me.lbltitel.Text = "name"
        '
        'gbserverdata
        '
        Me.gbserverdata.Controls.Add(Me.txtPassword_NT)
        Me.gbserverdata.Controls.Add(Me.lblpassword)
        Me.gbserverdata.Controls.Add(Me.txtUsername_NT)
        Me.gbserverdata.Controls.Add(Me.lbltargetfolder)
        Me.gbserverdata.Controls.Add(Me.lblusername)
        Me.gbserverdata.Controls.Add(Me.txttargetfolder_NT)
        Me.gbserverdata.Controls.Add(Me.txtPort_NT)
        Me.gbserverdata.Controls.Add(Me.lblservername)
        Me.gbserverdata.Controls.Add(Me.lblport)
        Me.gbserverdata.Controls.Add(Me.txtServername_NT)
        Me.gbserverdata.Location = New System.Drawing.Point(389, 23)
        Me.gbserverdata.Name = "gbserverdata"
        Me.gbserverdata.Size = New System.Drawing.Size(356, 173)
        Me.gbserverdata.TabIndex = 55
        Me.gbserverdata.TabStop = False
        Me.gbserverdata.Text = "serverdata"
        '
        'txtPassword_NT
        '
        Me.txtPassword_NT.Location = New System.Drawing.Point(132, 110)
        Me.txtPassword_NT.MaxLength = 50
        Me.txtPassword_NT.Name = "txtPassword_NT"
        Me.txtPassword_NT.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword_NT.Size = New System.Drawing.Size(211, 20)
        Me.txtPassword_NT.TabIndex = 7
        '
        'lblpassword
        '
        Me.lblpassword.AutoSize = True
        Me.lblpassword.Location = New System.Drawing.Point(15, 113)
        Me.lblpassword.Name = "lblpassword"
        Me.lblpassword.Size = New System.Drawing.Size(52, 13)
        Me.lblpassword.TabIndex = 39
        Me.lblpassword.Text = "password"
        '
        'txtUsername_NT
        '
        Me.txtUsername_NT.Location = New System.Drawing.Point(132, 81)
        Me.txtUsername_NT.MaxLength = 50
        Me.txtUsername_NT.Name = "txtUsername_NT"
        Me.txtUsername_NT.Size = New System.Drawing.Size(211, 20)
        Me.txtUsername_NT.TabIndex = 6
        '
        'lbltargetfolder
        '
        Me.lbltargetfolder.AutoSize = True
        Me.lbltargetfolder.Location = New System.Drawing.Point(14, 142)
        Me.lbltargetfolder.Name = "lbltargetfolder"
        Me.lbltargetfolder.Size = New System.Drawing.Size(60, 13)
        Me.lbltargetfolder.TabIndex = 31
        Me.lbltargetfolder.Text = "targetfolder"
        '
        'lblusername
        '
        Me.lblusername.AutoSize = True
        Me.lblusername.Location = New System.Drawing.Point(15, 84)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.Size = New System.Drawing.Size(53, 13)
        Me.lblusername.TabIndex = 37
        Me.lblusername.Text = "username"
        '
        'txttargetfolder_NT
        '
        Me.txttargetfolder_NT.Location = New System.Drawing.Point(132, 139)
        Me.txttargetfolder_NT.MaxLength = 100
        Me.txttargetfolder_NT.Name = "txttargetfolder_NT"
        Me.txttargetfolder_NT.Size = New System.Drawing.Size(211, 20)
        Me.txttargetfolder_NT.TabIndex = 8
        '
        'txtPort_NT
        '
        Me.txtPort_NT.Location = New System.Drawing.Point(132, 52)
        Me.txtPort_NT.MaxLength = 5
        Me.txtPort_NT.Name = "txtPort_NT"
        Me.txtPort_NT.Size = New System.Drawing.Size(211, 20)
        Me.txtPort_NT.TabIndex = 5
        '
        'lblservername
        '
        Me.lblservername.AutoSize = True
        Me.lblservername.Location = New System.Drawing.Point(15, 26)
        Me.lblservername.Name = "lblservername"
        Me.lblservername.Size = New System.Drawing.Size(62, 13)
        Me.lblservername.TabIndex = 33
        Me.lblservername.Text = "servername"
        '
        'lblport
        '
        Me.lblport.AutoSize = True
        Me.lblport.Location = New System.Drawing.Point(15, 55)
        Me.lblport.Name = "lblport"
        Me.lblport.Size = New System.Drawing.Size(25, 13)
        Me.lblport.TabIndex = 35
        Me.lblport.Text = "port"
        '
        'txtServername_NT
        '
        Me.txtServername_NT.Location = New System.Drawing.Point(132, 23)
        Me.txtServername_NT.MaxLength = 50
        Me.txtServername_NT.Name = "txtServername_NT"
        Me.txtServername_NT.Size = New System.Drawing.Size(211, 20)
        Me.txtServername_NT.TabIndex = 4
        '
        'lblprogress
        '
        Me.lblprogress.AutoSize = True
        Me.lblprogress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprogress.Location = New System.Drawing.Point(52, 287)
        Me.lblprogress.Name = "lblprogress"
        Me.lblprogress.Size = New System.Drawing.Size(62, 16)
        Me.lblprogress.TabIndex = 47
        Me.lblprogress.Text = "progress"
        '
        'cmbcancel
        '
        Me.cmbcancel.Location = New System.Drawing.Point(421, 257)
        Me.cmbcancel.Name = "cmbcancel"
        Me.cmbcancel.Size = New System.Drawing.Size(75, 23)
        Me.cmbcancel.TabIndex = 46
        Me.cmbcancel.Text = "cancel"
        Me.cmbcancel.UseCompatibleTextRendering = True
        Me.cmbcancel.UseVisualStyleBackColor = True
        '
        'pbar_upload
        '
        Me.pbar_upload.Location = New System.Drawing.Point(55, 306)
        Me.pbar_upload.Name = "pbar_upload"
        Me.pbar_upload.Size = New System.Drawing.Size(690, 23)
        Me.pbar_upload.TabIndex = 45
        '
        'txtstatus_NT
        '
        Me.txtstatus_NT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstatus_NT.Location = New System.Drawing.Point(55, 335)
        Me.txtstatus_NT.Multiline = True
        Me.txtstatus_NT.Name = "txtstatus_NT"
        Me.txtstatus_NT.ReadOnly = True
        Me.txtstatus_NT.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtstatus_NT.Size = New System.Drawing.Size(690, 174)
        Me.txtstatus_NT.TabIndex = 44
        '
        'cmbuploadfiles
        '
        Me.cmbuploadfiles.Location = New System.Drawing.Point(290, 257)
        Me.cmbuploadfiles.Name = "cmbuploadfiles"
        Me.cmbuploadfiles.Size = New System.Drawing.Size(110, 23)
        Me.cmbuploadfiles.TabIndex = 43
        Me.cmbuploadfiles.Text = "uploadfiles"
        Me.cmbuploadfiles.UseVisualStyleBackColor = True
        '
        'ts_ddbfile
        '
        Me.ts_ddbfile.AutoToolTip = False
        Me.ts_ddbfile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ts_ddbfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ToolStripSeparator5, Me.QuitToolStripMenuItem})
        Me.ts_ddbfile.Image = CType(resources.GetObject("ts_ddbfile.Image"), System.Drawing.Image)
        Me.ts_ddbfile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_ddbfile.Name = "ts_ddbfile"
        Me.ts_ddbfile.Size = New System.Drawing.Size(34, 22)
        Me.ts_ddbfile.Text = "file"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.SettingsToolStripMenuItem.Text = "settings"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(120, 6)
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        Me.QuitToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.QuitToolStripMenuItem.Text = "exit"
        '
        'tss1
        '
        Me.tss1.Name = "tss1"
        Me.tss1.Size = New System.Drawing.Size(6, 25)
        '
        'ts_ddbproject
        '
        Me.ts_ddbproject.AutoToolTip = False
        Me.ts_ddbproject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ts_ddbproject.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_cboproject_NT, Me.ToolStripSeparator2, Me.ts_addproject, Me.ts_removeproject, Me.ts_renameproject, Me.ts_copyproject, Me.ToolStripSeparator3, Me.ts_openprojectfolder})
        Me.ts_ddbproject.Image = CType(resources.GetObject("ts_ddbproject.Image"), System.Drawing.Image)
        Me.ts_ddbproject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_ddbproject.Name = "ts_ddbproject"
        Me.ts_ddbproject.Size = New System.Drawing.Size(54, 22)
        Me.ts_ddbproject.Text = "project"
        '
        'ts_cboproject_NT
        '
        Me.ts_cboproject_NT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ts_cboproject_NT.Name = "ts_cboproject_NT"
        Me.ts_cboproject_NT.Size = New System.Drawing.Size(130, 21)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'ts_addproject
        '
        Me.ts_addproject.Name = "ts_addproject"
        Me.ts_addproject.Size = New System.Drawing.Size(190, 22)
        Me.ts_addproject.Text = "add"
        '
        'ts_removeproject
        '
        Me.ts_removeproject.Name = "ts_removeproject"
        Me.ts_removeproject.Size = New System.Drawing.Size(190, 22)
        Me.ts_removeproject.Text = "remove"
        '
        'ts_renameproject
        '
        Me.ts_renameproject.Name = "ts_renameproject"
        Me.ts_renameproject.Size = New System.Drawing.Size(190, 22)
        Me.ts_renameproject.Text = "rename"
        '
        'ts_copyproject
        '
        Me.ts_copyproject.Name = "ts_copyproject"
        Me.ts_copyproject.Size = New System.Drawing.Size(190, 22)
        Me.ts_copyproject.Text = "copy"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(187, 6)
        '
        'ts_openprojectfolder
        '
        Me.ts_openprojectfolder.Name = "ts_openprojectfolder"
        Me.ts_openprojectfolder.Size = New System.Drawing.Size(190, 22)
        Me.ts_openprojectfolder.Text = "open projectfolder"
        '
        'tss2
        '
        Me.tss2.Name = "tss2"
        Me.tss2.Size = New System.Drawing.Size(6, 25)
        '
        'ts_ddblang
        '
        Me.ts_ddblang.AutoToolTip = False
        Me.ts_ddblang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ts_ddblang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_AddLang, Me.ts_removeLang, Me.ts_renamelang, Me.ts_changeorderlang, Me.ToolStripSeparator6, Me.ts_createlang})
        Me.ts_ddblang.Image = CType(resources.GetObject("ts_ddblang.Image"), System.Drawing.Image)
        Me.ts_ddblang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ts_ddblang.Name = "ts_ddblang"
        Me.ts_ddblang.Size = New System.Drawing.Size(64, 22)
        Me.ts_ddblang.Text = "language"
        '
        'ts_AddLang
        '
        Me.ts_AddLang.Name = "ts_AddLang"
        Me.ts_AddLang.Size = New System.Drawing.Size(163, 22)
        Me.ts_AddLang.Text = "add"
        '
        'ts_removeLang
        '
        Me.ts_removeLang.Name = "ts_removeLang"
        Me.ts_removeLang.Size = New System.Drawing.Size(163, 22)
        Me.ts_removeLang.Text = "remove"
        '
        'ts_renamelang
        '
        Me.ts_renamelang.Name = "ts_renamelang"
        Me.ts_renamelang.Size = New System.Drawing.Size(163, 22)
        Me.ts_renamelang.Text = "rename"
        '
        'ts_changeorderlang
        '
        Me.ts_changeorderlang.Name = "ts_changeorderlang"
        Me.ts_changeorderlang.Size = New System.Drawing.Size(163, 22)
        Me.ts_changeorderlang.Text = "change order"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(160, 6)
        '
        'ts_createlang
        '
        Me.ts_createlang.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ts_createlang.Name = "ts_createlang"
        Me.ts_createlang.Size = New System.Drawing.Size(163, 22)
        Me.ts_createlang.Text = "create language"
        '
        'ts_cbolang_NT
        '
        Me.ts_cbolang_NT.AutoToolTip = True
        Me.ts_cbolang_NT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ts_cbolang_NT.Items.AddRange(New Object() {"sdfsdf", "dsf", "", "sdf", "sdf", "sd", "fsd", "fsdf"})
        Me.ts_cbolang_NT.Name = "ts_cbolang_NT"
        Me.ts_cbolang_NT.Size = New System.Drawing.Size(121, 25)
        '
        'tss3
        '
        Me.tss3.Name = "tss3"
        Me.tss3.Size = New System.Drawing.Size(6, 25)
        '
        'tssbpreview
        '
        Me.tssbpreview.AutoToolTip = False
        Me.tssbpreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssbpreview.Image = CType(resources.GetObject("tssbpreview.Image"), System.Drawing.Image)
        Me.tssbpreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssbpreview.Name = "tssbpreview"
        Me.tssbpreview.Size = New System.Drawing.Size(61, 22)
        Me.tssbpreview.Text = "preview"
        '
        'tss4
        '
        Me.tss4.Name = "tss4"
        Me.tss4.Size = New System.Drawing.Size(6, 25)
        '
        'tsddbhelp_NT
        '
        Me.tsddbhelp_NT.AutoToolTip = False
        Me.tsddbhelp_NT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsddbhelp_NT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Help, Me.ts_checkVersion, Me.ToolStripSeparator7, Me.ts_Info})
        Me.tsddbhelp_NT.Image = CType(resources.GetObject("tsddbhelp_NT.Image"), System.Drawing.Image)
        Me.tsddbhelp_NT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddbhelp_NT.Name = "tsddbhelp_NT"
        Me.tsddbhelp_NT.ShowDropDownArrow = False
        Me.tsddbhelp_NT.Size = New System.Drawing.Size(16, 22)
        Me.tsddbhelp_NT.Text = "?"
        '
        'ts_Help
        '
        Me.ts_Help.Name = "ts_Help"
        Me.ts_Help.Size = New System.Drawing.Size(200, 22)
        Me.ts_Help.Text = "help"
        '
        'ts_checkVersion
        '
        Me.ts_checkVersion.Name = "ts_checkVersion"
        Me.ts_checkVersion.Size = New System.Drawing.Size(200, 22)
        Me.ts_checkVersion.Text = "check for newer version"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(197, 6)
        '
        'ts_Info
        '
        Me.ts_Info.Name = "ts_Info"
        Me.ts_Info.Size = New System.Drawing.Size(200, 22)
        Me.ts_Info.Text = "info"
        '
        'tsmain_NT
        '
        Me.tsmain_NT.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsmain_NT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_ddbfile, Me.tss1, Me.ts_ddbproject, Me.tss2, Me.ts_ddblang, Me.ts_cbolang_NT, Me.tss3, Me.tssbpreview, Me.tss4, Me.tsddbhelp_NT})
        Me.tsmain_NT.Location = New System.Drawing.Point(0, 0)
        Me.tsmain_NT.Name = "tsmain_NT"
        Me.tsmain_NT.Size = New System.Drawing.Size(834, 25)
        Me.tsmain_NT.TabIndex = 36
        Me.tsmain_NT.Text = "ToolStrip1"
        '
        'chksearch
        '
        Me.chksearch.AutoSize = True
        Me.chksearch.Location = New System.Drawing.Point(255, 378)
        Me.chksearch.Name = "chksearch"
        Me.chksearch.Size = New System.Drawing.Size(102, 17)
        Me.chksearch.TabIndex = 108
        Me.chksearch.Text = "search_function"
        Me.chksearch.UseVisualStyleBackColor = True
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 573)
        Me.Controls.Add(Me.tsmain_NT)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmmain"
        Me.Text = "Gallerymanager"
        Me.tabSettings.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Setting1.ResumeLayout(False)
        Me.Setting1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.gbthumbs.ResumeLayout(False)
        Me.gbthumbs.PerformLayout()
        Me.gbgallbg.ResumeLayout(False)
        Me.gbgallbg.PerformLayout()
        Me.Setting2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grbHompage.ResumeLayout(False)
        Me.grbHompage.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PicBoxDesign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGallery.ResumeLayout(False)
        Me.lblfiles.ResumeLayout(False)
        Me.lblfiles.PerformLayout()
        Me.grbrotate.ResumeLayout(False)
        Me.grbresize.ResumeLayout(False)
        Me.grbresize.PerformLayout()
        CType(Me.PicBoxThumb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbGalname.ResumeLayout(False)
        Me.gbGalname.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.Tabhtml.ResumeLayout(False)
        Me.grbindexpage.ResumeLayout(False)
        Me.panHtml.ResumeLayout(False)
        Me.panHtml.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.panfixedsize.ResumeLayout(False)
        Me.panfixedsize.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabFTP.ResumeLayout(False)
        Me.TabFTP.PerformLayout()
        Me.gbconnection.ResumeLayout(False)
        Me.gbconnection.PerformLayout()
        Me.gbserverdata.ResumeLayout(False)
        Me.gbserverdata.PerformLayout()
        Me.tsmain_NT.ResumeLayout(False)
        Me.tsmain_NT.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
