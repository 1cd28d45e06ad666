' Editor for the per-language button label lists kept in frmmain.Usersettings. FillLang fills the
' language list, and selecting a language loads its labels into the listview. After each load,
' SelLang names the language being shown. The Enabled state of cmbubern serves as the
' unsaved-changes flag. A label edit sets it, and then switching languages offers to save the
' labels under the previous language. SaveList writes the listview back, and a new language starts
' as a copy of the selected one's labels.
Imports System.Windows.Forms

Public Class frmlangcreate

    ''' <summary>
    ''' Name of the language whose labels are in the listview; during a selection change it still
    ''' names the previous language, which is what the save prompt needs.
    ''' </summary>
    Private Shadows SelLang As String = String.Empty


    Private Sub frmlangcreate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'translate controls
        frmmain.Translation.RenameControls(Me, True)
        Me.Icon = My.Resources.gm
        Me.CenterToParent()

        'initialize the listview
        lsvButtontext.Columns.Add(frmmain.Translation.GetTextbyText("buttontext"), 160, HorizontalAlignment.Left)

        'fill the lists
        FillLang()

        ' Cleared before selecting the first language so the initial selection does not prompt to
        ' save.
        cmbubern.Enabled = False

        'select the first langauge
        Try
            ' Setting the index raises SelectedIndexChanged, which loads that language's labels.
            lstlang_NT.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub


    Private Sub cmbLoaddefaul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLoaddefault.Click
        frmmain.Usersettings.Reset_Buttonlabels()
        FillLang()

        'select the first language
        Try
            lstlang_NT.SelectedIndex = 0
        Catch ex As Exception

        End Try

        ' Marks the freshly reset labels as unsaved, so the accept button or the next language
        ' switch writes them.
        cmbubern.Enabled = True

    End Sub

    Private Sub frmlangcreate_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    Private Sub cmbdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdel.Click
        If lstlang_NT.SelectedItems.Count = 0 Then
            MessageBox.Show(frmmain.Translation.GetTextbyID("0022", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' FillLang then clears the list, leaving nothing selected while the listview still shows
        ' the removed language's labels.
        frmmain.Usersettings.DelButtonlabel(lstlang_NT.SelectedItem.ToString)
        FillLang()

    End Sub

    Private Sub lstlang_NT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstlang_NT.SelectedIndexChanged
        ' Clearing the list in FillLang also raises this event with no selection; this exit keeps
        ' it from prompting or loading.
        If lstlang_NT.SelectedItems.Count = 0 Then Exit Sub

        'save the previously displayed language
        If cmbubern.Enabled = True Then
            Dim MyAsk As Windows.Forms.DialogResult
            MyAsk = MessageBox.Show(frmmain.Translation.GetTextbyID("0017", SelLang), "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If MyAsk = Windows.Forms.DialogResult.Yes Then
                SaveList(SelLang)
            Else
                cmbubern.Enabled = False
            End If
        End If

        Dim MyNewLang As ArrayList
        ' Called with Nothing, the result is used as the label list; SaveList and cmbnewlang_Click
        ' pass a list to store instead.
        MyNewLang = frmmain.Usersettings.Buttonlabel(lstlang_NT.SelectedItem.ToString, Nothing)

        lsvButtontext.BeginUpdate()
        lsvButtontext.Items.Clear()

        Dim MyLabel As String
        Dim itm As ListViewItem

        For Each MyLabel In MyNewLang
            itm = New ListViewItem(MyLabel)
            lsvButtontext.Items.Add(itm)
        Next

        lsvButtontext.EndUpdate()

        ' Recorded only after the listview is refilled so it names the language now shown.
        SelLang = lstlang_NT.SelectedItem.ToString

    End Sub

    Private Sub cmbubern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbubern.Click
        SaveList(SelLang)
        ' Setting DialogResult closes the modal form, and FormClosing then disposes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmbnewlang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbnewlang.Click

        ' The new language takes the labels of the selected one.
        If lstlang_NT.SelectedItems.Count = 0 Then
            MessageBox.Show(frmmain.Translation.GetTextbyID("0022", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim MyText As String = frmmain.Translation.GetTextbyID("0018", "")
        Dim MyLang As String = Inputdialog.Show(MyText, frmmain.Translation.GetTextbyText("add language"), String.Empty)
        ' An empty answer ends the command without adding anything.
        If MyLang = String.Empty Then Exit Sub

        'save new language
        Try
            ' Any exception shows message 0030 and stops before labels are copied.
            frmmain.Usersettings.AddButtonlabel(MyLang)
        Catch ex As Exception
            MessageBox.Show(frmmain.Translation.GetTextbyID("0030", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        'copy the old language
        Dim LangFrom As String = lstlang_NT.SelectedItem.ToString
        FillLang()

        'fill the list
        Dim MyLangPack As ArrayList
        MyLangPack = frmmain.Usersettings.Buttonlabel(LangFrom, Nothing)
        frmmain.Usersettings.Buttonlabel(MyLang, MyLangPack)

        ' Selecting the new name raises SelectedIndexChanged, which loads the labels just copied.
        lstlang_NT.SelectedItem = MyLang
        cmbubern.Enabled = False

    End Sub

    Private Sub lsvButtontext_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lsvButtontext.AfterLabelEdit
        ' Fires for every finished edit, even one that leaves the text unchanged.
        cmbubern.Enabled = True
    End Sub

    Private Sub FillLang()
        lstlang_NT.Items.Clear()

        'fill the language
        Dim MyAllLanguages As ArrayList = frmmain.Usersettings.GetLanguages
        If MyAllLanguages.Count = 0 Then
            ' This placeholder is then treated as a language name by the selection handler.
            lstlang_NT.Items.Add(frmmain.Translation.GetTextbyText("no language available"))
        Else
            lstlang_NT.Items.AddRange(MyAllLanguages.ToArray)
        End If

    End Sub


    Private Sub SaveList(ByVal Language As String)

        Dim MyLangPack As New ArrayList
        Dim itm As ListViewItem

        For Each itm In lsvButtontext.Items
            ' Labels are stored in listview order.
            MyLangPack.Add(itm.Text)
        Next

        frmmain.Usersettings.Buttonlabel(Language, MyLangPack)
        cmbubern.Enabled = False

    End Sub

End Class
