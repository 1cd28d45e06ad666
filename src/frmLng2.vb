' Window for viewing and reordering the project's language list. Both move buttons pass the
' selected indices and a direction to ProjConfig.ChOrderLng. They then reload the list from
' ProjConfig.Languages, so the display always mirrors the stored order. Finally they select the
' index that ChOrderLng returns. The form disposes itself once it is closed.
Imports Gallerymanager2.clsConfig
Public Class frmLng2

    Private Sub frmLng_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lstBotLng.Items.Clear()
        Me.lstBotLng.Items.AddRange(frmmain.ProjConfig.Languages.ToArray)
        Me.Icon = My.Resources.gm
        Me.CenterToParent()
        frmmain.Translation.RenameControls(Me, True)
        Try
            ' Selecting index 0 throws on an empty list, and the empty Catch lets the form open
            ' with nothing selected.
            Me.lstBotLng.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmblngup_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblngup_NT.Click
        Dim index As Int32
        ' With fewer than two entries there is nothing to reorder.
        If Me.lstBotLng.Items.Count < 2 Then Exit Sub
        Dim Indices As ArrayList = Help_Method.LstSelectedIndices2AL(Me.lstBotLng.SelectedIndices)
        index = frmmain.ProjConfig.ChOrderLng(Indices, Direction.MoveUp)
        ' The list is rebuilt from the config rather than moved in place, which clears any
        ' previous selection, so only the one returned index is selected afterwards.
        Me.lstBotLng.Items.Clear()
        Me.lstBotLng.Items.AddRange(frmmain.ProjConfig.Languages.ToArray)
        Me.lstBotLng.SelectedIndex = index
    End Sub

    Private Sub cmblngdown_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblngdown_NT.Click
        Dim index As Int32
        If Me.lstBotLng.Items.Count < 2 Then Exit Sub
        Dim Indices As ArrayList = Help_Method.LstSelectedIndices2AL(Me.lstBotLng.SelectedIndices)
        ' Same steps as the up button, with the opposite direction.
        index = frmmain.ProjConfig.ChOrderLng(Indices, Direction.MoveDown)
        Me.lstBotLng.Items.Clear()
        Me.lstBotLng.Items.AddRange(frmmain.ProjConfig.Languages.ToArray)
        Me.lstBotLng.SelectedIndex = index

    End Sub

    Private Sub frmLng2_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
End Class
