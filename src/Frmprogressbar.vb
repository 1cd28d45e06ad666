''' <summary>
''' A form that centres itself over its parent window each time it loads.
''' </summary>
Public Class frmProgressBar


    Private Sub frmProgressBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToParent()


    End Sub
End Class
