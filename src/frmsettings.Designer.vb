<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsettings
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
        Me.cmbclose = New System.Windows.Forms.Button
        Me.cmbubern = New System.Windows.Forms.Button
        Me.grbapplang = New System.Windows.Forms.GroupBox
        Me.lsvApplang = New System.Windows.Forms.ListView
        Me.lblcurrentlangout_NT = New System.Windows.Forms.Label
        Me.lblcurrentlang = New System.Windows.Forms.Label
        Me.TabProgSettings2 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbChGalleryPath = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbImportFromR2 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbImportFromR1 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblbest = New System.Windows.Forms.Label
        Me.txt_jpgcomp_NT = New System.Windows.Forms.TextBox
        Me.lbllowest = New System.Windows.Forms.Label
        Me.tb_Jpgcomp = New System.Windows.Forms.TrackBar
        Me.grbapplang.SuspendLayout()
        Me.TabProgSettings2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tb_Jpgcomp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbclose
        '
        Me.cmbclose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmbclose.Location = New System.Drawing.Point(339, 297)
        Me.cmbclose.Name = "cmbclose"
        Me.cmbclose.Size = New System.Drawing.Size(85, 23)
        Me.cmbclose.TabIndex = 15
        Me.cmbclose.Text = "close"
        Me.cmbclose.UseVisualStyleBackColor = True
        '
        'cmbubern
        '
        Me.cmbubern.Location = New System.Drawing.Point(143, 212)
        Me.cmbubern.Name = "cmbubern"
        Me.cmbubern.Size = New System.Drawing.Size(85, 23)
        Me.cmbubern.TabIndex = 14
        Me.cmbubern.Text = "apply"
        Me.cmbubern.UseVisualStyleBackColor = True
        '
        'grbapplang
        '
        Me.grbapplang.Controls.Add(Me.lsvApplang)
        Me.grbapplang.Controls.Add(Me.cmbubern)
        Me.grbapplang.Controls.Add(Me.lblcurrentlangout_NT)
        Me.grbapplang.Controls.Add(Me.lblcurrentlang)
        Me.grbapplang.Location = New System.Drawing.Point(6, 6)
        Me.grbapplang.Name = "grbapplang"
        Me.grbapplang.Size = New System.Drawing.Size(386, 241)
        Me.grbapplang.TabIndex = 16
        Me.grbapplang.TabStop = False
        Me.grbapplang.Text = "change program language"
        '
        'lsvApplang
        '
        Me.lsvApplang.FullRowSelect = True
        Me.lsvApplang.GridLines = True
        Me.lsvApplang.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvApplang.Location = New System.Drawing.Point(9, 57)
        Me.lsvApplang.MultiSelect = False
        Me.lsvApplang.Name = "lsvApplang"
        Me.lsvApplang.Size = New System.Drawing.Size(370, 149)
        Me.lsvApplang.TabIndex = 2
        Me.lsvApplang.UseCompatibleStateImageBehavior = False
        Me.lsvApplang.View = System.Windows.Forms.View.Details
        '
        'lblcurrentlangout_NT
        '
        Me.lblcurrentlangout_NT.AutoSize = True
        Me.lblcurrentlangout_NT.Location = New System.Drawing.Point(135, 29)
        Me.lblcurrentlangout_NT.Name = "lblcurrentlangout_NT"
        Me.lblcurrentlangout_NT.Size = New System.Drawing.Size(89, 13)
        Me.lblcurrentlangout_NT.TabIndex = 1
        Me.lblcurrentlangout_NT.Text = "language_display"
        '
        'lblcurrentlang
        '
        Me.lblcurrentlang.AutoSize = True
        Me.lblcurrentlang.Location = New System.Drawing.Point(6, 29)
        Me.lblcurrentlang.Name = "lblcurrentlang"
        Me.lblcurrentlang.Size = New System.Drawing.Size(100, 13)
        Me.lblcurrentlang.TabIndex = 0
        Me.lblcurrentlang.Text = "current languagefile"
        '
        'TabProgSettings2
        '
        Me.TabProgSettings2.Controls.Add(Me.TabPage1)
        Me.TabProgSettings2.Controls.Add(Me.TabPage2)
        Me.TabProgSettings2.Location = New System.Drawing.Point(12, 12)
        Me.TabProgSettings2.Name = "TabProgSettings2"
        Me.TabProgSettings2.SelectedIndex = 0
        Me.TabProgSettings2.Size = New System.Drawing.Size(412, 279)
        Me.TabProgSettings2.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.grbapplang)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(404, 253)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "language"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(404, 253)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "extended"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbChGalleryPath)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 185)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(392, 60)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Change Local Save Path for Gallery"
        '
        'cmbChGalleryPath
        '
        Me.cmbChGalleryPath.Location = New System.Drawing.Point(159, 19)
        Me.cmbChGalleryPath.Name = "cmbChGalleryPath"
        Me.cmbChGalleryPath.Size = New System.Drawing.Size(75, 23)
        Me.cmbChGalleryPath.TabIndex = 5
        Me.cmbChGalleryPath.Text = "start"
        Me.cmbChGalleryPath.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbImportFromR2)
        Me.GroupBox3.Location = New System.Drawing.Point(206, 109)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(192, 60)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Import Release 2 Gallerys"
        '
        'cmbImportFromR2
        '
        Me.cmbImportFromR2.Location = New System.Drawing.Point(59, 25)
        Me.cmbImportFromR2.Name = "cmbImportFromR2"
        Me.cmbImportFromR2.Size = New System.Drawing.Size(75, 23)
        Me.cmbImportFromR2.TabIndex = 3
        Me.cmbImportFromR2.Text = "start"
        Me.cmbImportFromR2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbImportFromR1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 109)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 60)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Import Release 1 Gallerys"
        '
        'cmbImportFromR1
        '
        Me.cmbImportFromR1.Location = New System.Drawing.Point(46, 25)
        Me.cmbImportFromR1.Name = "cmbImportFromR1"
        Me.cmbImportFromR1.Size = New System.Drawing.Size(75, 23)
        Me.cmbImportFromR1.TabIndex = 2
        Me.cmbImportFromR1.Text = "start"
        Me.cmbImportFromR1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblbest)
        Me.GroupBox1.Controls.Add(Me.txt_jpgcomp_NT)
        Me.GroupBox1.Controls.Add(Me.lbllowest)
        Me.GroupBox1.Controls.Add(Me.tb_Jpgcomp)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 90)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "JPEG Save quality"
        '
        'lblbest
        '
        Me.lblbest.AutoSize = True
        Me.lblbest.Location = New System.Drawing.Point(326, 28)
        Me.lblbest.Name = "lblbest"
        Me.lblbest.Size = New System.Drawing.Size(27, 13)
        Me.lblbest.TabIndex = 4
        Me.lblbest.Text = "best"
        '
        'txt_jpgcomp_NT
        '
        Me.txt_jpgcomp_NT.BackColor = System.Drawing.SystemColors.Control
        Me.txt_jpgcomp_NT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_jpgcomp_NT.Location = New System.Drawing.Point(182, 21)
        Me.txt_jpgcomp_NT.Name = "txt_jpgcomp_NT"
        Me.txt_jpgcomp_NT.Size = New System.Drawing.Size(30, 13)
        Me.txt_jpgcomp_NT.TabIndex = 1
        '
        'lbllowest
        '
        Me.lbllowest.AutoSize = True
        Me.lbllowest.Location = New System.Drawing.Point(19, 28)
        Me.lbllowest.Name = "lbllowest"
        Me.lbllowest.Size = New System.Drawing.Size(37, 13)
        Me.lbllowest.TabIndex = 3
        Me.lbllowest.Text = "lowest"
        '
        'tb_Jpgcomp
        '
        Me.tb_Jpgcomp.Location = New System.Drawing.Point(12, 44)
        Me.tb_Jpgcomp.Maximum = 100
        Me.tb_Jpgcomp.Name = "tb_Jpgcomp"
        Me.tb_Jpgcomp.Size = New System.Drawing.Size(365, 45)
        Me.tb_Jpgcomp.TabIndex = 0
        Me.tb_Jpgcomp.TickFrequency = 4
        '
        'frmsettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 329)
        Me.Controls.Add(Me.TabProgSettings2)
        Me.Controls.Add(Me.cmbclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsettings"
        Me.ShowInTaskbar = False
        Me.Text = "settings"
        Me.grbapplang.ResumeLayout(False)
        Me.grbapplang.PerformLayout()
        Me.TabProgSettings2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.tb_Jpgcomp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbclose As System.Windows.Forms.Button
    Friend WithEvents cmbubern As System.Windows.Forms.Button
    Friend WithEvents grbapplang As System.Windows.Forms.GroupBox
    Friend WithEvents lsvApplang As System.Windows.Forms.ListView
    Friend WithEvents lblcurrentlangout_NT As System.Windows.Forms.Label
    Friend WithEvents lblcurrentlang As System.Windows.Forms.Label
    Friend WithEvents TabProgSettings2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tb_Jpgcomp As System.Windows.Forms.TrackBar
    Friend WithEvents txt_jpgcomp_NT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbImportFromR1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblbest As System.Windows.Forms.Label
    Friend WithEvents lbllowest As System.Windows.Forms.Label
    Friend WithEvents cmbImportFromR2 As System.Windows.Forms.Button
    Friend WithEvents cmbChGalleryPath As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
