<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inputdialog
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage_NT = New System.Windows.Forms.Label
        Me.txtInput_NT = New System.Windows.Forms.TextBox
        Me.cmbapply = New System.Windows.Forms.Button
        Me.cmbcancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage_NT
        '
        Me.lblMessage_NT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage_NT.Location = New System.Drawing.Point(37, 11)
        Me.lblMessage_NT.Name = "lblMessage_NT"
        Me.lblMessage_NT.Size = New System.Drawing.Size(352, 45)
        Me.lblMessage_NT.TabIndex = 1
        '
        'txtInput_NT
        '
        Me.txtInput_NT.Location = New System.Drawing.Point(39, 67)
        Me.txtInput_NT.Name = "txtInput_NT"
        Me.txtInput_NT.Size = New System.Drawing.Size(349, 20)
        Me.txtInput_NT.TabIndex = 2
        '
        'cmbapply
        '
        Me.cmbapply.Location = New System.Drawing.Point(240, 99)
        Me.cmbapply.Name = "cmbapply"
        Me.cmbapply.Size = New System.Drawing.Size(85, 23)
        Me.cmbapply.TabIndex = 3
        Me.cmbapply.Text = "apply"
        Me.cmbapply.UseVisualStyleBackColor = True
        '
        'cmbcancel
        '
        Me.cmbcancel.Location = New System.Drawing.Point(331, 99)
        Me.cmbcancel.Name = "cmbcancel"
        Me.cmbcancel.Size = New System.Drawing.Size(85, 23)
        Me.cmbcancel.TabIndex = 4
        Me.cmbcancel.Text = "cancel"
        Me.cmbcancel.UseVisualStyleBackColor = True
        '
        'Inputdialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 128)
        Me.Controls.Add(Me.cmbcancel)
        Me.Controls.Add(Me.cmbapply)
        Me.Controls.Add(Me.txtInput_NT)
        Me.Controls.Add(Me.lblMessage_NT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Inputdialog"
        Me.ShowInTaskbar = False
        Me.Text = "Infobox"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage_NT As System.Windows.Forms.Label
    Friend WithEvents txtInput_NT As System.Windows.Forms.TextBox
    Friend WithEvents cmbapply As System.Windows.Forms.Button
    Friend WithEvents cmbcancel As System.Windows.Forms.Button
End Class
