<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlangcreate
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstlang_NT = New System.Windows.Forms.ListBox()
        Me.cmbLoaddefault = New System.Windows.Forms.Button()
        Me.cmbdel = New System.Windows.Forms.Button()
        Me.lsvButtontext = New System.Windows.Forms.ListView()
        Me.cmbabbrech = New System.Windows.Forms.Button()
        Me.cmbubern = New System.Windows.Forms.Button()
        Me.grplang = New System.Windows.Forms.GroupBox()
        Me.cmbnewlang = New System.Windows.Forms.Button()
        Me.grplang.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstlang_NT
        '
        Me.lstlang_NT.FormattingEnabled = True
        Me.lstlang_NT.Location = New System.Drawing.Point(6, 19)
        Me.lstlang_NT.Name = "lstlang_NT"
        Me.lstlang_NT.Size = New System.Drawing.Size(130, 147)
        Me.lstlang_NT.TabIndex = 0
        '
        'cmbLoaddefault
        '
        Me.cmbLoaddefault.Location = New System.Drawing.Point(142, 77)
        Me.cmbLoaddefault.Name = "cmbLoaddefault"
        Me.cmbLoaddefault.Size = New System.Drawing.Size(85, 23)
        Me.cmbLoaddefault.TabIndex = 1
        Me.cmbLoaddefault.Text = "load default"
        Me.cmbLoaddefault.UseVisualStyleBackColor = True
        '
        'cmbdel
        '
        Me.cmbdel.Location = New System.Drawing.Point(142, 48)
        Me.cmbdel.Name = "cmbdel"
        Me.cmbdel.Size = New System.Drawing.Size(85, 23)
        Me.cmbdel.TabIndex = 2
        Me.cmbdel.Text = "delete"
        Me.cmbdel.UseVisualStyleBackColor = True
        '
        'lsvButtontext
        '
        Me.lsvButtontext.FullRowSelect = True
        Me.lsvButtontext.GridLines = True
        Me.lsvButtontext.LabelEdit = True
        Me.lsvButtontext.Location = New System.Drawing.Point(256, 12)
        Me.lsvButtontext.Name = "lsvButtontext"
        Me.lsvButtontext.Size = New System.Drawing.Size(165, 181)
        Me.lsvButtontext.TabIndex = 3
        Me.lsvButtontext.UseCompatibleStateImageBehavior = False
        Me.lsvButtontext.View = System.Windows.Forms.View.Details
        '
        'cmbabbrech
        '
        Me.cmbabbrech.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbabbrech.Location = New System.Drawing.Point(336, 199)
        Me.cmbabbrech.Name = "cmbabbrech"
        Me.cmbabbrech.Size = New System.Drawing.Size(85, 23)
        Me.cmbabbrech.TabIndex = 15
        Me.cmbabbrech.Text = "cancel"
        Me.cmbabbrech.UseVisualStyleBackColor = True
        '
        'cmbubern
        '
        Me.cmbubern.Location = New System.Drawing.Point(245, 199)
        Me.cmbubern.Name = "cmbubern"
        Me.cmbubern.Size = New System.Drawing.Size(85, 23)
        Me.cmbubern.TabIndex = 14
        Me.cmbubern.Text = "apply"
        Me.cmbubern.UseVisualStyleBackColor = True
        '
        'grplang
        '
        Me.grplang.Controls.Add(Me.cmbnewlang)
        Me.grplang.Controls.Add(Me.lstlang_NT)
        Me.grplang.Controls.Add(Me.cmbdel)
        Me.grplang.Controls.Add(Me.cmbLoaddefault)
        Me.grplang.Location = New System.Drawing.Point(12, 12)
        Me.grplang.Name = "grplang"
        Me.grplang.Size = New System.Drawing.Size(238, 181)
        Me.grplang.TabIndex = 16
        Me.grplang.TabStop = False
        Me.grplang.Text = "language"
        '
        'cmbnewlang
        '
        Me.cmbnewlang.Location = New System.Drawing.Point(142, 19)
        Me.cmbnewlang.Name = "cmbnewlang"
        Me.cmbnewlang.Size = New System.Drawing.Size(85, 23)
        Me.cmbnewlang.TabIndex = 17
        Me.cmbnewlang.Text = "new_from"
        Me.cmbnewlang.UseVisualStyleBackColor = True
        '
        'frmlangcreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 229)
        Me.Controls.Add(Me.grplang)
        Me.Controls.Add(Me.cmbabbrech)
        Me.Controls.Add(Me.cmbubern)
        Me.Controls.Add(Me.lsvButtontext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlangcreate"
        Me.ShowInTaskbar = False
        Me.Text = "create language"
        Me.grplang.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstlang_NT As System.Windows.Forms.ListBox
    Friend WithEvents cmbLoaddefault As System.Windows.Forms.Button
    Friend WithEvents cmbdel As System.Windows.Forms.Button
    Friend WithEvents lsvButtontext As System.Windows.Forms.ListView
    Friend WithEvents cmbabbrech As System.Windows.Forms.Button
    Friend WithEvents cmbubern As System.Windows.Forms.Button
    Friend WithEvents grplang As System.Windows.Forms.GroupBox
    Friend WithEvents cmbnewlang As System.Windows.Forms.Button
End Class
