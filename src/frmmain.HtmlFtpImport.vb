' Holds the form's helpers and event handlers for checking numeric input, handling shared files
' and thumbnails, building the HTML start page, managing FTP connections and uploads, and
' importing older projects. Settings pass through Usersettings, keyed by the selected project
' SelProjekt or by a connection name, and this code reads them back by passing an empty string or
' Nothing. Create_index_html builds the page from those settings and Write_HTMLFile saves it. The
' upload walks the project folder recursively over one clsFTP session held in Myftp and checks
' ftpAbort between files. Each import gets a unique project name from AddProject_auto before any
' files are copied.
Option Explicit On
#Region "Imports"
Imports Resample
Imports System.Math
Imports Microsoft
Imports Microsoft.Win32
#End Region

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a text box entry into an integer between Min and Max and shows a message whenever it
    ''' changes the value. Empty text counts as Min. Text that does not parse returns -1, which
    ''' callers treat as "keep the stored value". Numbers outside the range are clamped. With Min
    ''' 100 and Max 3000, "5000" gives 3000, "50" gives 100, "" gives 100 and "abc" gives -1.
    ''' </summary>
    Public Function Input_Integer(ByVal TextboxText As String, ByVal Min As Integer, ByVal Max As Integer) As Integer
        Dim Wert As Integer
        If TextboxText = String.Empty Then TextboxText = Min.ToString
        Try
            ' Integer.Parse fails both on non-numbers and on numbers beyond the Integer range, and
            ' both cases end in -1.
            Wert = Integer.Parse(TextboxText)
        Catch ex As Exception
            MessageBox.Show(Translation.GetTextbyID("0035", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Wert = -1
            Return Wert
        End Try

        If Wert > Max Then
            MessageBox.Show(Translation.GetTextbyID("0036", Max.ToString), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Wert = Max
        ElseIf Wert < Min Then
            MessageBox.Show(Translation.GetTextbyID("0037", Min.ToString), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Wert = Min
        ElseIf Wert < 0 Then
            MessageBox.Show(Translation.GetTextbyID("0035", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Wert = -1
        End If
        Return Wert
    End Function
    ''' <summary>
    ''' Lets the user pick a picture or sound file and copies it into the project's shared folder
    ''' under its lower-cased file name, returning that name for the caller to store. The file
    ''' currently named in ProjConfig is deleted first when the names differ. A file already present
    ''' under the new name is kept and not overwritten. Cancelling returns the current name
    ''' unchanged, so the caller can assign the result in either case.
    ''' </summary>
    Private Function GetShared(ByVal Parameter As Auswahl) As String
        Dim OpenDialog As New OpenFileDialog
        Dim FileDestination As String = String.Empty
        ' Filepath ends in a backslash, so bare file names can be appended to it directly.
        Dim Filepath As String = Usersettings.Projectrootpath("") & "\" & SelProjekt & SharedFolder & "\"
        Dim cpy_Name As String
        Dim Selected_File As String

        Select Case Parameter
            Case Auswahl.Picture
                OpenDialog.Filter = Translation.GetTextbyID("0101", "")
                FileDestination = ProjConfig.Backgroundimage
            Case Auswahl.Sound
                OpenDialog.Filter = Translation.GetTextbyID("0103", "")
                FileDestination = ProjConfig.Sound
        End Select


        OpenDialog.Multiselect = False
        OpenDialog.Title = Translation.GetTextbyText("select file")

        'Kopiert neues PIC in das Shared Verzeichnis
        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Selected_File = OpenDialog.FileName
            ' Because of the lower-casing, picking "Sky.JPG" while "sky.jpg" is stored matches the
            ' stored name: the old file is not deleted, the copy is skipped and "sky.jpg" is
            ' returned.
            cpy_Name = System.IO.Path.GetFileName(Selected_File).ToLower
            Verz_da_erstelle(Filepath, True, False)

            'Alte Datei aus Sharedverzeichnis löschen
            If cpy_Name <> FileDestination And FileDestination <> String.Empty Then
                If System.IO.File.Exists(Filepath & FileDestination) Then System.IO.File.Delete(Filepath & FileDestination)
            End If

            If Not System.IO.File.Exists(Filepath & cpy_Name) Then
                Try
                    My.Computer.FileSystem.CopyFile(Selected_File, Filepath & cpy_Name, True)
                Catch ex As Exception
                    ' After a copy error the message is shown and the new name is still returned.
                    MessageBox.Show(Translation.GetTextbyID("0008", cpy_Name), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    'Gibt's die Datei schon im Sharedverzeichnis, wird keiene aktion durchgeführt
                End Try
            End If

        Else
            cpy_Name = FileDestination
        End If
        Return cpy_Name
    End Function
    ''' <summary>
    ''' Returns an image's size as "W x H". When no size is known yet, or Replace is set, it loads
    ''' the file and registers a thumbnail through Add2ImgLstThumbs. ThumbList.ImageSize supplies a
    ''' cached size, and an empty result triggers loading. Video files are mapped to the PicFLV
    ''' image in the shared folder and skip the cache, so they are loaded on every call and always
    ''' report "N/A". A file that cannot be loaded also gives "N/A".
    ''' </summary>
    Private Function MadeThumbnail_getSize(ByVal FilePath As String, Optional ByVal Replace As Boolean = False) As String
        Dim Thumb As Bitmap = Nothing
        Dim Size As String = String.Empty

        If FilePath.EndsWith(".flv") Then
            FilePath = Usersettings.Projectrootpath("") & "\" & SelProjekt & SharedFolder & "\" & PicFLV
        Else
            Size = ThumbList.ImageSize(FilePath)
        End If

        If Size = String.Empty Or Replace Then
            Try
                Thumb = New Bitmap(SystemPath(FilePath))
                ' Format with an empty pattern returns the text as built, for example "800 x 600".
                Size = Format(Thumb.Width & " x " & Thumb.Height, "")
                Add2ImgLstThumbs(Thumb, FilePath, Size, Replace)
                ' The bitmap is disposed as soon as Add2ImgLstThumbs returns, so that method must
                ' take what it needs from it during the call.
                Thumb.Dispose()

            Catch ex As Exception
            End Try
            If Size = String.Empty Or FilePath.EndsWith(PicFLV) Then Size = "N/A"
        End If
        Return Size
    End Function
    ''' <summary>
    ''' Looks up a thumbnail in ThumbList by its full path. A path with no entry, including one
    ''' never passed through MadeThumbnail_getSize, gets the keinbild resource image.
    ''' </summary>
    Private Function GetThumbnail(ByVal Filename As String) As Bitmap

        ' Uses the same path mapping as MadeThumbnail_getSize, so video files find the thumbnail
        ' stored under the PicFLV path.
        If Filename.EndsWith(".flv") Then Filename = Usersettings.Projectrootpath("") & "\" & SelProjekt & SharedFolder & "\" & PicFLV

        If ThumbList.ContainsKey(Filename) Then
            Return ThumbList.Item(Filename)
        Else
            Return My.Resources.keinbild
        End If

    End Function

    ''' <summary>
    ''' Reads the Path value from the current user's Projectshared key. A missing key makes
    ''' OpenSubKey return Nothing, and that case or a missing value ends in the catch, so the result
    ''' is then an empty string.
    ''' </summary>
    Public Function Get_R1_Gallerypath() As String
        Dim R1_Projectpath As String = String.Empty
        Try
            R1_Projectpath = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\Gallerymanager\Projectshared").GetValue("Path").ToString
        Catch ex As Exception
        End Try

        Return R1_Projectpath
    End Function
    ''' <summary>
    ''' Reads DisplayVersion from the uninstall entry of either the full or the freeware install,
    ''' chosen by Fullversion. GetValue returns Nothing when the key is absent, and ToString on it
    ''' throws into the catch. A missing key or an access error therefore gives an empty string, and
    ''' a missing value gives the empty default.
    ''' </summary>
    Private Function Get_InstallerVersion(ByVal Fullversion As Boolean) As String
        Dim Path As String
        Dim Version As String

        If Fullversion Then
            Path = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Gallerymanager"
        Else
            Path = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Gallerymanager Freeware"
        End If

        Try
            Version = My.Computer.Registry.GetValue(Path, "DisplayVersion", String.Empty).ToString
        Catch ex As Exception
            Version = String.Empty
        End Try

        Return Version
    End Function
    ''' <summary>
    ''' Same lookup as Get_InstallerVersion but reads HelpLink, with the same empty-string result
    ''' when nothing is found.
    ''' </summary>
    Private Function Get_SupportUrl(ByVal Fullversion As Boolean) As String
        Dim Url As String
        Dim Path As String

        If Fullversion Then
            Path = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Gallerymanager"
        Else
            Path = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\Gallerymanager Freeware"
        End If

        Try
            Url = My.Computer.Registry.GetValue(Path, "HelpLink", String.Empty).ToString
        Catch ex As Exception
            Url = String.Empty
        End Try

        Return Url
    End Function

#Region "HTML start page"
    ''' <summary>
    ''' Both option buttons share this handler. It always stores the state of the True button as
    ''' "True" or "False", so the stored value is the same whichever button raised the event.
    ''' </summary>
    Private Sub optcreateSP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optcreateSP_True.CheckedChanged, optcreateSP_False.CheckedChanged
        Usersettings.Html_create(SelProjekt, optcreateSP_True.Checked.ToString)
    End Sub

    Private Sub chklsthtmlfilename_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles chklsthtmlfilename.Leave
        ' Stores a copy of the checked file names when focus leaves the list, not on each check,
        ' so Create_Html sees the set as it was at that moment.
        Usersettings.Html_Filenames(SelProjekt, New ArrayList(chklsthtmlfilename.CheckedItems))
    End Sub

    Private Sub txttitleofhomepage_NT_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txttitleofhomepage_NT.TextChanged
        ' The title is saved on every keystroke, so it needs no separate save step.
        Usersettings.Html_Titel(SelProjekt, txttitleofhomepage_NT.Text)
    End Sub

    ''' <summary>
    ''' Stored as "#RRGGBB", the form HexToSysColor_html reads.
    ''' </summary>
    Private Sub cmbhtmlbackcol_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbhtmlbackcol.Click
        ' ShowColorPicker starts from the button's current colour. The button's BackColor then
        ' holds the chosen colour, which is the value converted and stored.
        cmbhtmlbackcol.BackColor = ShowColorPicker(cmbhtmlbackcol.BackColor)
        Usersettings.Html_Background_Color(SelProjekt, "#" & SysColorToHex(cmbhtmlbackcol.BackColor))
    End Sub

    ' The item order is the one Parameter2form maps: centered, top center, none (top left).
    Private Sub cboflashalignment_NT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboflashalignment_NT.SelectedIndexChanged
        ' An index outside 0 to 2, such as -1 when nothing is selected, stores nothing.
        Select Case cboflashalignment_NT.SelectedIndex
            Case 0
                Usersettings.Html_Flash_Alignment(SelProjekt, clsUserSettings.FlAlignment.Centered)
            Case 1
                Usersettings.Html_Flash_Alignment(SelProjekt, clsUserSettings.FlAlignment.TopCenter)
            Case 2
                Usersettings.Html_Flash_Alignment(SelProjekt, clsUserSettings.FlAlignment.None)
        End Select
    End Sub

    ''' <summary>
    ''' Full size stores "100%" for both sides; fixed size the numbers of the two boxes, an empty
    ''' box taking the smallest size.
    ''' </summary>
    Private Sub Flashsize_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles optfullsize.CheckedChanged, optfixtsize.CheckedChanged, txtgallerywidth_NT.Leave, txtgalleryhight_NT.Leave
        ' Full size returns early, so the width and height boxes are neither checked nor
        ' rewritten.
        If optfullsize.Checked Then
            Usersettings.Html_Flashwidth(SelProjekt, "100%")
            Usersettings.Html_Flashheight(SelProjekt, "100%")
            Exit Sub
        End If

        ' Both boxes are checked on every call, whichever control raised it, and each accepts 100
        ' to 3000. For example, "4000" is stored as 3000 after a message, and "x" leaves the
        ' stored width unchanged.
        Dim Wert As Integer = Input_Integer(txtgallerywidth_NT.Text, 100, 3000)
        If Wert <> -1 Then Usersettings.Html_Flashwidth(SelProjekt, Wert.ToString)
        ' Writing the stored value back shows the clamped number, or restores the previous value
        ' after invalid input.
        txtgallerywidth_NT.Text = Usersettings.Html_Flashwidth(SelProjekt, "")
        Wert = Input_Integer(txtgalleryhight_NT.Text, 100, 3000)
        If Wert <> -1 Then Usersettings.Html_Flashheight(SelProjekt, Wert.ToString)
        txtgalleryhight_NT.Text = Usersettings.Html_Flashheight(SelProjekt, "")
    End Sub
#End Region

    ''' <summary>
    ''' Writes the same start page once for each file name chosen in the list, each into Htmlpfad.
    ''' An empty list writes nothing.
    ''' </summary>
    Private Sub Create_Html(ByVal Htmlpfad As String)
        Dim Files As ArrayList
        Dim i As Integer

        Files = Usersettings.Html_Filenames(SelProjekt, Nothing)
        For i = 0 To Files.Count - 1
            Create_index_html(Htmlpfad & "\" & Files.Item(i).ToString)
        Next i

    End Sub
    ''' <summary>
    ''' Builds the start page from the project's HTML settings: a style block with the background
    ''' colour, an optional wrapper that positions the SWF object, and the object itself pointing at
    ''' the SWF file inside the gallery folder. Width and height feed both the CSS and the object's
    ''' attributes, so in full-size mode they are "100%". The finished text goes to Write_HTMLFile.
    ''' </summary>
    Private Sub Create_index_html(ByVal Filename As String)

        Dim Titel As String = Usersettings.Html_Titel(SelProjekt, "")
        Dim Width As String = Usersettings.Html_Flashwidth(SelProjekt, "")
        Dim Height As String = Usersettings.Html_Flashheight(SelProjekt, "")
        Dim BackgroundColor As String = Usersettings.Html_Background_Color(SelProjekt, "")
        ' Integer.Parse throws if the stored default language is not a whole number.
        Dim DefLanguage As Integer = Integer.Parse(Usersettings.Default_Lang(SelProjekt, ""))
        ' GallFolder without its first character serves as the relative folder in the page's
        ' paths.
        Dim BasePath As String = GallFolder.Remove(0, 1)

        ' For a BasePath of "g", the path begins with "g/" and its query string starts as
        ' "g/:config_".
        Dim Pfad As String = BasePath & "/gallerymanager.swf?" & BasePath & "/:config_"
        Dim Html_start As String
        Dim Html_end As String
        Dim Css As String
        Dim DivStart As String
        Dim DivClose As String
        Dim DivCss As String
        Dim HtmlHead As String
        Dim HtmlText As String
        Dim SharedPath As String

        SharedPath = Replace(SharedFolder.Remove(0, 1), "\", "/")

        ' Language 0 adds nothing. Any other language is appended after a colon, so default
        ' language 2 ends the path in ":config_:2".
        If DefLanguage <> 0 Then
            Pfad = Pfad & ":" & DefLanguage.ToString
        End If

        HtmlHead = String.Empty
        Html_start = String.Empty
        Html_end = String.Empty
        Css = String.Empty
        DivCss = String.Empty
        DivStart = String.Empty
        DivClose = String.Empty

        Html_start = "<style type='text/css'>" & vbNewLine & _
                     "<!--" & vbNewLine

        Html_end = "-->" & vbNewLine & _
                   "</style>" & vbNewLine

        Css = "body {" & vbNewLine & _
              "overflow: auto;" & vbNewLine & _
              "background-color: " & BackgroundColor & ";" & vbNewLine & _
              "color: inherit;" & vbNewLine & _
              "margin-left: 0px;" & vbNewLine & _
              "margin-top: 0px;" & vbNewLine & _
              "margin-right: 0px;" & vbNewLine & _
              "margin-bottom: 0px;" & vbNewLine & _
              "}" & vbNewLine

        ' This reads the form's full-size option directly, not a stored setting, so the page
        ' follows the option's current state.
        If optfullsize.Checked Then
            DivStart = String.Empty
            DivClose = String.Empty
        Else
            ' The stored alignment is read by passing GetAlignment. None matches no case and
            ' leaves both wrappers empty, so the object sits at the top left.
            Select Case Usersettings.Html_Flash_Alignment(SelProjekt, clsUserSettings.FlAlignment.GetAlignment)
                Case clsUserSettings.FlAlignment.Centered
                    ' Positioning the box absolutely at 50% top and 50% left puts its top-left
                    ' corner at the page centre, and negative margins of half its size pull it
                    ' back. An 800 by 600 object gets margin-left -400px and margin-top -300px.
                    DivCss = "#flashposition {" & vbNewLine & _
                                "position: absolute;" & vbNewLine & _
                                "height: " & Height & "px;" & vbNewLine & _
                                "width: " & Width & "px;" & vbNewLine & _
                                "margin-top: -" & str_halb(Height) & "px;" & vbNewLine & _
                                "margin-left: -" & str_halb(Width) & "px;" & vbNewLine & _
                                "top: 50%;" & vbNewLine & _
                                "left: 50%;" & vbNewLine & _
                                "}" & vbNewLine

                    DivStart = "<div id='flashposition'>" & vbNewLine
                    DivClose = "</div>" & vbNewLine

                Case clsUserSettings.FlAlignment.TopCenter
                    DivStart = "<div align='center'>" & vbNewLine
                    DivClose = "</div>" & vbNewLine
            End Select
        End If

        'Schreibt den HTML-Kopf
        HtmlHead = Html_start & Css & DivCss & Html_end
        ' Attributes are written with apostrophes and turned into double quotes before saving. The
        ' meta charset declares ISO-8859-1, alongside the 1252 code page Write_HTMLFile writes
        ' with.
        HtmlText = "<!DOCTYPE HTML PUBLIC '-//W3C//DTD HTML 4.01 Transitional//EN'>" & vbNewLine & _
                   "<html>" & vbNewLine & _
                   "<head>" & vbNewLine & _
                   "<title>" & Titel & "</title>" & vbNewLine & _
                   "<meta http-equiv='Content-Type' content='text/html; charset=iso-8859-1'>" & vbNewLine & _
                   "<meta name='generator' content='GalleryManager " & ProgramVersion & "'>" & vbNewLine & _
                   "<meta name='description' content='Bildergalerie erstellt mit www.bilderseite.example'>" & vbNewLine & _
                   HtmlHead & _
                   "</head>" & vbNewLine & _
                   "<body>" & vbNewLine & _
                   DivStart & _
                   "<object type='application/x-shockwave-flash' " & vbNewLine & _
                   "data='" & Pfad & "' width='" & Width & "' height='" & Height & "'>" & vbNewLine & _
                   "<param name='movie' value='" & Pfad & "'>" & vbNewLine & _
                   "<param name='quality' value='high'>" & vbNewLine & _
                   "<param name='scale' value='exactfit'>" & vbNewLine & _
                   "</object>" & vbNewLine & _
                   DivClose & _
                   "</body>" & vbNewLine & _
                   "</html>"

        ' The replacement covers the whole text, so an apostrophe in the title or colour also
        ' becomes a double quote.
        Write_HTMLFile(Filename, Replace(HtmlText, "'", ControlChars.Quote))

    End Sub
    ''' <summary>
    ''' Writes Inhalt to sFile in code page 1252. Append is False, so any existing file is replaced.
    ''' Errors while opening or writing are shown in a message box and not passed on to the caller.
    ''' </summary>
    Public Sub Write_HTMLFile(ByVal sFile As String, ByVal Inhalt As String)
        Dim HtmlFile As System.IO.StreamWriter
        Try
            HtmlFile = My.Computer.FileSystem.OpenTextFileWriter(sFile, False, System.Text.Encoding.GetEncoding(1252))
            HtmlFile.Write(Inhalt)
            HtmlFile.Close()
        Catch ex As Exception
            MessageBox.Show(Translation.GetTextbyID("0007", ex.Message), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns half of a numeric string, so "600" gives "300" and "601" "300.5" in any culture. Val
    ''' reads leading digits only, so text without them gives "0".
    ''' </summary>
    Private Function str_halb(ByVal Value As String) As String
        ' CInt rounds a fractional reading before halving, so "12.7" becomes 13 and returns "6.5".
        ' "600px" reads as 600.
        Dim Zahl As Integer = CInt(Val(Value))
        Return (Zahl * 0.5).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

#Region "FTP tab"
    ''' <summary>
    ''' Asks for a name, creates the connection with the default port and selects it, which loads
    ''' its fields through the list's SelectedIndexChanged handler. An empty name ends without any
    ''' change. If AddFTPConnection throws, the name is reported and nothing else is stored.
    ''' </summary>
    Private Sub cmbconnetctionadd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbconnetctionadd.Click
        Dim Name As String = Inputdialog.Show(Translation.GetTextbyText("connection name"))
        If Name = String.Empty Then Exit Sub
        Try
            Usersettings.AddFTPConnection(Name)
        Catch ex As Exception
            MessageBox.Show(Translation.GetTextbyID("0021", Name), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The standard FTP port, so Ftpupload always finds a number.
        Usersettings.Ftp_port(Name, "21")
        lstconnection_update(Name)
    End Sub

    ''' <summary>
    ''' Renames the selected connection and reselects it under the new name. An empty or unchanged
    ''' name does nothing, and a failing rename is reported with the new name.
    ''' </summary>
    Private Sub cmbconnectionrename_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbconnectionrename.Click
        If lstconnection_NT.SelectedIndex = -1 Then Exit Sub
        Dim Oldname As String = lstconnection_NT.SelectedItem.ToString
        Dim Name As String = Inputdialog.Show(Translation.GetTextbyText("connection name"), "", Oldname)
        If Name = String.Empty Or Name = Oldname Then Exit Sub
        Try
            Usersettings.RenameFTPConnection(Oldname, Name)
        Catch ex As Exception
            MessageBox.Show(Translation.GetTextbyID("0021", Name), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        lstconnection_update(Name)
    End Sub

    ''' <summary>
    ''' Deletes only after a Yes answer. Passing an empty name to lstconnection_update then selects
    ''' the first remaining connection, or clears the fields when none is left.
    ''' </summary>
    Private Sub cmbconnectiondelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbconnectiondelete.Click
        If lstconnection_NT.SelectedIndex = -1 Then Exit Sub
        If MessageBox.Show(Translation.GetTextbyID("0032"), "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Usersettings.DelFTPConnection(lstconnection_NT.SelectedItem.ToString)
        lstconnection_update(String.Empty)
    End Sub

    ''' <summary>
    ''' Refills the list and selects Selected. A connection that no longer exists falls back to the
    ''' first one. With none at all, the fields are emptied and the server group is disabled.
    ''' </summary>
    Private Sub lstconnection_update(ByVal Selected As String)
        lstconnection_NT.Items.Clear()
        lstconnection_NT.Items.AddRange(Usersettings.GetFTPConnections().ToArray)

        ' The list was just cleared, so no item is selected here unless Selected is found among
        ' the new items.
        lstconnection_NT.SelectedItem = Selected
        If IsNothing(lstconnection_NT.SelectedItem) And lstconnection_NT.Items.Count > 0 Then
            lstconnection_NT.SelectedIndex = 0
        End If
        If lstconnection_NT.Items.Count = 0 Then
            For Each Box As TextBox In New TextBox() {txtServername_NT, txtPort_NT, txtUsername_NT, txtPassword_NT, txttargetfolder_NT}
                Box.Text = String.Empty
            Next
            gbserverdata.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen connection into the fields and records it as the project's selected
    ''' connection. It also re-enables the server group, which lstconnection_update disables when
    ''' the list is empty. Index -1, as while the list is being cleared, is ignored.
    ''' </summary>
    Private Sub lstconnection_NT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstconnection_NT.SelectedIndexChanged
        If lstconnection_NT.SelectedIndex = -1 Then Exit Sub
        Dim Name As String = lstconnection_NT.SelectedItem.ToString
        txtServername_NT.Text = Usersettings.Ftp_server(Name, "")
        txtPort_NT.Text = Usersettings.Ftp_port(Name, "")
        txtUsername_NT.Text = Usersettings.Ftp_Username(Name, "")
        txtPassword_NT.Text = Usersettings.Ftp_Password(Name, "")
        txttargetfolder_NT.Text = Usersettings.Ftp_Srvpath(Name, "")
        Usersettings.Selected_FTP(SelProjekt, Name)
        gbserverdata.Enabled = True
    End Sub

    ''' <summary>
    ''' Leaving any of these four text boxes saves all four to the selected connection. The port has
    ''' its own handler because it is range-checked.
    ''' </summary>
    Private Sub txtServerdata_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtServername_NT.Leave, txtUsername_NT.Leave, txtPassword_NT.Leave, txttargetfolder_NT.Leave
        If lstconnection_NT.SelectedIndex = -1 Then Exit Sub
        Dim Name As String = lstconnection_NT.SelectedItem.ToString
        Usersettings.Ftp_server(Name, txtServername_NT.Text)
        Usersettings.Ftp_Username(Name, txtUsername_NT.Text)
        Usersettings.Ftp_Password(Name, txtPassword_NT.Text)
        Usersettings.Ftp_Srvpath(Name, txttargetfolder_NT.Text)
    End Sub

    ' Ftpupload parses the port, so only a number in the port range is stored.
    Private Sub txtPort_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtPort_NT.Leave
        If lstconnection_NT.SelectedIndex = -1 Then Exit Sub
        Dim Name As String = lstconnection_NT.SelectedItem.ToString
        ' With a range of 1 to 65535, "70000" is stored as 65535 after a message, an empty box as
        ' 1, and "ftp" leaves the stored port as it was.
        Dim Wert As Integer = Input_Integer(txtPort_NT.Text, 1, 65535)
        If Wert <> -1 Then Usersettings.Ftp_port(Name, Wert.ToString)
        txtPort_NT.Text = Usersettings.Ftp_port(Name, "")
    End Sub

    Private Sub cmbuploadfiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbuploadfiles.Click
        If lstconnection_NT.SelectedIndex = -1 Then Exit Sub
        ' The project is saved before the upload, which sends the project folder's files as they
        ' are on disk.
        Save_Project()
        Ftpupload(lstconnection_NT.SelectedItem.ToString)
    End Sub

    Private Sub cmbcancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbcancel.Click
        ' Only sets the flag. Search_uploadfiles sees it at its next file, because its
        ' Application.DoEvents call lets this click run during the upload.
        ftpAbort = True
    End Sub
#End Region

    ''' <summary>
    ''' Uploads the whole project folder over one clsFTP session and reports progress in
    ''' txtstatus_NT and pbar_upload. Connection data comes from the named connection's settings.
    ''' After a successful login, the target folder is entered or created, binary mode is set and
    ''' Search_uploadfiles walks the folder tree. A failed login skips the transfer without an error
    ''' text. An exception from the folder change or the transfer is reported with
    ''' Myftp.MessageString. The Finally block resets the bar and closes the connection whether the
    ''' transfer succeeded or not.
    ''' </summary>
    Private Sub Ftpupload(ByVal SelFTP As String)
        Dim ProjectPath As String
        Dim Ftpservername As String
        Dim FtpPort As Integer
        Dim FtpUsername As String
        Dim FtpPassword As String
        Dim FtpVerzeichnis As String
        Dim pbmax As Integer

        txtstatus_NT.Clear()
        ' DoEvents lets the cleared status box repaint before the blocking work starts.
        Application.DoEvents()
        ' Reset here so that a Cancel click from an earlier run does not stop this one.
        ftpAbort = False

        ProjectPath = Usersettings.Projectrootpath("") & "\" & SelProjekt
        ' pbmax becomes the bar's maximum, and each uploaded file advances the bar by one step
        ' from 1.
        pbmax = GetnumberofFilesinFolder(ProjectPath)

        'Holt die Benutzerdaten aus der config.txt
        Ftpservername = Usersettings.Ftp_server(SelFTP, "")
        ' Integer.Parse needs a numeric port, and the port box's Leave handler only stores
        ' numbers.
        FtpPort = Integer.Parse(Usersettings.Ftp_port(SelFTP, ""))
        FtpUsername = Usersettings.Ftp_Username(SelFTP, "")
        FtpPassword = Usersettings.Ftp_Password(SelFTP, "")
        FtpVerzeichnis = Usersettings.Ftp_Srvpath(SelFTP, "")

        'Initialisert den Progressbar
        pbar_upload.Minimum = 1                                              'Setzt Anfangswert
        pbar_upload.Maximum = pbmax                                          'Setzt Endwert
        pbar_upload.Value = 1                                                'Setzt aktuellen Wert
        pbar_upload.Step = 1

        Myftp = New clsFTP(Ftpservername, FtpVerzeichnis, FtpUsername, FtpPassword, FtpPort)                                                                                                      'FTP Klasse Initialisieren

        txtstatus_NT.AppendText("Die Verbindung zum Server wird hergestellt." + vbNewLine)
        txtstatus_NT.AppendText("Bitte warten ..." + vbNewLine)

        Try
            If Myftp.Login() = True Then
                txtstatus_NT.AppendText("Erfolgreich verbunden" + vbNewLine)
                ' Failing to enter or create the target folder raises an IOException, so the catch
                ' reports it like a transfer failure.
                If ChangeCurrentDirOnFTP(FtpVerzeichnis) = False Then
                    Throw New IO.IOException("Fehler beim Wechseln in oder Erstellen von " & FtpVerzeichnis)
                End If
                ' Dateiübertragung
                Myftp.SetBinaryMode(True)                                            'Setzt auf Binär-Modus
                txtstatus_NT.AppendText("Dateinen werden übertragen ..." + vbNewLine + vbNewLine)
                ' Files go into the target folder entered above, and subfolders are mirrored
                ' relative to it.
                Search_uploadfiles(ProjectPath)                      ' Start des rekursuven Upload's
                txtstatus_NT.AppendText(vbNewLine)
                txtstatus_NT.AppendText("Upload erfolgreich abgeschlossen" + vbNewLine)
            End If
        Catch ex As Exception
            txtstatus_NT.AppendText(Myftp.MessageString + vbNewLine)
            txtstatus_NT.AppendText(ex.Message + vbNewLine)
            txtstatus_NT.AppendText(vbNewLine)
            txtstatus_NT.AppendText("Upload abgebrochen !!!" + vbNewLine)
        Finally
            pbar_upload.Value = 1 'Setzt auf 1, da der max. wert noch nicht erreicht ist und somit eine Animation startet
            Myftp.CloseConnection()                                             'Verbindung trennen
            txtstatus_NT.AppendText(vbNewLine)
            txtstatus_NT.AppendText("Verbindung getrennt" + vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Enters Verzeichnisname on the server, creating it first when the change fails. Returns True
    ''' when the first change works or the folder is created. The result of the change after
    ''' creating does not alter the returned value. Search_uploadfiles calls it with a single folder
    ''' name or "..", and Ftpupload with the configured target path.
    ''' </summary>
    Private Function ChangeCurrentDirOnFTP(ByVal Verzeichnisname As String) As Boolean
        Dim ErfolgsFlag As Boolean = False
        If Myftp.ChangeDirectory(Verzeichnisname) = False Then
            If Myftp.CreateDirectory(Verzeichnisname) Then
                Myftp.ChangeDirectory(Verzeichnisname)
                ErfolgsFlag = True
            End If
        Else
            ErfolgsFlag = True
        End If
        Return ErfolgsFlag
    End Function
    ''' <summary>
    ''' Uploads the files of startdir, then handles each subdirectory: it enters or creates the
    ''' server folder of the same name, recurses, and steps back with "..", so the server tree
    ''' mirrors the local one. Files named preview.html are neither uploaded nor counted on the bar.
    ''' For each file it advances the bar, pumps messages and checks ftpAbort before the upload.
    ''' </summary>
    Private Sub Search_uploadfiles(ByVal startdir As String)
        Dim directory As IO.DirectoryInfo
        Dim dirinfo As IO.DirectoryInfo
        Dim file As IO.FileInfo
        ' ex is typed as InvalidOperationException, so Catch ex below catches only that type.
        ' Other exceptions from the FTP calls pass straight up to Ftpupload.
        Dim ex As InvalidOperationException

        directory = New IO.DirectoryInfo(startdir)
        Try
            ' Alle Dateien hochladen, die sich in diesem Verzeichnis befinden
            For Each file In directory.GetFiles()
                If file.Name = "preview.html" Then Continue For
                txtstatus_NT.AppendText(file.Name + vbNewLine)
                ' Fortschrittsanzeige soll auch aktualisiert werden
                pbar_upload.PerformStep()
                ' nachsehen, ob benutzer Eingaben gemacht hat, also Abbrechen gedrückt wurde
                Application.DoEvents()
                If ftpAbort = True Then
                    Throw New System.InvalidOperationException("Upload manuell abgebrochen")
                End If
                ' Datei hochladen
                Myftp.UploadFile(file.FullName, False)
            Next
            ' Dann: Rekursiver Aufruf für alle Unterverzeichnisse
            For Each dirinfo In directory.GetDirectories()
                ChangeCurrentDirOnFTP(dirinfo.Name)
                Search_uploadfiles(dirinfo.FullName)
                ' wieder ein Verzeichnis höher gehen
                ChangeCurrentDirOnFTP("..")
            Next

        Catch ex
            ' The abort becomes an IOException with the same message. An IOException from a nested
            ' call is not of the caught type, so it passes through the outer levels unchanged and
            ' Ftpupload shows the abort message once.
            Throw New IO.IOException(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a project under Projectname or, when AddProject throws, under numbered variants, and
    ''' returns the name that worked. If "Trip" fails, "Trip(1)" is tried. If that also fails, the
    ''' last three characters are cut and "Trip(2)" follows, and so on. Ten names are tried in all,
    ''' "Trip" through "Trip(9)". If all ten fail, the result is empty after a message.
    ''' </summary>
    Private Function AddProject_auto(ByVal Projectname As String) As String
        Dim Namenszaehler As Integer = 1

        Do While Namenszaehler <= 10
            Try
                Usersettings.AddProject(Projectname)
            Catch ex As Exception

                ' Cutting three characters removes a one-digit suffix such as "(1)". The first
                ' retry has no suffix to cut.
                If Namenszaehler > 1 Then Projectname = Projectname.Substring(0, Projectname.Length - 3)
                Projectname = Projectname & "(" & Namenszaehler & ")"
                Namenszaehler += 1
                Continue Do
            End Try
            ' Reached only when AddProject succeeded.
            Exit Do
        Loop
        If Namenszaehler > 10 Then
            Projectname = String.Empty
            MessageBox.Show(Translation.GetTextbyID("0005", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return Projectname
    End Function

    ''' <summary>
    ''' Imports one project from a folder the user picks, which must hold config.txt. The folder's
    ''' name, made unique by AddProject_auto, becomes the project name. Import_Projektkopieren_R1
    ''' copies and converts the files, and the new project is added to the toolbar list and
    ''' selected.
    ''' </summary>
    Public Sub Import_R1()

        Dim Projectname As String = String.Empty
        Dim Selected_Folder As String = String.Empty
        Dim Folderdlg As New FolderBrowserDialog

        'Auswahl von Projektverzeichnis
        Folderdlg.Description = Translation.GetTextbyID("0050", "")
        ' Cancelling leaves Selected_Folder empty, which ends the import below.
        If Folderdlg.ShowDialog = Windows.Forms.DialogResult.OK Then Selected_Folder = Folderdlg.SelectedPath

        'Importvorgang
        If Selected_Folder = String.Empty Then Exit Sub
        If Not My.Computer.FileSystem.FileExists(Selected_Folder & "\config.txt") Then
            MessageBox.Show(Translation.GetTextbyID("0004", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'Projekt anlegen
            Projectname = My.Computer.FileSystem.GetFileInfo(Selected_Folder).Name
            Projectname = AddProject_auto(Projectname)
            If Projectname = String.Empty Then Exit Sub
            Import_Projektkopieren_R1(Selected_Folder, Projectname)
            ts_cboproject_NT.Items.Add(Projectname)
            ts_cboproject_NT.SelectedItem = Projectname
        End If

    End Sub
    ''' <summary>
    ''' Imports every direct subfolder of ProjectPathSrc that holds config.txt as its own project,
    ''' in the same way as the public Import_R1 but without selecting any of them. A subfolder whose
    ''' name cannot be made unique is skipped.
    ''' </summary>
    Private Sub Import_R1(ByVal ProjectPathSrc As String)
        Dim Projectname As String
        Dim folder As String

        For Each folder In IO.Directory.GetDirectories(ProjectPathSrc)
            If My.Computer.FileSystem.FileExists(folder & "\config.txt") Then
                Projectname = String.Empty
                Projectname = My.Computer.FileSystem.GetFileInfo(folder).Name
                Projectname = AddProject_auto(Projectname)
                If Projectname = String.Empty Then Continue For
                Import_Projektkopieren_R1(folder, Projectname)
                ts_cboproject_NT.Items.Add(Projectname)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Creates the project folder and its gallery subfolder and copies the source folder into the
    ''' gallery folder. clsImport.ImportConfR1 then converts the copied config, using the detected
    ''' button language and its labels. The returned colour and title go into the project's HTML
    ''' settings, and old output files are removed from the gallery folder. If ImportConfR1 throws,
    ''' a message is shown and the copied files stay as they are.
    ''' </summary>
    Private Sub Import_Projektkopieren_R1(ByVal ProjectPathSrc As String, ByVal Projectname As String)

        Dim Projektpfad As String = Usersettings.Projectrootpath("") & "\" & Projectname
        Dim GFolder As String = Projektpfad & GallFolder
        Dim ProjOrdnerOK As Boolean

        ProjOrdnerOK = Verz_da_erstelle(Projektpfad, True, False)
        ' The gallery folder is only set up when the project folder was. CopyDirectory below
        ' overwrites files with the same names.
        If ProjOrdnerOK Then Call Verz_da_erstelle(GFolder, True, False)       'Wenn ProjektFolder OK dann auch den Gallery Ordner anlegen

        'Kopiert das geforderte Projekt
        My.Computer.FileSystem.CopyDirectory(ProjectPathSrc, GFolder, True)

        'Inhalt der config verändern
        Dim Importer As clsImport
        Dim Button_Lang As String
        Dim ImportConfig As String

        'Holt die Lnguage für die Label
        Button_Lang = Detect_Button_Lng()   'Versucht die Sprache anhand der config zu ermitteln
        Importer = New clsImport
        Try
            'Starte The Configfilemodifikation
            ImportConfig = Importer.ImportConfR1(GFolder, Button_Lang, Usersettings.Buttonlabel(Button_Lang, Nothing))
        Catch ex As Exception
            MessageBox.Show(Translation.GetTextbyID("0005", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The result is read as colour and title split at the first "|". "#336699|My pictures"
        ' sets the colour "#336699" and the title "My pictures", and a title may itself contain
        ' "|".
        Dim Ergebnis() As String = Split(ImportConfig, "|", 2)

        If Ergebnis(0) <> String.Empty Then
            ' Only a value starting with "#" is stored as the colour, matching the form the colour
            ' button writes.
            If Ergebnis(0).StartsWith("#") Then Usersettings.Html_Background_Color(Projectname, Ergebnis(0))
        End If

        If Ergebnis(1) <> String.Empty Then Usersettings.Html_Titel(Projectname, Ergebnis(1))

        ' These deletions come after ImportConfR1, which is handed the copied folder. A file that is
        ' not there is skipped.
        Try
            'Löscht die Ausgabedateien
            System.IO.File.Delete(GFolder & "\index.htm")
            System.IO.File.Delete(GFolder & "\index.html")
            System.IO.File.Delete(GFolder & "\gallerymanager.swf")
            System.IO.File.Delete(GFolder & "\config.txt")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Copies a connection from the current user's registry FTP key into a new connection named
    ''' "Imported Connection". On Error sends any failure to the label at the end without a message:
    ''' a missing key, a missing value or a failing AddFTPConnection. Values stored before the
    ''' failure remain. An empty server value imports nothing.
    ''' </summary>
    Private Sub Import_ftp()
        On Error GoTo NoFtpInRegistryFound

        Dim Server As String = String.Empty
        Dim Name As String
        Server = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\Gallerymanager\FTP").GetValue("Server").ToString
        If Server = String.Empty Then Exit Sub
        Name = "Imported Connection"
        Usersettings.AddFTPConnection(Name)

        'Server in das Zielprojekt kopieren
        Usersettings.Ftp_server(Name, Server)
        Usersettings.Ftp_Username(Name, Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\Gallerymanager\FTP").GetValue("User").ToString)
        Usersettings.Ftp_Password(Name, Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\Gallerymanager\FTP").GetValue("Passwort").ToString)
        Usersettings.Ftp_port(Name, Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\Gallerymanager\FTP").GetValue("Port").ToString)
        Usersettings.Ftp_Srvpath(Name, Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\Gallerymanager\FTP").GetValue("Serverpfad").ToString)

NoFtpInRegistryFound:

    End Sub

    ''' <summary>
    ''' Imports a project folder the user picks, which must contain gallerydata\config_0.txt. After
    ''' AddProject_auto finds a free name, Projektkopieren_R2 copies the folder, and the project is
    ''' added to the toolbar list and selected.
    ''' </summary>
    Public Sub Import_R2()

        Dim Projectname As String = String.Empty
        Dim Sel_Project As String = String.Empty
        Dim Folder As New FolderBrowserDialog

        'Auswahl von Projektverzeichnis
        Folder.Description = Translation.GetTextbyID("0054", "")
        If Folder.ShowDialog = Windows.Forms.DialogResult.OK Then Sel_Project = Folder.SelectedPath

        'Importvorgang
        If Sel_Project = String.Empty Then Exit Sub
        If Not My.Computer.FileSystem.FileExists(Sel_Project & "\gallerydata\config_0.txt") Then
            MessageBox.Show(Translation.GetTextbyID("0004", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'Projekt anlegen
            Projectname = My.Computer.FileSystem.GetFileInfo(Sel_Project).Name
            Projectname = AddProject_auto(Projectname)
            If Projectname = String.Empty Then Exit Sub
            Projektkopieren_R2(Sel_Project, Projectname)
            ts_cboproject_NT.Items.Add(Projectname)
            ts_cboproject_NT.SelectedItem = Projectname
        End If

    End Sub
    ''' <summary>
    ''' Copies the whole folder as it is into the new project folder, overwriting files of the same
    ''' name. Unlike the R1 import, nothing is converted or deleted.
    ''' </summary>
    Private Sub Projektkopieren_R2(ByVal ProjectPathSrc As String, ByVal Projectname As String)
        Dim Projektpfad As String

        Projektpfad = Usersettings.Projectrootpath("") & "\" & Projectname
        Verz_da_erstelle(Projektpfad, True, False)
        My.Computer.FileSystem.CopyDirectory(ProjectPathSrc, Projektpfad, True)
    End Sub

    ''' <summary>
    ''' Moves the project root. It asks for a new path until it differs from the current one and
    ''' copies the whole tree there with the shell's progress dialogs. It then switches the setting
    ''' and the open project's config path to the new root and deletes the old tree. A failed or
    ''' cancelled copy ends before any setting changes, so the old location stays in use. A failed
    ''' delete is ignored and leaves the old tree in place.
    ''' </summary>
    Public Sub Change_GalleryPath()
        Dim Oldpath As String
        Dim Newpath As String

        Oldpath = Usersettings.Projectrootpath("")

        Do
            Newpath = dlgProjectrootPath.Show(Oldpath, True)
            ' Choosing the same path shows a message and asks again.
            If Oldpath <> Newpath Then Exit Do
            MessageBox.Show(Translation.GetTextbyID("0055", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Loop

        ' A result of "CANCEL" ends without any change.
        If Newpath = "CANCEL" Then Exit Sub

        Try
            ' UICancelOption.ThrowException turns a cancel in the copy dialog into an exception,
            ' which the catch treats as giving up.
            My.Computer.FileSystem.CopyDirectory(Oldpath, Newpath, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.ThrowException)
        Catch ex As Exception
            Exit Sub
        End Try

        'Benutzerconfig und laufende Config anpassen
        Usersettings.Projectrootpath(Newpath)
        ' ProjConfig is re-pointed so the open project reads and writes under the new root before
        ' the old one is deleted.
        ProjConfig.ConfigPath = Newpath & "\" & SelProjekt & GallFolder

        Try
            My.Computer.FileSystem.DeleteDirectory(Oldpath, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Deletes files in the project's shared folder that nothing refers to. The keep list holds the
    ''' background image and the sound, unless the sound is empty or "no". It also holds the entries
    ''' FindFilename adds from each language's gallery, menu and image texts. DelnotusedFiles
    ''' removes everything else. Nothing happens if there is no shared folder.
    ''' </summary>
    Private Sub DelGarbage()
        Dim Projektpfad As String = Usersettings.Projectrootpath("") & "\" & SelProjekt & SharedFolder
        Dim Ausgeben As ArrayList
        Dim Temp_List As ArrayList
        Dim i As Integer
        Dim curr_Lang As Integer

        If Not My.Computer.FileSystem.DirectoryExists(Projektpfad) Then Exit Sub


        'Anzuzeigende Dateien(Bilder & Hintergundmusik)
        Ausgeben = New ArrayList
        If ProjConfig.Backgroundimage <> String.Empty Then Ausgeben.Add(ProjConfig.Backgroundimage)
        If ProjConfig.Sound <> String.Empty And ProjConfig.Sound <> "no" Then Ausgeben.Add(ProjConfig.Sound)

        'Anzuzeigende Dateien(Thumbnails u. Hauptbilder in allen Sprachen)
        curr_Lang = ProjConfig.LngIndex ' Aktuelle Sprache cachen
        For i = 0 To ProjConfig.Languages.Count - 1
            ProjConfig.LngIndex = i
            Temp_List = ProjConfig.LngTexte.Gallery_text
            FindFilename(Temp_List, Ausgeben)
            Temp_List = ProjConfig.LngTexte.Hp_menutext
            FindFilename(Temp_List, Ausgeben)
            Temp_List = ProjConfig.LngTexte.Image_text
            FindFilename(Temp_List, Ausgeben)
        Next i
        ProjConfig.LngIndex = curr_Lang

        'Löscht alle unbenötigten Dateien aus dem Sharedverzeichnis
        DelnotusedFiles(Ausgeben, Projektpfad)

    End Sub
    ''' <summary>
    ''' Deletes files no longer wanted in the project's gallery folder: videocontrol.swf at its top,
    ''' and the files named by CodedDatei and PicFLV in each folder gallery_1 through gallery_N for
    ''' N galleries. Each deletion is skipped if the file is missing, and its errors are ignored, so
    ''' one failure does not stop the others.
    ''' </summary>
    Private Sub Del_old_files()
        Dim filevideocontrol As String = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder & "\videocontrol.swf"
        Dim Codefile As String
        Dim picfile As String
        Dim Projfolder As String
        Dim gal As Integer

        'Löscht das videoControl
        If System.IO.File.Exists(filevideocontrol) Then
            Try
                My.Computer.FileSystem.DeleteFile(filevideocontrol)
            Catch ex As Exception
            End Try
        End If

        Projfolder = Usersettings.Projectrootpath("") & "\" & SelProjekt & GallFolder

        ' Gallery folders are numbered from 1 up to Gallerys.Count. With no galleries the loop
        ' does not run.
        For gal = 1 To ProjConfig.Gallerys.Count

            Codefile = Projfolder & "\gallery_" & gal.ToString & "\" & CodedDatei
            picfile = Projfolder & "\gallery_" & gal.ToString & "\" & PicFLV

            'Löscht die nicht benötigte Datei
            If System.IO.File.Exists(Codefile) Then
                Try
                    My.Computer.FileSystem.DeleteFile(Codefile)
                Catch ex As Exception
                End Try
            End If

            'Löscht die nicht benötigte Datei
            If System.IO.File.Exists(picfile) Then
                Try
                    My.Computer.FileSystem.DeleteFile(picfile)
                Catch ex As Exception
                End Try
            End If

        Next


    End Sub

End Class
