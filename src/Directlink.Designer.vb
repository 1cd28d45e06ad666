<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Directlink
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
        Me.txtlinkadress_NT = New System.Windows.Forms.TextBox
        Me.lbllinkadress = New System.Windows.Forms.Label
        Me.cmbapply = New System.Windows.Forms.Button
        Me.cmbcancel = New System.Windows.Forms.Button
        Me.lbllinkbsp_NT = New System.Windows.Forms.Label
        Me.optemaillink = New System.Windows.Forms.RadioButton
        Me.opthyperlink = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'txtlinkadress_NT
        '
        Me.txtlinkadress_NT.Location = New System.Drawing.Point(84, 37)
        Me.txtlinkadress_NT.Name = "txtlinkadress_NT"
        Me.txtlinkadress_NT.Size = New System.Drawing.Size(221, 20)
        Me.txtlinkadress_NT.TabIndex = 1
        '
        'lbllinkadress
        '
        Me.lbllinkadress.AutoSize = True
        Me.lbllinkadress.Location = New System.Drawing.Point(9, 44)
        Me.lbllinkadress.Name = "lbllinkadress"
        Me.lbllinkadress.Size = New System.Drawing.Size(54, 13)
        Me.lbllinkadress.TabIndex = 3
        Me.lbllinkadress.Text = "linkadress"
        '
        'cmbapply
        '
        Me.cmbapply.Location = New System.Drawing.Point(67, 83)
        Me.cmbapply.Name = "cmbapply"
        Me.cmbapply.Size = New System.Drawing.Size(83, 23)
        Me.cmbapply.TabIndex = 2
        Me.cmbapply.Text = "apply"
        Me.cmbapply.UseVisualStyleBackColor = True
        '
        'cmbcancel
        '
        Me.cmbcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbcancel.Location = New System.Drawing.Point(156, 83)
        Me.cmbcancel.Name = "cmbcancel"
        Me.cmbcancel.Size = New System.Drawing.Size(83, 23)
        Me.cmbcancel.TabIndex = 3
        Me.cmbcancel.Text = "cancel"
        Me.cmbcancel.UseVisualStyleBackColor = True
        '
        'lbllinkbsp_NT
        '
        Me.lbllinkbsp_NT.AutoSize = True
        Me.lbllinkbsp_NT.Location = New System.Drawing.Point(81, 60)
        Me.lbllinkbsp_NT.Name = "lbllinkbsp_NT"
        Me.lbllinkbsp_NT.Size = New System.Drawing.Size(40, 13)
        Me.lbllinkbsp_NT.TabIndex = 4
        Me.lbllinkbsp_NT.Text = "linkbsp"
        '
        'optemaillink
        '
        Me.optemaillink.AutoSize = True
        Me.optemaillink.Location = New System.Drawing.Point(181, 12)
        Me.optemaillink.Name = "optemaillink"
        Me.optemaillink.Size = New System.Drawing.Size(65, 17)
        Me.optemaillink.TabIndex = 5
        Me.optemaillink.TabStop = True
        Me.optemaillink.Text = "emaillink"
        Me.optemaillink.UseVisualStyleBackColor = True
        '
        'opthyperlink
        '
        Me.opthyperlink.AutoSize = True
        Me.opthyperlink.Location = New System.Drawing.Point(42, 12)
        Me.opthyperlink.Name = "opthyperlink"
        Me.opthyperlink.Size = New System.Drawing.Size(67, 17)
        Me.opthyperlink.TabIndex = 6
        Me.opthyperlink.TabStop = True
        Me.opthyperlink.Text = "hyperlink"
        Me.opthyperlink.UseVisualStyleBackColor = True
        '
        'Directlink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 128)
        Me.Controls.Add(Me.opthyperlink)
        Me.Controls.Add(Me.optemaillink)
        Me.Controls.Add(Me.lbllinkbsp_NT)
        Me.Controls.Add(Me.cmbcancel)
        Me.Controls.Add(Me.cmbapply)
        Me.Controls.Add(Me.lbllinkadress)
        Me.Controls.Add(Me.txtlinkadress_NT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Directlink"
        Me.ShowInTaskbar = False
        Me.Text = "directlink"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtlinkadress_NT As System.Windows.Forms.TextBox
    Friend WithEvents lbllinkadress As System.Windows.Forms.Label
    Friend WithEvents cmbapply As System.Windows.Forms.Button
    Friend WithEvents cmbcancel As System.Windows.Forms.Button
    Friend WithEvents lbllinkbsp_NT As System.Windows.Forms.Label
    Friend WithEvents optemaillink As System.Windows.Forms.RadioButton
    Friend WithEvents opthyperlink As System.Windows.Forms.RadioButton
End Class
