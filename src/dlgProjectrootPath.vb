''' <summary>
''' Modal dialog that asks the user for a root folder path and hands it back through the shared Show
''' function. Show builds the form with a starting path, shows it modally, reads the protected field
''' after it closes, then disposes it. The field holds the incoming path until the accept button
''' copies the textbox into it, or the cancel button sets it to "CANCEL". WndProc intercepts the
''' window's system close command and shows a message, so the buttons are the intended exits.
''' </summary>
Public Class dlgProjectrootPath
    Protected MyProjectpathroot As String

#Region "form size and close command"
    Private Const WM_SYSCOMMAND As Int32 = &H112
    Private Const SC_CLOSE As Int32 = &HF060
#End Region


    Private Sub dlgProjectrootPath_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.gm
        Me.CenterToScreen()
        ' The constructor runs before Load, so the field already holds the starting path here.
        txtProjectPathroot_NT.Text = MyProjectpathroot
        frmmain.Translation.RenameControls(Me, True)
    End Sub

    Private Sub cmbProjectPathrootCh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSearch.Click
        Dim MyFolderbrowser As New System.Windows.Forms.FolderBrowserDialog

        MyFolderbrowser.Description = frmmain.Translation.GetTextbyText("Set Local Save Path for Gallery")
        If MyFolderbrowser.ShowDialog = DialogResult.OK Then
            txtProjectPathroot_NT.Text = MyFolderbrowser.SelectedPath
        End If

    End Sub

    Public Shared Function Show(ByVal Projectrootpath As String, Optional ByVal Show_cancel As Boolean = False) As String
        Dim MyForm As New dlgProjectrootPath(Projectrootpath, Show_cancel)
        MyForm.ShowDialog()
        ' Callers get the textbox value after accept, the literal "CANCEL" after cancel, or the
        ' unchanged starting path if neither button set the field.
        Show = MyForm.MyProjectpathroot
        MyForm.Dispose()
    End Function

    Public Sub New(ByVal Projectrootpath As String, ByVal Show_cancel As Boolean)
        ' Dieser Aufruf ist für Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        MyProjectpathroot = Projectrootpath
        ' With the cancel button hidden and the system close blocked, accept is the only button
        ' that closes the dialog.
        If Show_cancel = False Then cmbabbrech.Visible = False
    End Sub

    Private Sub cmbubern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbubern.Click
        MyProjectpathroot = Me.txtProjectPathroot_NT.Text
        Me.Close()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The low four bits of wParam are used by the system, so they are masked off before the
        ' comparison; for example, &HF062 And &HFFF0 gives &HF060, which is SC_CLOSE.
        If m.Msg = WM_SYSCOMMAND AndAlso (m.WParam.ToInt64() And &HFFF0) = SC_CLOSE Then
            System.Windows.Forms.MessageBox.Show(frmmain.Translation.GetTextbyID("0049", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub cmbabbrech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbabbrech.Click
        MyProjectpathroot = "CANCEL"
        Me.Close()
    End Sub

End Class
