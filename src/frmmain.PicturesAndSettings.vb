' Form event handlers manage the picture files of the gallery picked in lstGallery_NT and move
' user input into ProjConfig and Usersettings. Each file handler first turns the list selection
' into an index into ProjConfig.Gallerys, mapping it through LstIndex_reverse when galleries are
' shown reversed. It then works on that gallery's ArrayList of file names and its folder
' "gallery_" & (index + 1), and finishes with lsvfiles_update to redraw the list. A gallery slot
' holds either an ArrayList or the text "no" once emptied, so each handler casts the slot inside
' Try. Setting handlers check typed numbers with Input_Integer and write them straight into
' ProjConfig.
Option Explicit On 
Option Strict On

Imports System.IO
Imports System.Drawing.Text
Imports Microsoft.Win32

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    ' Main Configuration Class for Projekt

#Region "       Buttons / CheckBoxes / ComboBoxes /ListViews / Edit Boxes etc "
    '******************************************************************************
    '               Button /  CheckButton /  ComboBox / ListView etc etc
    '      (richtige reihenfolge  Dim / Private / Sub / Funktion - Klicken /Selection etc etc) Datei
    '******************************************************************************

#Region "Änderungen an Pic Dateien"

    ''' <summary>
    ''' Copies the chosen files into the gallery folder and records their names in its file list,
    ''' lowercased and with "&amp;" stripped. It shows a message and stops when no gallery exists,
    ''' and does nothing when no project config is loaded.
    ''' </summary>
    Private Sub cmbFileNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbFileNew.Click
        Dim Pfad, iBitmap As String
        Dim Filelist As ArrayList
        If IsNothing(ProjConfig) Then Exit Sub
        If ProjConfig.Gallerys.Count = 0 Then
            MessageBox.Show(Translation.GetTextbyID("0039"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        ' The list may show galleries in reverse order; di must be the position in
        ' ProjConfig.Gallerys, not the visible row.
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If

        ' Several files can be picked at once; each one is handled in the loop below.
        Dim OpenDialog As OpenFileDialog = New OpenFileDialog
        OpenDialog.Filter = Translation.GetTextbyID("0102")
        OpenDialog.Multiselect = True
        OpenDialog.Title = Translation.GetTextbyText("select file")
        If OpenDialog.ShowDialog() = DialogResult.OK Then

            Dim Filepaths As String() = OpenDialog.FileNames

            ' A slot that cmbFileDel_Click emptied holds the text "no", so the cast fails; the
            ' slot is then replaced in place with a new empty list, keeping later galleries at
            ' their indices.
            Try
                Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
            Catch ex As InvalidCastException
                Filelist = New ArrayList
                ProjConfig.Gallerys.RemoveAt(di)
                ProjConfig.Gallerys.Insert(di, Filelist)
            End Try

            ' Without registration no file is added once the list already holds 15 entries; files
            ' added earlier in the same loop count toward that limit.
            For Each iBitmap In Filepaths
                ' tesfile bis 15 files : für die free version!!!!!!
                If Register.IsRegistered Then
                Else
                    If Filelist.Count > 14 Then
                        MessageBox.Show(Translation.GetTextbyID("0052"), "Gallerymanager Freeware Limit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit For
                    End If
                End If
                ' Names are stored lowercased, which lets later checks such as EndsWith(".jpg")
                ' match without ignoring case.
                Dim newiBitmap As String = Path.GetFileName(iBitmap).ToLower
                newiBitmap = newiBitmap.Replace("&", vbNullString)

                ' prüfen ob Datei schon vorhanden
                newiBitmap = Picdoppel(newiBitmap, Filelist)

                ' ziel pfad
                Pfad = Usersettings.Projectrootpath & "\" & SelProjekt & GallFolder & "\gallery_" & di + 1
                ' VB evaluates + before &, so "gallery_" & di + 1 yields "gallery_1" for di = 0,
                ' and "gallery_3" for di = 2.
                Dim strTarget As String = Pfad & "\" & newiBitmap
                ' Copy_flv_files is called once for every .flv file in the selection.
                If Path.GetExtension(iBitmap).ToLower = ".flv" Then
                    Copy_flv_files()
                End If

                ' Pic_Reverse holds "True" or "False" text, written by
                ' optpicreverse_CheckedChanged; when True, new names go to the front of the list
                ' instead of the end.
                If Boolean.Parse(Usersettings.Pic_Reverse(SelProjekt)) Then
                    Filelist.Insert(0, newiBitmap)
                Else
                    Filelist.Add(newiBitmap)
                End If

                ' The name is added before the copy so a failed copy can take it out again; when
                ' the source already is the target file, nothing is copied and the name stays
                ' listed.
                If iBitmap <> strTarget Then

                    ' Datei kopieren
                    Try
                        My.Computer.FileSystem.CopyFile(iBitmap, strTarget, True)
                    Catch ex As Exception
                        ' Remove drops the first equal entry, which is the one just added unless
                        ' Picdoppel returned a name already present.
                        Filelist.Remove(newiBitmap)
                        MessageBox.Show(Translation.GetTextbyID("0008", newiBitmap), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If
            Next

            webbtxtpreview.DocumentText = String.Empty

            '*** Listview updaten ***
            Dim selIndex As Integer
            ' The selection goes to where the new files landed: index 0 for front insertion, the
            ' last index otherwise.
            If Boolean.Parse(Usersettings.Pic_Reverse(SelProjekt)) Then
                selIndex = 0
            Else
                selIndex = Filelist.Count - 1
            End If
            lsvfiles_update(selIndex)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected files from disk and from the gallery list, and drops their cached
    ''' thumbnails.
    ''' </summary>
    Private Sub cmbFileDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbFileDel.Click
        If lsvfiles.SelectedIndices.Count = 0 Then Exit Sub

        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If

        Dim Filelist As ArrayList
        Dim iBitmap, Pfad As String
        Dim liscon As Integer
        Try
            ' A slot holding "no" has no files, so the list view is simply cleared.
            Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
        Catch ex As Exception
            lsvfiles.Items.Clear()
            Exit Sub
        End Try

        ' Names are gathered first because removing entries while walking SelectedIndices would
        ' shift later indices onto the wrong files.
        Dim delfiles As New Queue()

        ' Pfad gallery file
        Pfad = Usersettings.Projectrootpath & "\" & SelProjekt & GallFolder & "\gallery_" & di + 1

        ' File aus filelist entfernen
        For Each liscon In lsvfiles.SelectedIndices
            iBitmap = Filelist.Item(liscon).ToString
            delfiles.Enqueue(iBitmap)
        Next

        Dim EntryComplPath As String
        ' Each name is looked up again with IndexOf, so earlier removals in this loop do not
        ' affect which entry goes.
        For Each iBitmap In delfiles
            EntryComplPath = Pfad & "\" & iBitmap
            Try
                My.Computer.FileSystem.DeleteFile(EntryComplPath)
            Catch ex As Exception
                ' Only a failure whose Source is "mscorlib" shows a message and ends the loop,
                ' leaving that entry and the rest in the list; failures from any other source fall
                ' through and the entry is still removed.
                If ex.Source = "mscorlib" Then
                    MessageBox.Show(Translation.GetTextbyID("0056", iBitmap), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit For
                End If
            End Try
            'File aus ListArray entfernen
            Filelist.RemoveAt(Filelist.IndexOf(iBitmap))
            ' Thumbnails are cached under the full file path, the same key that rename and
            ' resample use.
            ThumbList.RemoveByKey(EntryComplPath)
        Next

        ' Filename aus array entfernen
        If Filelist.Count = 0 Then
            ' An emptied gallery gets the "no" marker in its slot, which the Try/Catch casts in
            ' the other handlers rely on.
            ProjConfig.Gallerys.RemoveAt(di)
            ProjConfig.Gallerys.Insert(di, "no")
        End If

        ' The preview and thumbnail may still show a deleted file, so both are cleared before the
        ' list is rebuilt.
        webbtxtpreview.DocumentText = String.Empty
        PicBoxThumb.Image = Nothing

        '*** Listview updaten ***
        lsvfiles_update(0)
    End Sub

    ''' <summary>
    ''' Renames a file after its label is edited in the list view, then moves its per-language
    ''' descriptions and its thumbnail key to the new name.
    ''' </summary>
    Private Sub lsvfiles_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lsvfiles.AfterLabelEdit
        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If

        Dim Filelist As ArrayList
        Try
            Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
        Catch ex As Exception
            Exit Sub
        End Try

        '    ' filemane setting update to Clsproperty
        If e.Label = String.Empty Or Filelist.Item(e.Item).ToString = e.Label Then
            ' An empty label or an unchanged name cancels the edit, so the view keeps the old text
            ' and no rename takes place.
            e.CancelEdit = True
            Exit Sub
        End If

        Dim newiBitmap As String
        ' The same "&" stripping as for new files is applied, followed by AdjustPath on the typed
        ' name.
        newiBitmap = e.Label.Replace("&", vbNullString)
        newiBitmap = Help_Method.AdjustPath(newiBitmap)

        ' ist der neue Name je in filelist schon vorhanden
        If Filelist.Contains(newiBitmap) Then
            e.CancelEdit = True
            MessageBox.Show(Translation.GetTextbyID("0033", newiBitmap), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            lsvfiles_update(e.Item)
            Exit Sub
        End If

        ' datei umbenennen
        Try
            ' RenameFile takes the bare new name and keeps the file in the same folder; on failure
            ' the edit is cancelled and the list keeps the old name.
            My.Computer.FileSystem.RenameFile(Usersettings.Projectrootpath & "\" & SelProjekt & GallFolder & "\gallery_" & di + 1 & "\" & Filelist.Item(e.Item).ToString, newiBitmap)
        Catch
            MessageBox.Show(Translation.GetTextbyID("0053", Filelist.Item(e.Item).ToString), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            e.CancelEdit = True
            lsvfiles_update(e.Item)
            Exit Sub
        End Try

        ' File in new array ersetzen oder Delete array
        Dim z, c As Integer
        Dim txt, complpath, newcompl, ext As String

        ' Delete array von alter datei
        ext = Usersettings.Projectrootpath & "\" & SelProjekt & GallFolder & "\gallery_" & di + 1 & "\"
        ' Both full paths are built before the list entry is overwritten below, since complpath
        ' still needs the old name.
        newcompl = ext & newiBitmap
        complpath = ext & Filelist.Item(e.Item).ToString

        '# Textfile umschreiben
        ' aktuelle index speichern
        c = ProjConfig.LngIndex
        ' Alle Sprachen wieter geben
        For z = 0 To ProjConfig.Languages.Count - 1

            ' GetPictext, DelPictext and SetPictext act on the current LngIndex, so each language
            ' is selected in turn; the saved index c is put back after the loop so the editor
            ' stays on its language.
            ProjConfig.LngIndex = z
            txt = ProjConfig.GetPictext(Filelist.Item(e.Item).ToString)
            ProjConfig.DelPictext(Filelist.Item(e.Item).ToString)
            ProjConfig.SetPictext(newiBitmap, txt)

        Next
        'original index wieder laden
        ProjConfig.LngIndex = c

        ' The cache key must follow the file, or the next thumbnail lookup for the new path would
        ' miss.
        ThumbList.RenameKey(complpath, newcompl)

        ' The list entry changes last, since every step above reads the old name from
        ' Filelist.Item(e.Item).
        Filelist.Item(e.Item) = newiBitmap

        '*** Listview updaten ***
        lsvfiles_update(e.Item)
    End Sub

#End Region

#Region "Description bearbeiten"
    ''' <summary>
    ''' Opens the HTML editor on the description of the one selected file and stores the result for
    ''' the current language.
    ''' </summary>
    Private Sub cmbFileDesc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbFileDesc.Click
        If lsvfiles.SelectedIndices.Count <> 1 Then
            MessageBox.Show(Translation.GetTextbyID("0024"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        webbtxtpreview.DocumentText = String.Empty

        Dim HtmlEdit As HtmlEdit = New HtmlEdit
        HtmlEdit.RootPath = Usersettings.Projectrootpath & "\" & SelProjekt
        HtmlEdit.SharedPath = SharedFolder
        HtmlEdit.Caption = Translation.GetTextbyText("description")
        ' Descriptions are keyed by the file name as shown in the list view, the same name that
        ' Filelist holds.
        HtmlEdit.Edittext = ProjConfig.GetPictext(lsvfiles.SelectedItems(0).Text).ToString
        If HtmlEdit.ShowDialog(Me) = DialogResult.OK Then
            ' The old text is always deleted; new text is stored only when non-empty, so clearing
            ' the editor removes the description entirely.
            ProjConfig.DelPictext(lsvfiles.SelectedItems(0).Text)

            If HtmlEdit.Edittext <> String.Empty Then
                ProjConfig.SetPictext(lsvfiles.SelectedItems(0).Text, HtmlEdit.Edittext)
            End If
            ' The selection handler is called directly to redraw the preview with the new text.
            lsvfiles_SelectedIndexChanged(lsvfiles, EventArgs.Empty)
        End If
    End Sub
#End Region

    ' tasten abfrage
    Private Sub lsvfiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lsvfiles.KeyDown
        'select all items
        ' KeyCode, not KeyValue: on Mono KeyValue carries the Ctrl bit too.
        If e.Control AndAlso e.KeyCode = Keys.A Then
            ' Ctrl+A selects every item by setting Selected on each one.
            Dim li As ListViewItem
            For Each li In lsvfiles.Items
                li.Selected = True
            Next
        End If

        'datei löschen
        If e.KeyValue = Keys.Delete Then
            ' The delete handler ignores its arguments, so Nothing for both is enough.
            cmbFileDel_Click(Nothing, Nothing)
        End If
    End Sub

#Region "Verschieben"
    ''' <summary>
    ''' Moves the selected files to the top of the list; the up, down and bottom handlers below
    ''' follow the same steps with another Direction.
    ''' </summary>
    Private Sub cmbFileTop_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFileTop_NT.Click
        If lsvfiles.Items.Count <= 1 Then Exit Sub
        webbtxtpreview.DocumentText = String.Empty
        PicBoxThumb.Image = Nothing

        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If
        Dim Filelist As ArrayList
        Dim selIndizes As ArrayList

        Try
            Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
        Catch ex As Exception
            Exit Sub
        End Try

        ' ArrayItemsOrder reorders Filelist and returns the new indices of the moved files, which
        ' lsvfiles_update then selects again.
        selIndizes = ProjConfig.ArrayItemsOrder(Filelist, lsvfiles.SelectedIndices, clsConfig.Direction.moveTop)
        lsvfiles_update(selIndizes)
    End Sub

    Private Sub cmbFileUp_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFileUp_NT.Click
        If lsvfiles.Items.Count <= 1 Then Exit Sub
        webbtxtpreview.DocumentText = String.Empty
        PicBoxThumb.Image = Nothing

        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If
        Dim Filelist As ArrayList
        Dim selIndizes As ArrayList

        Try
            Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
        Catch ex As Exception
            Exit Sub
        End Try

        selIndizes = ProjConfig.ArrayItemsOrder(Filelist, lsvfiles.SelectedIndices, clsConfig.Direction.moveUp)
        lsvfiles_update(selIndizes)
    End Sub

    Private Sub cmbFileDown_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFileDown_NT.Click
        If lsvfiles.Items.Count <= 1 Then Exit Sub
        webbtxtpreview.DocumentText = String.Empty
        PicBoxThumb.Image = Nothing

        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If
        Dim Filelist As ArrayList
        Dim selIndizes As ArrayList

        Try
            Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
        Catch ex As Exception
            Exit Sub
        End Try

        selIndizes = ProjConfig.ArrayItemsOrder(Filelist, lsvfiles.SelectedIndices, clsConfig.Direction.moveDown)
        lsvfiles_update(selIndizes)
    End Sub


    Private Sub cmbFileBot_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFileBot_NT.Click
        If lsvfiles.Items.Count <= 1 Then Exit Sub
        webbtxtpreview.DocumentText = String.Empty
        PicBoxThumb.Image = Nothing

        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If
        Dim Filelist As ArrayList
        Dim selIndizes As ArrayList

        Try
            Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
        Catch ex As Exception
            Exit Sub
        End Try

        selIndizes = ProjConfig.ArrayItemsOrder(Filelist, lsvfiles.SelectedIndices, clsConfig.Direction.moveBottom)
        lsvfiles_update(selIndizes)
    End Sub

#End Region

#Region "Resample Bilder"
    ''' <summary>
    ''' Scales each selected .jpg in place to the height typed in txtheigh_NT, keeping its aspect
    ''' ratio, then rewrites it as JPEG and refreshes its thumbnail.
    ''' </summary>
    Private Sub cmbresample_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbresample.Click
        Dim lisselindex As Integer
        Dim Orginal_Bmap, Resample_Bmap As Drawing.Bitmap
        Dim actwidth, TargetHeight, pgbarmin, pgbarmax As Integer
        Dim start_time As Date
        Dim elapsedTime As TimeSpan
        Dim ShowProgressbar As Boolean = False
        Dim iBitmap As String

        If lsvfiles.SelectedIndices.Count = 0 Then
            MessageBox.Show(Translation.GetTextbyID("0015"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtheigh_NT.Text = String.Empty Then
            MessageBox.Show(Translation.GetTextbyID("0016"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        ' progressbar 
        pgbarmin = 0
        ' One step per selected item plus one final step after the loop; since only .jpg names
        ' advance it, the value cannot pass the maximum.
        pgbarmax = lsvfiles.SelectedIndices.Count + 1
        frmProgressBar.Pgb.Minimum = pgbarmin
        frmProgressBar.Pgb.Maximum = pgbarmax
        frmProgressBar.Pgb.Value = 0

        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If
        Dim Filelist As ArrayList
        Try
            Filelist = CType(ProjConfig.Gallerys(di), ArrayList)
        Catch ex As Exception
            Exit Sub
        End Try

        Dim delfiles As New Queue()
        Orginal_Bmap = Nothing
        Resample_Bmap = Nothing

        ' txtheigh_NT_Leave limits the text to 200..1500 or resets it to 600, so Parse here gets
        ' digits as long as the box was left after editing.
        TargetHeight = Integer.Parse(txtheigh_NT.Text)
        Dim ImagesFullPath As String = Usersettings.Projectrootpath & "\" & SelProjekt & GallFolder & "\gallery_" & di + 1

        ' Non-.jpg files are skipped; the loop variable keeps the last selected index, which is
        ' used for the final list update.
        For Each lisselindex In lsvfiles.SelectedIndices
            iBitmap = Filelist.Item(lisselindex).ToString
            If iBitmap.EndsWith(".jpg") Then
                delfiles.Enqueue(iBitmap)
            End If
        Next

        For Each iBitmap In delfiles
            ' With high quality checked and more than one file, the progress form appears at once,
            ' since the slow path is expected.
            If chkQuality.Checked And (Not ShowProgressbar) And delfiles.Count > 1 Then
                ShowProgressbar = True
                ' anzeige progressbar
                frmProgressBar.Show()
            End If

            ' absetzten progressbar
            frmProgressBar.Pgb.Value += 1
            start_time = Date.Now

            Dim Tempfilename As String = ImagesFullPath & "\" & iBitmap
            If My.Computer.FileSystem.FileExists(Tempfilename) Then
                Try
                    ' read Bitmap
                    Orginal_Bmap = New Drawing.Bitmap(SystemPath(Tempfilename))
                    ' Width follows the height ratio: a 1200x800 picture with target height 600
                    ' gives 600 / 800 * 1200 = 900.
                    actwidth = CInt(TargetHeight / Orginal_Bmap.Size.Height * Orginal_Bmap.Size.Width)

                    ' zu bildern konvertieren
                    Resample_Bmap = pictureedit.PicResample(Orginal_Bmap, actwidth, TargetHeight, chkQuality.Checked)

                    ' The source bitmap is released before the delete below, so its file can be
                    ' removed.
                    Orginal_Bmap.Dispose()
                    MadeThumbnail_getSize(Tempfilename, True)

                    ' delete existing bitmap
                    My.Computer.FileSystem.DeleteFile(Tempfilename)

                    ' store in JEPG file anti blurr
                    pictureedit.JPEGCompression(Resample_Bmap, Tempfilename, Integer.Parse(Usersettings.JPEG_Compression))
                    ' The thumbnail helper runs for the old file before deletion and again for the
                    ' written file, so the cache matches the new content.
                    Resample_Bmap.Dispose()

                    MadeThumbnail_getSize(Tempfilename, True)

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' Dispose is repeated here for the error path; a second Dispose on a Bitmap
                    ' has no further effect.
                    If Orginal_Bmap IsNot Nothing Then Orginal_Bmap.Dispose()
                    If Resample_Bmap IsNot Nothing Then Resample_Bmap.Dispose()
                End Try

                ' zeitmessung
                elapsedTime = Date.Now.Subtract(start_time)
                ' Without quality mode, the progress form appears only once a single file takes
                ' more than 200 ms and more than one file is queued.
                If elapsedTime.TotalMilliseconds > 200 And (Not ShowProgressbar) And delfiles.Count > 1 Then
                    ShowProgressbar = True
                    ' anzeige progressbar
                    frmProgressBar.Show()
                End If
            End If
        Next

        ' The cursor is reset only on this path; the earlier exits return before the wait cursor
        ' is set, except the failed cast.
        Me.Cursor = Cursors.Default

        ' close progresbar
        frmProgressBar.Pgb.Value += 1
        ' The form is closed only if one of the two checks above showed it.
        If ShowProgressbar Then frmProgressBar.Close()

        '*** Listview updaten ***
        lsvfiles_update(lisselindex)

    End Sub
#End Region

    ' rotiert die bilder
    Private Sub cmbRot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRotright.Click, cmbRotleft.Click
        ' Rotates the single selected .jpg by 90 degrees, the direction taken from which button
        ' raised the event, and writes it back to the same path.
        Dim liselectindex As Integer = 0
        PicBoxThumb.Image = Nothing

        ' dialogfenster address's und fileinfos holen
        Dim di As Integer = lstGallery_NT.SelectedIndex
        If ProjConfig.Gallery_reversed Then
            di = Help_Method.LstIndex_reverse(di, lstGallery_NT.Items.Count)
        End If

        ' More than one selected file, or none, makes this handler do nothing.
        If lsvfiles.SelectedIndices.Count = 1 Then
            liselectindex = lsvfiles.Items.IndexOf(lsvfiles.SelectedItems(0))
            Dim iBitmap As String = lsvfiles.SelectedItems(0).Text
            ' Only .jpg is rewritten, since the result is always saved with JPEGCompression.
            If iBitmap.EndsWith(".jpg") = False Then
                MessageBox.Show(Translation.GetTextbyID("0047"), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Dim Tempfilename As String = Usersettings.Projectrootpath & "\" & SelProjekt & GallFolder & "\gallery_" _
                                         & di + 1 & "\" & iBitmap

            Dim Orginal_Bmap, Resample_Bmap As Drawing.Bitmap
            Orginal_Bmap = Nothing
            Resample_Bmap = Nothing

            ' zu bildern konvertieren
            Dim cmbbutton As Button = CType(sender, Button)
            ' Both buttons share this handler, so the sender's Name chooses the direction; a clone
            ' is rotated so the original can be disposed on its own.
            Try
                ' read Bitmap
                Orginal_Bmap = New Drawing.Bitmap(SystemPath(Tempfilename))
                If cmbbutton.Name = "cmbRotleft" Then
                    Resample_Bmap = pictureedit.PicRotateLeft(CType(Orginal_Bmap.Clone, Bitmap))
                Else
                    Resample_Bmap = pictureedit.PicRotateRight(CType(Orginal_Bmap.Clone, Bitmap))
                End If

                ' The source is released before the delete, which frees its file so the path can
                ' be reused.
                Orginal_Bmap.Dispose()

                ' delete existing bitmap
                My.Computer.FileSystem.DeleteFile(Tempfilename)

                ' store in JEPG file anti blurr
                pictureedit.JPEGCompression(Resample_Bmap, Tempfilename, Integer.Parse(Usersettings.JPEG_Compression))
                Resample_Bmap.Dispose()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Orginal_Bmap IsNot Nothing Then Orginal_Bmap.Dispose()
                If Resample_Bmap IsNot Nothing Then Resample_Bmap.Dispose()
            End Try

            ' The thumbnail is rebuilt from the rewritten file and shown at once, then the list
            ' keeps the same row selected.
            MadeThumbnail_getSize(Tempfilename, True)
            ' read
            PicBoxThumb.Image = GetThumbnail(Tempfilename)
            lsvfiles_update(liselectindex)
            Me.Cursor = Cursors.Default

        End If
    End Sub

#End Region

#Region "Bilder Generall"
    ' Height -> Thumbs Breite
    Private Sub txtheigh_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtheigh_NT.Leave
        ' A result of -1 is the rejection value; the box then falls back to 600 instead of a
        ' stored setting, since this height is not kept in ProjConfig.
        Dim value As Integer = Input_Integer(txtheigh_NT.Text, 200, 1500)
        If value = -1 Then
            txtheigh_NT.Text = "600"
        Else
            txtheigh_NT.Text = value.ToString
        End If
    End Sub
#End Region

#Region "CBO / TB etc"
    ' loading effect
    Private Sub cboload_NT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboload_NT.SelectedIndexChanged
        ' The combo box position is stored as the effect number, so the item order must match the
        ' values the config expects.
        ProjConfig.Thumbload_effect = cboload_NT.SelectedIndex
    End Sub


    ' Default Sprache 
    Private Sub cbodefault_lang_NT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbodefault_lang_NT.SelectedIndexChanged
        ' Projectconfig
        Usersettings.Default_Lang(SelProjekt, cbodefault_lang_NT.SelectedIndex.ToString)
    End Sub

    ''' <summary>
    ''' The four common fonts are stored as fallback lists, e.g. "Verdana" becomes "Verdana, Arial,
    ''' Helvetica, sans-serif"; any other font name is stored as it stands.
    ''' </summary>
    Private Sub cbofontface_NT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbofontface_NT.SelectedIndexChanged
        Dim Fontface As String = cbofontface_NT.SelectedItem.ToString

        If Fontface = "Arial" Then
            ProjConfig.Fontface = "Arial, Verdana, Helvetica, _sans"
        ElseIf Fontface = "Times New Roman" Then
            ProjConfig.Fontface = "Times New Roman, _serif"
        ElseIf Fontface = "Verdana" Then
            ProjConfig.Fontface = "Verdana, Arial, Helvetica, sans-serif"
        ElseIf Fontface = "Georgia" Then
            ProjConfig.Fontface = "Georgia, Times New Roman, Times, _serif"
        Else
            ProjConfig.Fontface = cbofontface_NT.SelectedItem.ToString
        End If
    End Sub

    Private Sub cboalignment_NT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboalignment_NT.SelectedIndexChanged
        ' Positions 0, 1 and 2 map to Centered, Tiled and Streched; any other position leaves
        ' Background unchanged.
        Select Case cboalignment_NT.SelectedIndex
            Case 0
                ProjConfig.Background = clsConfig.FLBackground.Centered
            Case 1
                ProjConfig.Background = clsConfig.FLBackground.Tiled
            Case 2
                ProjConfig.Background = clsConfig.FLBackground.Streched
        End Select
    End Sub

    Private Sub txtTsize_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtTsize_NT.Leave
        ' On rejection the box shows the stored Thumbsize again; otherwise the accepted value is
        ' shown and stored. The handlers below repeat this pattern with their own ranges.
        Dim value As Integer = Input_Integer(txtTsize_NT.Text, 10, 300)
        If value = -1 Then
            txtTsize_NT.Text = ProjConfig.Thumbsize.ToString
        Else
            txtTsize_NT.Text = value.ToString
            ProjConfig.Thumbsize = value
        End If
    End Sub

    Private Sub txttumbinL_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txttumbinL_NT.Leave
        Dim value As Integer = Input_Integer(txttumbinL_NT.Text, 1, 10)
        If value = -1 Then
            txttumbinL_NT.Text = ProjConfig.Thumbin1line.ToString
        Else
            txttumbinL_NT.Text = value.ToString
            ProjConfig.Thumbin1line = value
        End If
    End Sub

    Private Sub txtTextwindow_H_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtTextwindow_H_NT.Leave
        Dim value As Integer = Input_Integer(txtTextwindow_H_NT.Text, 50, 1000)
        If value = -1 Then
            txtTextwindow_H_NT.Text = ProjConfig.Textwindow_h.ToString
        Else
            txtTextwindow_H_NT.Text = value.ToString
            ProjConfig.Textwindow_h = value
        End If
    End Sub

    Private Sub txtTextwindow_W_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtTextwindow_W_NT.Leave
        Dim value As Integer = Input_Integer(txtTextwindow_W_NT.Text, 50, 1000)
        If value = -1 Then
            txtTextwindow_W_NT.Text = ProjConfig.Textwindow_w.ToString
        Else
            txtTextwindow_W_NT.Text = value.ToString
            ProjConfig.Textwindow_w = value
        End If
    End Sub

    Private Sub txtfontsize_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtfontsize_NT.Leave
        Dim value As Integer = Input_Integer(txtfontsize_NT.Text, 5, 20)
        If value = -1 Then
            txtfontsize_NT.Text = ProjConfig.Fontsize.ToString
        Else
            txtfontsize_NT.Text = value.ToString
            ProjConfig.Fontsize = value
        End If
    End Sub

    Private Sub txtDescription_h_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtDescription_h_NT.Leave
        ' The ranges differ per field: description height 20..1000, width 50..1000, menu row
        ' counts 1..20 and slide time 1..9.
        Leave_Integer(txtDescription_h_NT, ProjConfig.Description_h, 20, 1000)
    End Sub

    Private Sub txtDescription_w_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtDescription_w_NT.Leave
        Leave_Integer(txtDescription_w_NT, ProjConfig.Description_w, 50, 1000)
    End Sub

    Private Sub txtmenu1_rawcount_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtmenu1_rawcount_NT.Leave
        Leave_Integer(txtmenu1_rawcount_NT, ProjConfig.Menu1_rawcount, 1, 20)
    End Sub

    Private Sub txtmenu2_rawcount_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtmenu2_rawcount_NT.Leave
        Leave_Integer(txtmenu2_rawcount_NT, ProjConfig.Menu2_rawcount, 1, 20)
    End Sub

    Private Sub txtslidetime_NT_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtslidetime_NT.Leave
        Leave_Integer(txtslidetime_NT, ProjConfig.Slidetime, 1, 9)
    End Sub

    ''' <summary>
    ''' As txtTsize_NT_Leave: a rejected entry shows the stored value again, an accepted one
    ''' (clamped to Min..Max) is stored. Value is a ProjConfig property, passed by reference.
    ''' </summary>
    Private Sub Leave_Integer(ByVal Box As TextBox, ByRef Value As Integer, ByVal Min As Integer, ByVal Max As Integer)
        ' Input_Integer returns -1 to reject the text.
        Dim Wert As Integer = Input_Integer(Box.Text, Min, Max)
        ' VB copies a property passed ByRef into a temporary and writes it back after the call, so
        ' the property setter runs even when Value is unchanged.
        If Wert <> -1 Then Value = Wert
        ' The box always shows the value that is kept, whether the new one or the previous one.
        Box.Text = Value.ToString
    End Sub

    Private Sub chkOptions_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkfavorits.CheckedChanged, chkhideborder.CheckedChanged, chknextbutton.CheckedChanged, chkoverview.CheckedChanged, chkpicturedownload.CheckedChanged, chkscrollbutton.CheckedChanged, chksearch.CheckedChanged, chkvideoprev.CheckedChanged
        ' Only the box that changed: Parameter2form sets them one by one.
        Dim Box As CheckBox = CType(sender, CheckBox)
        ' A name not listed here changes nothing, so a new check box needs its own Case as well as
        ' an entry in Handles.
        Select Case Box.Name
            Case "chkfavorits" : ProjConfig.Favorits = Box.Checked
            Case "chkhideborder" : ProjConfig.Hideborder = Box.Checked
            Case "chknextbutton" : ProjConfig.Nextbutton = Box.Checked
            Case "chkoverview" : ProjConfig.Overview = Box.Checked
            Case "chkpicturedownload" : ProjConfig.Picturedownload = Box.Checked
            Case "chkscrollbutton" : ProjConfig.Scrollbutton = Box.Checked
            Case "chksearch" : ProjConfig.Search = Box.Checked
            Case "chkvideoprev" : ProjConfig.Videoprev = Box.Checked
        End Select
    End Sub

    ''' <summary>
    ''' The colours are stored as "0xRRGGBB", the form Parameter2form reads with HexToSysColor.
    ''' </summary>
    Private Sub cmbColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbButtColor.Click, cmbB_m_color.Click, cmbFontColor.Click, cmbFontbackcolor.Click, cmbBackgroundcolor.Click
        ' Five buttons share this handler; each button's BackColor shows its colour, and its Name
        ' selects the property to set.
        Dim Button As Button = CType(sender, Button)
        ' The picker starts from the current colour; its result becomes the new BackColor, whether
        ' or not it changed.
        Button.BackColor = ShowColorPicker(Button.BackColor)
        ' With SysColorToHex giving RRGGBB, pure red is stored as "0xFF0000".
        Dim Farbe As String = "0x" & SysColorToHex(Button.BackColor)
        Select Case Button.Name
            Case "cmbButtColor"
                ProjConfig.Buttoncolor = Farbe
            Case "cmbB_m_color"
                ProjConfig.B_m_color = Farbe
            Case "cmbFontColor"
                ProjConfig.Fontcolor = Farbe
            Case "cmbFontbackcolor"
                ProjConfig.Fontbackcolor = Farbe
            Case "cmbBackgroundcolor"
                ProjConfig.Backgroundcolor = Farbe
        End Select
    End Sub

    Private Sub cboDesign_NT_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDesign_NT.SelectedIndexChanged
        ' LoadProject clears the selection first when the project's design is not in the list.
        If cboDesign_NT.SelectedIndex = -1 Then Exit Sub
        ' Designvorschau runs only for a real selection, never for the cleared state.
        Designvorschau()
    End Sub

    ' Stored as "True" or "False", the text cmbFileNew parses.
    Private Sub optpicreverse_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optpicreverse_True.CheckedChanged, optpicreverse_False.CheckedChanged
        ' Checking one option unchecks the other, so both events fire per toggle; each writes the
        ' state of the True button, giving the same value twice.
        Usersettings.Pic_Reverse(SelProjekt, optpicreverse_True.Checked.ToString)
    End Sub

    Private Sub optgalleryreverse_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optgalleryreverse_True.CheckedChanged, optgalleryreverse_False.CheckedChanged
        ' The guard skips the second event of the pair, because the first one has already updated
        ' ProjConfig.
        If ProjConfig.Gallery_reversed = optgalleryreverse_True.Checked Then Exit Sub
        ProjConfig.Gallery_reversed = optgalleryreverse_True.Checked
        Usersettings.Gallery_Reverse(SelProjekt, optgalleryreverse_True.Checked.ToString)
        ' Reversal changes how list rows map to gallery slots, so the list is rebuilt with the
        ' first row selected.
        lstGallery_update(0)
    End Sub
#End Region

#Region "Shared Options"
    ''' <summary>
    ''' "no" is the marker for no sound, matching the "no" check used when a sound is picked.
    ''' </summary>
    Private Sub cmbsoundEndf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbsoundEndf.Click
        ProjConfig.Sound = "no"
        txtsound_NT.Text = String.Empty
    End Sub

    Private Sub cmbBackgroundimageEntf_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBackgroundimageEntf.Click
        ProjConfig.Backgroundimage = "no"
        txtBackgroundimage_NT.Text = String.Empty
    End Sub

    Private Sub cmbsoundwaehlen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbsoundwaehlen.Click
        ' GetShared yields "no" when nothing is chosen; the box then shows empty text instead of
        ' the marker.
        ProjConfig.Sound = GetShared(Auswahl.Sound)
        If ProjConfig.Sound = "no" Then
            txtsound_NT.Text = String.Empty
        Else
            txtsound_NT.Text = ProjConfig.Sound
        End If
    End Sub

    Private Sub cmbBackgroundimage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBackgroundimage.Click
        ' The box is filled first and then set again by the check below, so "no" is never left
        ' showing.
        ProjConfig.Backgroundimage = GetShared(Auswahl.Picture)
        txtBackgroundimage_NT.Text = ProjConfig.Backgroundimage
        If ProjConfig.Backgroundimage = "no" Then
            txtBackgroundimage_NT.Text = String.Empty
        Else
            txtBackgroundimage_NT.Text = ProjConfig.Backgroundimage
        End If
    End Sub
#End Region

End Class
