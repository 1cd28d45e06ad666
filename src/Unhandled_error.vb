' Shows an error dialog centred on its parent with a message, the exception text and translated
' button captions. The caller sets Message and ExceptionText before showing it, and the copy
' button puts the exception text on the clipboard.
Imports System.Windows.Forms

Public Class Unhandled_error

    Private _Message As String
    Private _ExceptionText As String

    Public WriteOnly Property Message() As String
        Set(ByVal value As String)
            _Message = value
        End Set
    End Property

    Public WriteOnly Property ExceptionText() As String
        Set(ByVal value As String)
            _ExceptionText = value
        End Set
    End Property

    Private Sub Unhandled_error_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToParent()
        lblmessage.Text = _Message
        txtexeptiontext.Text = _ExceptionText
        ' Puts the caret at the end with nothing selected. ExceptionText must be set before Load,
        ' because its Length is read here.
        txtexeptiontext.SelectionStart = _ExceptionText.Length
        txtexeptiontext.SelectionLength = 0

        'Translation
        cmbcontinue.Text = frmmain.Translation.GetTextbyText("continue")
        cmbcopy2clipboard.Text = frmmain.Translation.GetTextbyText("copy to clipboard")

    End Sub


    Private Sub cmbcopy2clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcopy2clipboard.Click
        My.Computer.Clipboard.SetText(_ExceptionText)
    End Sub
End Class
