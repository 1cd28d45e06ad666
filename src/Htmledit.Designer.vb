<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HtmlEdit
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.HtmlVorschau = New System.Windows.Forms.WebBrowser()
        Me.txtEdit_NT = New System.Windows.Forms.TextBox()
        Me.cmbubern = New System.Windows.Forms.Button()
        Me.cmbabbrech = New System.Windows.Forms.Button()
        Me.cmbclear = New System.Windows.Forms.Button()
        Me.cmbhyper = New System.Windows.Forms.Button()
        Me.cmbunder_NT = New System.Windows.Forms.Button()
        Me.cmbbold_NT = New System.Windows.Forms.Button()
        Me.cmbLF = New System.Windows.Forms.Button()
        Me.cmbemaillink = New System.Windows.Forms.Button()
        Me.lblpreview = New System.Windows.Forms.Label()
        Me.cmbitalic_NT = New System.Windows.Forms.Button()
        Me.cmbaligncenter_NT = New System.Windows.Forms.Button()
        Me.cmbalignleft_NT = New System.Windows.Forms.Button()
        Me.cmbaddpic = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 44)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.HtmlVorschau)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtEdit_NT)
        Me.SplitContainer1.Size = New System.Drawing.Size(777, 220)
        Me.SplitContainer1.SplitterDistance = 295
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'HtmlVorschau
        '
        Me.HtmlVorschau.AllowWebBrowserDrop = False
        Me.HtmlVorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HtmlVorschau.Location = New System.Drawing.Point(0, 0)
        Me.HtmlVorschau.MinimumSize = New System.Drawing.Size(20, 20)
        Me.HtmlVorschau.Name = "HtmlVorschau"
        Me.HtmlVorschau.Size = New System.Drawing.Size(295, 220)
        Me.HtmlVorschau.TabIndex = 0
        Me.HtmlVorschau.TabStop = False
        Me.HtmlVorschau.WebBrowserShortcutsEnabled = False
        '
        'txtEdit_NT
        '
        Me.txtEdit_NT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEdit_NT.HideSelection = False
        Me.txtEdit_NT.Location = New System.Drawing.Point(0, 0)
        Me.txtEdit_NT.Multiline = True
        Me.txtEdit_NT.Name = "txtEdit_NT"
        Me.txtEdit_NT.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtEdit_NT.Size = New System.Drawing.Size(478, 220)
        Me.txtEdit_NT.TabIndex = 0
        '
        'cmbubern
        '
        Me.cmbubern.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmbubern.Location = New System.Drawing.Point(606, 272)
        Me.cmbubern.Name = "cmbubern"
        Me.cmbubern.Size = New System.Drawing.Size(85, 23)
        Me.cmbubern.TabIndex = 10
        Me.cmbubern.Text = "apply"
        Me.cmbubern.UseVisualStyleBackColor = True
        '
        'cmbabbrech
        '
        Me.cmbabbrech.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbabbrech.Location = New System.Drawing.Point(697, 272)
        Me.cmbabbrech.Name = "cmbabbrech"
        Me.cmbabbrech.Size = New System.Drawing.Size(85, 23)
        Me.cmbabbrech.TabIndex = 11
        Me.cmbabbrech.Text = "cancel"
        Me.cmbabbrech.UseVisualStyleBackColor = True
        '
        'cmbclear
        '
        Me.cmbclear.Location = New System.Drawing.Point(515, 272)
        Me.cmbclear.Name = "cmbclear"
        Me.cmbclear.Size = New System.Drawing.Size(85, 23)
        Me.cmbclear.TabIndex = 9
        Me.cmbclear.Text = "delete"
        Me.cmbclear.UseVisualStyleBackColor = True
        '
        'cmbhyper
        '
        Me.cmbhyper.Location = New System.Drawing.Point(521, 12)
        Me.cmbhyper.Name = "cmbhyper"
        Me.cmbhyper.Size = New System.Drawing.Size(85, 23)
        Me.cmbhyper.TabIndex = 7
        Me.cmbhyper.Text = "hyperlink"
        Me.cmbhyper.UseVisualStyleBackColor = True
        '
        'cmbunder_NT
        '
        Me.cmbunder_NT.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbunder_NT.Location = New System.Drawing.Point(330, 12)
        Me.cmbunder_NT.Name = "cmbunder_NT"
        Me.cmbunder_NT.Size = New System.Drawing.Size(23, 23)
        Me.cmbunder_NT.TabIndex = 1
        Me.cmbunder_NT.Text = "U"
        Me.cmbunder_NT.UseVisualStyleBackColor = True
        '
        'cmbbold_NT
        '
        Me.cmbbold_NT.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbold_NT.Location = New System.Drawing.Point(304, 12)
        Me.cmbbold_NT.Name = "cmbbold_NT"
        Me.cmbbold_NT.Size = New System.Drawing.Size(23, 23)
        Me.cmbbold_NT.TabIndex = 0
        Me.cmbbold_NT.Text = "F"
        Me.cmbbold_NT.UseVisualStyleBackColor = True
        '
        'cmbLF
        '
        Me.cmbLF.Location = New System.Drawing.Point(434, 12)
        Me.cmbLF.Name = "cmbLF"
        Me.cmbLF.Size = New System.Drawing.Size(85, 23)
        Me.cmbLF.TabIndex = 5
        Me.cmbLF.Text = "linefeed"
        Me.cmbLF.UseVisualStyleBackColor = True
        '
        'cmbemaillink
        '
        Me.cmbemaillink.Location = New System.Drawing.Point(608, 12)
        Me.cmbemaillink.Name = "cmbemaillink"
        Me.cmbemaillink.Size = New System.Drawing.Size(85, 23)
        Me.cmbemaillink.TabIndex = 6
        Me.cmbemaillink.Text = "emaillink"
        Me.cmbemaillink.UseVisualStyleBackColor = True
        '
        'lblpreview
        '
        Me.lblpreview.AutoSize = True
        Me.lblpreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreview.Location = New System.Drawing.Point(2, 19)
        Me.lblpreview.Name = "lblpreview"
        Me.lblpreview.Size = New System.Drawing.Size(55, 16)
        Me.lblpreview.TabIndex = 12
        Me.lblpreview.Text = "preview"
        '
        'cmbitalic_NT
        '
        Me.cmbitalic_NT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbitalic_NT.Location = New System.Drawing.Point(356, 12)
        Me.cmbitalic_NT.Name = "cmbitalic_NT"
        Me.cmbitalic_NT.Size = New System.Drawing.Size(23, 23)
        Me.cmbitalic_NT.TabIndex = 2
        Me.cmbitalic_NT.Text = "K"
        Me.cmbitalic_NT.UseVisualStyleBackColor = True
        '
        'cmbaligncenter_NT
        '
        Me.cmbaligncenter_NT.BackgroundImage = Global.Gallerymanager2.My.Resources.Resources.center
        Me.cmbaligncenter_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmbaligncenter_NT.Location = New System.Drawing.Point(408, 12)
        Me.cmbaligncenter_NT.Name = "cmbaligncenter_NT"
        Me.cmbaligncenter_NT.Size = New System.Drawing.Size(23, 23)
        Me.cmbaligncenter_NT.TabIndex = 4
        Me.cmbaligncenter_NT.UseVisualStyleBackColor = True
        '
        'cmbalignleft_NT
        '
        Me.cmbalignleft_NT.BackgroundImage = Global.Gallerymanager2.My.Resources.Resources.left
        Me.cmbalignleft_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmbalignleft_NT.Location = New System.Drawing.Point(382, 12)
        Me.cmbalignleft_NT.Name = "cmbalignleft_NT"
        Me.cmbalignleft_NT.Size = New System.Drawing.Size(23, 23)
        Me.cmbalignleft_NT.TabIndex = 3
        Me.cmbalignleft_NT.UseVisualStyleBackColor = True
        '
        'cmbaddpic
        '
        Me.cmbaddpic.Location = New System.Drawing.Point(695, 12)
        Me.cmbaddpic.Name = "cmbaddpic"
        Me.cmbaddpic.Size = New System.Drawing.Size(85, 23)
        Me.cmbaddpic.TabIndex = 8
        Me.cmbaddpic.Text = "addpic"
        Me.cmbaddpic.UseVisualStyleBackColor = True
        '
        'HtmlEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 303)
        Me.Controls.Add(Me.cmbaddpic)
        Me.Controls.Add(Me.cmbaligncenter_NT)
        Me.Controls.Add(Me.cmbalignleft_NT)
        Me.Controls.Add(Me.cmbitalic_NT)
        Me.Controls.Add(Me.lblpreview)
        Me.Controls.Add(Me.cmbemaillink)
        Me.Controls.Add(Me.cmbhyper)
        Me.Controls.Add(Me.cmbunder_NT)
        Me.Controls.Add(Me.cmbbold_NT)
        Me.Controls.Add(Me.cmbLF)
        Me.Controls.Add(Me.cmbubern)
        Me.Controls.Add(Me.cmbclear)
        Me.Controls.Add(Me.cmbabbrech)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HtmlEdit"
        Me.ShowInTaskbar = False
        Me.Text = "HTML-Editor zur Eingabe von Beschreibungen"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmbubern As System.Windows.Forms.Button
    Friend WithEvents cmbabbrech As System.Windows.Forms.Button
    Friend WithEvents cmbclear As System.Windows.Forms.Button
    Friend WithEvents cmbhyper As System.Windows.Forms.Button
    Friend WithEvents cmbunder_NT As System.Windows.Forms.Button
    Friend WithEvents cmbbold_NT As System.Windows.Forms.Button
    Friend WithEvents cmbLF As System.Windows.Forms.Button
    Friend WithEvents HtmlVorschau As System.Windows.Forms.WebBrowser
    Friend WithEvents txtEdit_NT As System.Windows.Forms.TextBox
    Friend WithEvents cmbemaillink As System.Windows.Forms.Button
    Friend WithEvents lblpreview As System.Windows.Forms.Label
    Friend WithEvents cmbitalic_NT As System.Windows.Forms.Button
    Friend WithEvents cmbalignleft_NT As System.Windows.Forms.Button
    Friend WithEvents cmbaligncenter_NT As System.Windows.Forms.Button
    Friend WithEvents cmbaddpic As System.Windows.Forms.Button
End Class
