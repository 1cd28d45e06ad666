<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Htmledit_links
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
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
        Me.txtlinktext_NT = New System.Windows.Forms.TextBox
        Me.txtlinkadress_NT = New System.Windows.Forms.TextBox
        Me.lbllinktext = New System.Windows.Forms.Label
        Me.lbllinkadress = New System.Windows.Forms.Label
        Me.cmbapply = New System.Windows.Forms.Button
        Me.cmbcancel = New System.Windows.Forms.Button
        Me.lbllinkbsp_NT = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtlinktext_NT
        '
        Me.txtlinktext_NT.Location = New System.Drawing.Point(84, 16)
        Me.txtlinktext_NT.Name = "txtlinktext_NT"
        Me.txtlinktext_NT.Size = New System.Drawing.Size(221, 20)
        Me.txtlinktext_NT.TabIndex = 0
        '
        'txtlinkadress_NT
        '
        Me.txtlinkadress_NT.Location = New System.Drawing.Point(84, 46)
        Me.txtlinkadress_NT.Name = "txtlinkadress_NT"
        Me.txtlinkadress_NT.Size = New System.Drawing.Size(221, 20)
        Me.txtlinkadress_NT.TabIndex = 1
        '
        'lbllinktext
        '
        Me.lbllinktext.AutoSize = True
        Me.lbllinktext.Location = New System.Drawing.Point(9, 23)
        Me.lbllinktext.Name = "lbllinktext"
        Me.lbllinktext.Size = New System.Drawing.Size(40, 13)
        Me.lbllinktext.TabIndex = 2
        Me.lbllinktext.Text = "linktext"
        '
        'lbllinkadress
        '
        Me.lbllinkadress.AutoSize = True
        Me.lbllinkadress.Location = New System.Drawing.Point(9, 53)
        Me.lbllinkadress.Name = "lbllinkadress"
        Me.lbllinkadress.Size = New System.Drawing.Size(54, 13)
        Me.lbllinkadress.TabIndex = 3
        Me.lbllinkadress.Text = "linkadress"
        '
        'cmbapply
        '
        Me.cmbapply.Location = New System.Drawing.Point(67, 92)
        Me.cmbapply.Name = "cmbapply"
        Me.cmbapply.Size = New System.Drawing.Size(83, 23)
        Me.cmbapply.TabIndex = 2
        Me.cmbapply.Text = "apply"
        Me.cmbapply.UseVisualStyleBackColor = True
        '
        'cmbcancel
        '
        Me.cmbcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbcancel.Location = New System.Drawing.Point(156, 92)
        Me.cmbcancel.Name = "cmbcancel"
        Me.cmbcancel.Size = New System.Drawing.Size(83, 23)
        Me.cmbcancel.TabIndex = 3
        Me.cmbcancel.Text = "cancel"
        Me.cmbcancel.UseVisualStyleBackColor = True
        '
        'lbllinkbsp_NT
        '
        Me.lbllinkbsp_NT.AutoSize = True
        Me.lbllinkbsp_NT.Location = New System.Drawing.Point(81, 69)
        Me.lbllinkbsp_NT.Name = "lbllinkbsp_NT"
        Me.lbllinkbsp_NT.Size = New System.Drawing.Size(40, 13)
        Me.lbllinkbsp_NT.TabIndex = 4
        Me.lbllinkbsp_NT.Text = "linkbsp"
        '
        'Htmledit_links
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 124)
        Me.Controls.Add(Me.lbllinkbsp_NT)
        Me.Controls.Add(Me.cmbcancel)
        Me.Controls.Add(Me.cmbapply)
        Me.Controls.Add(Me.lbllinkadress)
        Me.Controls.Add(Me.lbllinktext)
        Me.Controls.Add(Me.txtlinkadress_NT)
        Me.Controls.Add(Me.txtlinktext_NT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Htmledit_links"
        Me.ShowInTaskbar = False
        Me.Text = "Htmledit_links"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtlinktext_NT As System.Windows.Forms.TextBox
    Friend WithEvents txtlinkadress_NT As System.Windows.Forms.TextBox
    Friend WithEvents lbllinktext As System.Windows.Forms.Label
    Friend WithEvents lbllinkadress As System.Windows.Forms.Label
    Friend WithEvents cmbapply As System.Windows.Forms.Button
    Friend WithEvents cmbcancel As System.Windows.Forms.Button
    Friend WithEvents lbllinkbsp_NT As System.Windows.Forms.Label
End Class
