<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgProjectrootPath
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
        Me.lblLabel = New System.Windows.Forms.Label()
        Me.txtProjectPathroot_NT = New System.Windows.Forms.TextBox()
        Me.cmbSearch = New System.Windows.Forms.Button()
        Me.cmbubern = New System.Windows.Forms.Button()
        Me.cmbabbrech = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLabel
        '
        Me.lblLabel.AutoSize = True
        Me.lblLabel.Location = New System.Drawing.Point(12, 9)
        Me.lblLabel.Name = "lblLabel"
        Me.lblLabel.Size = New System.Drawing.Size(132, 13)
        Me.lblLabel.TabIndex = 3
        Me.lblLabel.Text = "local save path for gallerys"
        '
        'txtProjectPathroot_NT
        '
        Me.txtProjectPathroot_NT.Location = New System.Drawing.Point(15, 29)
        Me.txtProjectPathroot_NT.Name = "txtProjectPathroot_NT"
        Me.txtProjectPathroot_NT.ReadOnly = True
        Me.txtProjectPathroot_NT.Size = New System.Drawing.Size(414, 20)
        Me.txtProjectPathroot_NT.TabIndex = 4
        '
        'cmbSearch
        '
        Me.cmbSearch.Location = New System.Drawing.Point(345, 55)
        Me.cmbSearch.Name = "cmbSearch"
        Me.cmbSearch.Size = New System.Drawing.Size(85, 23)
        Me.cmbSearch.TabIndex = 5
        Me.cmbSearch.Text = "browse"
        Me.cmbSearch.UseVisualStyleBackColor = True
        '
        'cmbubern
        '
        Me.cmbubern.DialogResult = System.Windows.Forms.DialogResult.No
        Me.cmbubern.Location = New System.Drawing.Point(149, 93)
        Me.cmbubern.Name = "cmbubern"
        Me.cmbubern.Size = New System.Drawing.Size(85, 23)
        Me.cmbubern.TabIndex = 6
        Me.cmbubern.Text = "apply"
        Me.cmbubern.UseVisualStyleBackColor = True
        '
        'cmbabbrech
        '
        Me.cmbabbrech.Location = New System.Drawing.Point(240, 93)
        Me.cmbabbrech.Name = "cmbabbrech"
        Me.cmbabbrech.Size = New System.Drawing.Size(85, 23)
        Me.cmbabbrech.TabIndex = 7
        Me.cmbabbrech.Text = "cancel"
        Me.cmbabbrech.UseVisualStyleBackColor = True
        '
        'dlgProjectrootPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 123)
        Me.Controls.Add(Me.cmbabbrech)
        Me.Controls.Add(Me.cmbubern)
        Me.Controls.Add(Me.cmbSearch)
        Me.Controls.Add(Me.txtProjectPathroot_NT)
        Me.Controls.Add(Me.lblLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgProjectrootPath"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set Local Save Path for Gallery"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLabel As System.Windows.Forms.Label
    Friend WithEvents txtProjectPathroot_NT As System.Windows.Forms.TextBox
    Friend WithEvents cmbSearch As System.Windows.Forms.Button
    Friend WithEvents cmbubern As System.Windows.Forms.Button
    Friend WithEvents cmbabbrech As System.Windows.Forms.Button
End Class
