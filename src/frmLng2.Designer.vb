<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLng2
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
        Me.cmbOk = New System.Windows.Forms.Button()
        Me.cmblngup_NT = New System.Windows.Forms.Button()
        Me.cmblngdown_NT = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstBotLng
        '
        Me.lstBotLng.FormattingEnabled = True
        Me.lstBotLng.Location = New System.Drawing.Point(12, 15)
        Me.lstBotLng.Name = "lstBotLng"
        Me.lstBotLng.Size = New System.Drawing.Size(134, 95)
        Me.lstBotLng.TabIndex = 1
        '
        'cmbOk
        '
        Me.cmbOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmbOk.Location = New System.Drawing.Point(53, 116)
        Me.cmbOk.Name = "cmbOk"
        Me.cmbOk.Size = New System.Drawing.Size(77, 23)
        Me.cmbOk.TabIndex = 4
        Me.cmbOk.Text = "apply"
        Me.cmbOk.UseVisualStyleBackColor = True
        '
        'cmblngup_NT
        '
        Me.cmblngup_NT.BackgroundImage = My.Resources.hoch
        Me.cmblngup_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmblngup_NT.Location = New System.Drawing.Point(152, 35)
        Me.cmblngup_NT.Name = "cmblngup_NT"
        Me.cmblngup_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmblngup_NT.TabIndex = 6
        Me.cmblngup_NT.UseVisualStyleBackColor = True
        '
        'cmblngdown_NT
        '
        Me.cmblngdown_NT.BackgroundImage = My.Resources.runter
        Me.cmblngdown_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmblngdown_NT.Location = New System.Drawing.Point(152, 66)
        Me.cmblngdown_NT.Name = "cmblngdown_NT"
        Me.cmblngdown_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmblngdown_NT.TabIndex = 7
        Me.cmblngdown_NT.UseVisualStyleBackColor = True
        '
        'frmLng2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(188, 146)
        Me.Controls.Add(Me.cmblngdown_NT)
        Me.Controls.Add(Me.cmblngup_NT)
        Me.Controls.Add(Me.cmbOk)
        Me.Controls.Add(Me.lstBotLng)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLng2"
        Me.ShowInTaskbar = False
        Me.Text = "choice"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstBotLng As System.Windows.Forms.ListBox
    Friend WithEvents cmbOk As System.Windows.Forms.Button
    Friend WithEvents cmblngup_NT As System.Windows.Forms.Button
    Friend WithEvents cmblngdown_NT As System.Windows.Forms.Button
End Class
