Public Class Infobox

    Private Sub Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmmain.Translation.RenameControls(Me, False)
        Me.Icon = My.Resources.gm


        Me.CenterToParent()
        Dim txttemp As String = "Gallerymanager" & vbNewLine & vbNewLine & "Das Programm ist urheberrechtlich geschützt." & vbNewLine & "Copyright @ 2007 Erika Beispiel" & vbNewLine & "alle Rechte vorbehalten."
        ' Name and key are appended only for a registered copy; otherwise the text ends after the
        ' rights line.
        If frmmain.Register.IsRegistered Then
            txttemp &= vbNewLine & vbNewLine & "Name: " & frmmain.CommonSettings.Name("") & vbNewLine & "Key: " & frmmain.CommonSettings.Regkey("") & vbNewLine
        End If
        Me.txtInfo.Text = txttemp
        Me.lblversion_NT.Text = "Version: " & frmmain.ProgramVersion
        Me.llblhp.Text = "Homepage: " & "www.photoalbum.example"
        Me.llblemail.Text = "E-Mail: " & "info@photoalbum.example"
    End Sub


    Private Sub Infobox_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clears any selection the info text box has when the form first appears, so the text is
        ' not shown highlighted.
        txtInfo.DeselectAll()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblhp.LinkClicked
        Try
            ' The bare address is left to the shell to resolve. Any exception shows a message box
            ' instead of propagating.
            System.Diagnostics.Process.Start("www.photoalbum.example")
        Catch ex As Exception
            Windows.Forms.MessageBox.Show("Seite konnte nicht angezeigt werden", "Homepage", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub llblemail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblemail.LinkClicked

        Try
            ' The mailto URI opens the default mail client with the subject prefilled.
            Process.Start("mailto:info@photoalbum.example?subject=Gallerymanager")
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(" Das E-Mailprogramm konnte nicht gestartet werden", "E-Mail", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Infobox_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form as soon as it closes, so the instance cannot be shown again
        ' afterwards.
        Me.Dispose()
    End Sub
End Class
