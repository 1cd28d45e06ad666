' Lets the user edit the browser list kept in the user settings as name and path pairs, and set
' its order and its preview browser. Loading fills the list view from the settings. The add,
' remove, up, down and primary buttons change only the list view, and the accept button writes
' everything back. An item counts as primary when it has a third sub-item.
Imports System
Imports System.IO
Imports System.Windows.Forms

Public Class Browserselection


    Private Sub Browserselection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = My.Resources.gm
        CenterToParent()
        frmmain.Translation.RenameControls(Me, True)
        ' Columns are display name, executable path and the primary marker; later handlers read an
        ' item's sub-item count (2 or 3) as its primary state.
        lsvbrowser.Columns.Add(frmmain.Translation.GetTextbyText("name in menu"), 110, HorizontalAlignment.Left)
        lsvbrowser.Columns.Add(frmmain.Translation.GetTextbyText("program"), 230, HorizontalAlignment.Left)
        lsvbrowser.Columns.Add(frmmain.Translation.GetTextbyText("preview"), 70, HorizontalAlignment.Left)
        ' Each stored entry is "name|path", split on the bar. Entries whose executable no longer
        ' exists are skipped, so accepting afterwards drops them from the settings.
        Dim browserlist As ArrayList = frmmain.Usersettings.GetBrowser
        Dim item As String
        Dim lvi As New ListViewItem
        Dim parts() As String
        lsvbrowser.BeginUpdate()
        lsvbrowser.Items.Clear()
        For Each item In browserlist
            parts = Split(item, "|")
            If File.Exists(parts(1)) = True Then
                lvi = New ListViewItem(parts(0))
                lsvbrowser.Items.Add(lvi)
                lvi.SubItems.Add(parts(1))
            End If
        Next
        ' Every loaded item whose name equals the stored preview browser gets the third, primary
        ' sub-item.
        For Each lvi In lsvbrowser.Items
            If lvi.Text = frmmain.Usersettings.PreviewBrowser("") Then lvi.SubItems.Add(frmmain.Translation.GetTextbyText("primary"))
        Next
        lsvbrowser.EndUpdate()
    End Sub

    Private Sub Browserselection_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub cmbBrowseradd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBrowseradd.Click
        Dim location As String
        Dim dlg As New OpenFileDialog
        ' ------------------------------------------------
        ' Dateidialog öffnen
        ' ------------------------------------------------
        dlg.Filter = frmmain.Translation.GetTextbyID("0100", "")
        dlg.Multiselect = False
        dlg.Title = frmmain.Translation.GetTextbyText("choose browser")
        dlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        dlg.RestoreDirectory = True
        If dlg.ShowDialog() = DialogResult.OK Then
            location = dlg.FileName
            ' The product name is used unless it is blank, in which case the file name is used,
            ' e.g. x.exe. iexplore.exe becomes Internet Explorer only when it has a product name.
            ' New items get two sub-items, so they start out not primary.
            Dim prodinfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(location)
            Dim val As String = Trim(prodinfo.ProductName)
            If val = String.Empty Then
                val = System.IO.Path.GetFileName(location)
            ElseIf System.IO.Path.GetFileName(location).ToLower = "iexplore.exe" Then
                val = "Internet Explorer"
            End If

            Dim lvi = New ListViewItem(val)
            lsvbrowser.Items.Add(lvi)
            lvi.SubItems.Add(location)
        End If
    End Sub

    Private Sub cmbremoveBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbremoveBrowser.Click
        If lsvbrowser.SelectedIndices.Count = 0 Then Exit Sub
        ' Only the first selected item goes; if it was primary, no item is primary afterwards.
        lsvbrowser.Items.Remove(lsvbrowser.SelectedItems(0))
    End Sub

    Private Sub cmbubern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbubern.Click
        Dim newliste As New ArrayList
        ' Entries are saved in display order, so the up and down buttons decide the stored order.
        For Each sub_item As ListViewItem In lsvbrowser.Items
            newliste.Add(sub_item.Text & "|" & sub_item.SubItems.Item(1).Text)
        Next
        frmmain.Usersettings.SetBrowser(newliste)
        ' PreviewBrowser is called only for an item carrying the third sub-item; with none marked,
        ' it is not called at all.
        For Each sub_item As ListViewItem In lsvbrowser.Items
            If sub_item.SubItems.Count = 3 Then frmmain.Usersettings.PreviewBrowser(sub_item.Text)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmbbrowserup_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbrowserup_NT.Click
        If lsvbrowser.SelectedIndices.Count = 0 Then Exit Sub
        Dim i As Integer = lsvbrowser.SelectedIndices(0)

        If i = 0 Then Exit Sub
        ' The same item object is removed and reinserted, so its path and primary marker move with
        ' it.
        Dim lvw As ListViewItem = lsvbrowser.Items(i)
        lsvbrowser.Items.RemoveAt(i)
        lsvbrowser.Items.Insert(i - 1, lvw)
    End Sub

    Private Sub cmbbrowserdown_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbrowserdown_NT.Click
        If lsvbrowser.SelectedIndices.Count = 0 Then Exit Sub
        Dim i As Integer = lsvbrowser.SelectedIndices(0)
        If i = lsvbrowser.Items.Count - 1 Then Exit Sub
        Dim lvw As ListViewItem = lsvbrowser.Items(i)
        lsvbrowser.Items.RemoveAt(i)
        lsvbrowser.Items.Insert(i + 1, lvw)
    End Sub

    Private Sub cmbprimarybrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbprimarybrowser.Click
        If lsvbrowser.SelectedIndices.Count = 0 Then Exit Sub
        Dim lvi As ListViewItem
        ' Clearing every marker first keeps at most one primary item.
        For Each lvi In lsvbrowser.Items
            If lvi.SubItems.Count = 3 Then lvi.SubItems.RemoveAt(2)
        Next

        Dim sel As Integer = lsvbrowser.SelectedIndices(0)
        lvi = lsvbrowser.Items(sel)
        lvi.SubItems.Add(frmmain.Translation.GetTextbyText("primary"))

    End Sub

End Class
