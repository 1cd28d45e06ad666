<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class Infobox
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtInfo = New System.Windows.Forms.TextBox
        Me.lblversion_NT = New System.Windows.Forms.Label
        Me.cmbok = New System.Windows.Forms.Button
        Me.llblhp = New System.Windows.Forms.LinkLabel
        Me.llblemail = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfo.Location = New System.Drawing.Point(12, 23)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ShortcutsEnabled = False
        Me.txtInfo.Size = New System.Drawing.Size(268, 136)
        Me.txtInfo.TabIndex = 0
        Me.txtInfo.TabStop = False
        '
        'lblversion_NT
        '
        Me.lblversion_NT.AutoSize = True
        Me.lblversion_NT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblversion_NT.Location = New System.Drawing.Point(22, 170)
        Me.lblversion_NT.Name = "lblversion_NT"
        Me.lblversion_NT.Size = New System.Drawing.Size(60, 16)
        Me.lblversion_NT.TabIndex = 1
        Me.lblversion_NT.Text = "Version: "
        '
        'cmbok
        '
        Me.cmbok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmbok.Location = New System.Drawing.Point(99, 238)
        Me.cmbok.Name = "cmbok"
        Me.cmbok.Size = New System.Drawing.Size(75, 23)
        Me.cmbok.TabIndex = 2
        Me.cmbok.Text = "close"
        Me.cmbok.UseVisualStyleBackColor = True
        '
        'llblhp
        '
        Me.llblhp.AutoSize = True
        Me.llblhp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llblhp.Location = New System.Drawing.Point(22, 188)
        Me.llblhp.Name = "llblhp"
        Me.llblhp.Size = New System.Drawing.Size(77, 16)
        Me.llblhp.TabIndex = 3
        Me.llblhp.TabStop = True
        Me.llblhp.Text = "Homepage"
        '
        'llblemail
        '
        Me.llblemail.AutoSize = True
        Me.llblemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llblemail.Location = New System.Drawing.Point(22, 206)
        Me.llblemail.Name = "llblemail"
        Me.llblemail.Size = New System.Drawing.Size(41, 16)
        Me.llblemail.TabIndex = 4
        Me.llblemail.TabStop = True
        Me.llblemail.Text = "email"
        '
        'Infobox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 273)
        Me.Controls.Add(Me.llblemail)
        Me.Controls.Add(Me.llblhp)
        Me.Controls.Add(Me.cmbok)
        Me.Controls.Add(Me.lblversion_NT)
        Me.Controls.Add(Me.txtInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Infobox"
        Me.ShowInTaskbar = False
        Me.Text = "Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblversion_NT As System.Windows.Forms.Label
    Friend WithEvents cmbok As System.Windows.Forms.Button
    Friend WithEvents llblhp As System.Windows.Forms.LinkLabel
    Friend WithEvents llblemail As System.Windows.Forms.LinkLabel
End Class
