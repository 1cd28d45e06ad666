<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLng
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstBotLng = New System.Windows.Forms.ListBox()
        Me.cmbubern = New System.Windows.Forms.Button()
        Me.cmbabbrech = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstBotLng
        '
        Me.lstBotLng.FormattingEnabled = True
        Me.lstBotLng.Location = New System.Drawing.Point(12, 12)
        Me.lstBotLng.Name = "lstBotLng"
        Me.lstBotLng.Size = New System.Drawing.Size(164, 69)
        Me.lstBotLng.TabIndex = 1
        '
        'cmbubern
        '
        Me.cmbubern.Location = New System.Drawing.Point(12, 90)
        Me.cmbubern.Name = "cmbubern"
        Me.cmbubern.Size = New System.Drawing.Size(77, 23)
        Me.cmbubern.TabIndex = 4
        Me.cmbubern.Text = "apply"
        Me.cmbubern.UseVisualStyleBackColor = True
        '
        'cmbabbrech
        '
        Me.cmbabbrech.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbabbrech.Location = New System.Drawing.Point(99, 90)
        Me.cmbabbrech.Name = "cmbabbrech"
        Me.cmbabbrech.Size = New System.Drawing.Size(77, 23)
        Me.cmbabbrech.TabIndex = 5
        Me.cmbabbrech.Text = "cancel"
        Me.cmbabbrech.UseVisualStyleBackColor = True
        '
        'frmLng
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(188, 121)
        Me.Controls.Add(Me.cmbabbrech)
        Me.Controls.Add(Me.cmbubern)
        Me.Controls.Add(Me.lstBotLng)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLng"
        Me.ShowInTaskbar = False
        Me.Text = "chooselanguage"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstBotLng As System.Windows.Forms.ListBox
    Friend WithEvents cmbubern As System.Windows.Forms.Button
    Friend WithEvents cmbabbrech As System.Windows.Forms.Button
End Class
