<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Unhandled_error
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtexeptiontext = New System.Windows.Forms.TextBox()
        Me.cmbcontinue = New System.Windows.Forms.Button()
        Me.cmbcopy2clipboard = New System.Windows.Forms.Button()
        Me.lblmessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtexeptiontext
        '
        Me.txtexeptiontext.Location = New System.Drawing.Point(12, 43)
        Me.txtexeptiontext.Multiline = True
        Me.txtexeptiontext.Name = "txtexeptiontext"
        Me.txtexeptiontext.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtexeptiontext.Size = New System.Drawing.Size(491, 207)
        Me.txtexeptiontext.TabIndex = 0
        Me.txtexeptiontext.WordWrap = False
        '
        'cmbcontinue
        '
        Me.cmbcontinue.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmbcontinue.Location = New System.Drawing.Point(194, 256)
        Me.cmbcontinue.Name = "cmbcontinue"
        Me.cmbcontinue.Size = New System.Drawing.Size(74, 23)
        Me.cmbcontinue.TabIndex = 1
        Me.cmbcontinue.Text = "continue"
        Me.cmbcontinue.UseVisualStyleBackColor = True
        '
        'cmbcopy2clipboard
        '
        Me.cmbcopy2clipboard.Location = New System.Drawing.Point(349, 256)
        Me.cmbcopy2clipboard.Name = "cmbcopy2clipboard"
        Me.cmbcopy2clipboard.Size = New System.Drawing.Size(154, 23)
        Me.cmbcopy2clipboard.TabIndex = 2
        Me.cmbcopy2clipboard.Text = "copy to clipboard"
        Me.cmbcopy2clipboard.UseVisualStyleBackColor = True
        '
        'lblmessage
        '
        Me.lblmessage.AutoSize = True
        Me.lblmessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmessage.Location = New System.Drawing.Point(12, 9)
        Me.lblmessage.Name = "lblmessage"
        Me.lblmessage.Size = New System.Drawing.Size(72, 16)
        Me.lblmessage.TabIndex = 3
        Me.lblmessage.Text = "Message"
        '
        'Unhandled_error
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 286)
        Me.Controls.Add(Me.lblmessage)
        Me.Controls.Add(Me.cmbcopy2clipboard)
        Me.Controls.Add(Me.cmbcontinue)
        Me.Controls.Add(Me.txtexeptiontext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Unhandled_error"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Unhandled Exeption / Unbehandelter Fehler"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtexeptiontext As System.Windows.Forms.TextBox
    Friend WithEvents cmbcontinue As System.Windows.Forms.Button
    Friend WithEvents cmbcopy2clipboard As System.Windows.Forms.Button
    Friend WithEvents lblmessage As System.Windows.Forms.Label
End Class
