' A modal text-input dialog. Show builds it with a message, a title that has a default and preset
' text, then shows it, reads Response after it closes and disposes it. Apply accepts only
' non-empty text, Cancel returns an empty string, and closing the window any other way leaves
' Response as Nothing.
Imports System.Windows.Forms


Public Class Inputdialog

    ''' <summary>
    ''' Only the Apply and Cancel buttons set this; Show returns it once ShowDialog has returned.
    ''' </summary>
    Protected Response As String

    Public Sub New(ByVal Message As String, ByVal Title As String, ByVal Defaultmsg As String)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        lblMessage_NT.Text = Message
        If Title = String.Empty Then Title = "Gallerymanager"
        Text = Title
        txtInput_NT.Text = Defaultmsg
    End Sub

    Public Shared Shadows Function Show(ByVal Message As String, Optional ByVal Title As String = "", Optional ByVal Defaultmsg As String = "") As String

        Dim Messagebox As New Inputdialog(Message, Title, Defaultmsg)
        Messagebox.ShowDialog()
        Show = Messagebox.Response

        Messagebox.Dispose()
    End Function

    Private Sub Messagebox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.gm
        Me.CenterToParent()

        frmmain.Translation.RenameControls(Me, False)
        ' Load runs after the constructor has set the default text, so Apply stays disabled until
        ' the user edits the text.
        cmbapply.Enabled = False
    End Sub

    Private Sub cmbcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcancel.Click

        Response = String.Empty
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmbapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbapply.Click
        ' Empty input shows warning text 0042 and keeps the dialog open.
        If txtInput_NT.Text = String.Empty Then
            MessageBox.Show(frmmain.Translation.GetTextbyID("0042", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Response = txtInput_NT.Text

        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub txtInput_NT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_NT.TextChanged
        cmbapply.Enabled = True
    End Sub
End Class
