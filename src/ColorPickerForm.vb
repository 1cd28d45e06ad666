' A color picker dialog in which red, green and blue trackbars, their text boxes and a palette all
' feed one preview panel. When OK is pressed, the preview's back color becomes selectedColor.
' Trackbar moves update the text boxes, the preview and the RGB label. Text edits go through
' trackbars into the same path. The _Update flag is cleared by mix while it copies the preview
' into the trackbars, so the change handlers exit early instead of recomputing the preview.
Imports System.Drawing.Drawing2D


Public Class ColorPickerForm

    Private _Update As Boolean = True ' false = no update (to avoid a stack overflow)

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        Icon = My.Resources.gm

        frmmain.Translation.RenameControls(Me, True)

    End Sub

    Private Sub colorForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Preview.BackColor = startColor
        ' Fills the RGB label from the starting color before any control is touched.
        Me.names()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        selectedColor = Preview.BackColor
        ' DialogResult is set before Close, so the caller sees OK; Cancel closes without setting
        ' selectedColor.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Public Sub names() 'schreibt den Namen für die Farbe in die Labels
        ' For a preview of (255, 128, 0) the label reads "255, 128, 0".
        lblRgbName.Text = Preview.BackColor.R.ToString & ", " & Preview.BackColor.G.ToString & ", " & Preview.BackColor.B.ToString
    End Sub

    Public Sub mix() 'setzt alle Farbübereinstimmungen   
        ' Assigning trackbar values and text below raises ValueChanged and TextChanged; with the
        ' flag false those handlers return immediately.
        _Update = False
        trbRed.Value = CInt(Preview.BackColor.R)
        trbGreen.Value = CInt(Preview.BackColor.G)
        trbBlue.Value = CInt(Preview.BackColor.B)
        textboxes()
        ' Restored only after all three trackbars and text boxes hold the preview's channels.
        _Update = True
    End Sub

    Public Sub prev_mix()
        Preview.BackColor = Color.FromArgb(trbRed.Value, trbGreen.Value, trbBlue.Value)
        If TabControl.SelectedTab.Name = "TabPage3" Then
            ' The palette's selected entry follows the mixed color only while TabPage3 is shown.
            Pallet.selectedNumber = color_in_pallet(Preview.BackColor)
        End If
    End Sub

    Public Sub textboxes()
        txtRed_NT.Text = trbRed.Value.ToString
        txtBlue_NT.Text = trbBlue.Value.ToString
        txtGreen_NT.Text = trbGreen.Value.ToString
    End Sub

    Public Sub trackbars()
        ' Checked here as well because this method is public and can be called outside the guarded
        ' handlers.
        If Not _Update Then Exit Sub
        Dim i As Integer

        '-R
        i = frmmain.Input_Integer(txtRed_NT.Text, 0, 255)

        ' A result of -1 is taken as rejected input, and the box is reset to the trackbar's
        ' current value.
        If i = -1 Then
            txtRed_NT.Text = trbRed.Value.ToString
        Else
            txtRed_NT.Text = i.ToString
            trbRed.Value = i
        End If

        '-G
        i = frmmain.Input_Integer(txtGreen_NT.Text, 0, 255)

        If i = -1 Then
            txtGreen_NT.Text = trbGreen.Value.ToString
        Else
            txtGreen_NT.Text = i.ToString
            trbGreen.Value = i
        End If

        '-b
        i = frmmain.Input_Integer(txtBlue_NT.Text, 0, 255)

        If i = -1 Then
            txtBlue_NT.Text = trbBlue.Value.ToString
        Else
            txtBlue_NT.Text = i.ToString
            trbBlue.Value = i
        End If

    End Sub

    Private Sub Pallet_selectedChanged() Handles Pallet.selectedChanged
        ' Only the preview and label change here; the trackbars pick up this color through mix
        ' when TabPage3 is selected.
        Preview.BackColor = ColorTranslator.FromHtml(Pallet.selectedName)
        names()
    End Sub

    Private Sub trbRed_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbRed.ValueChanged
        If Not _Update Then Exit Sub
        ' Text boxes are refreshed first; names runs last because it reads the preview set by
        ' prev_mix.
        textboxes()
        prev_mix()
        names()
    End Sub

    Private Sub trbGreen_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbGreen.ValueChanged
        If Not _Update Then Exit Sub
        textboxes()
        prev_mix()
        names()
    End Sub

    Private Sub trbBlue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbBlue.ValueChanged
        If Not _Update Then Exit Sub
        textboxes()
        prev_mix()
        names()
    End Sub

    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        If TabControl.SelectedTab.Name = "TabPage3" Then
            mix()
        End If
    End Sub

    Private Sub Color_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBlue_NT.TextChanged, txtGreen_NT.TextChanged, txtRed_NT.TextChanged
        If Not _Update Then Exit Sub
        ' All three boxes are validated into the trackbars before the preview is rebuilt from
        ' them.
        trackbars()
        prev_mix()
        names()
    End Sub
End Class
