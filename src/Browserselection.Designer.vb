<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Browserselection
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
        Me.lsvbrowser = New System.Windows.Forms.ListView
        Me.cmbbrowserdown_NT = New System.Windows.Forms.Button
        Me.cmbbrowserup_NT = New System.Windows.Forms.Button
        Me.cmbBrowseradd = New System.Windows.Forms.Button
        Me.cmbremoveBrowser = New System.Windows.Forms.Button
        Me.cmbubern = New System.Windows.Forms.Button
        Me.cmbabbrech = New System.Windows.Forms.Button
        Me.cmbprimarybrowser = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lsvbrowser
        '
        Me.lsvbrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsvbrowser.FullRowSelect = True
        Me.lsvbrowser.GridLines = True
        Me.lsvbrowser.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvbrowser.HideSelection = False
        Me.lsvbrowser.LabelEdit = True
        Me.lsvbrowser.Location = New System.Drawing.Point(12, 12)
        Me.lsvbrowser.MultiSelect = False
        Me.lsvbrowser.Name = "lsvbrowser"
        Me.lsvbrowser.Size = New System.Drawing.Size(417, 150)
        Me.lsvbrowser.TabIndex = 0
        Me.lsvbrowser.UseCompatibleStateImageBehavior = False
        Me.lsvbrowser.View = System.Windows.Forms.View.Details
        '
        'cmbbrowserdown_NT
        '
        Me.cmbbrowserdown_NT.BackgroundImage = My.Resources.Resources.runter
        Me.cmbbrowserdown_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbbrowserdown_NT.Location = New System.Drawing.Point(436, 90)
        Me.cmbbrowserdown_NT.Name = "cmbbrowserdown_NT"
        Me.cmbbrowserdown_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbbrowserdown_NT.TabIndex = 9
        Me.cmbbrowserdown_NT.UseVisualStyleBackColor = True
        '
        'cmbbrowserup_NT
        '
        Me.cmbbrowserup_NT.BackgroundImage = My.Resources.Resources.hoch
        Me.cmbbrowserup_NT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmbbrowserup_NT.Location = New System.Drawing.Point(436, 59)
        Me.cmbbrowserup_NT.Name = "cmbbrowserup_NT"
        Me.cmbbrowserup_NT.Size = New System.Drawing.Size(25, 25)
        Me.cmbbrowserup_NT.TabIndex = 8
        Me.cmbbrowserup_NT.UseVisualStyleBackColor = True
        '
        'cmbBrowseradd
        '
        Me.cmbBrowseradd.Location = New System.Drawing.Point(11, 168)
        Me.cmbBrowseradd.Name = "cmbBrowseradd"
        Me.cmbBrowseradd.Size = New System.Drawing.Size(111, 23)
        Me.cmbBrowseradd.TabIndex = 10
        Me.cmbBrowseradd.Text = "add browser"
        Me.cmbBrowseradd.UseVisualStyleBackColor = True
        '
        'cmbremoveBrowser
        '
        Me.cmbremoveBrowser.Location = New System.Drawing.Point(128, 168)
        Me.cmbremoveBrowser.Name = "cmbremoveBrowser"
        Me.cmbremoveBrowser.Size = New System.Drawing.Size(111, 23)
        Me.cmbremoveBrowser.TabIndex = 11
        Me.cmbremoveBrowser.Text = "remove browser"
        Me.cmbremoveBrowser.UseVisualStyleBackColor = True
        '
        'cmbubern
        '
        Me.cmbubern.Location = New System.Drawing.Point(286, 219)
        Me.cmbubern.Name = "cmbubern"
        Me.cmbubern.Size = New System.Drawing.Size(85, 23)
        Me.cmbubern.TabIndex = 12
        Me.cmbubern.Text = "apply"
        Me.cmbubern.UseVisualStyleBackColor = True
        '
        'cmbabbrech
        '
        Me.cmbabbrech.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmbabbrech.Location = New System.Drawing.Point(377, 219)
        Me.cmbabbrech.Name = "cmbabbrech"
        Me.cmbabbrech.Size = New System.Drawing.Size(85, 23)
        Me.cmbabbrech.TabIndex = 13
        Me.cmbabbrech.Text = "cancel"
        Me.cmbabbrech.UseVisualStyleBackColor = True
        '
        'cmbprimarybrowser
        '
        Me.cmbprimarybrowser.Location = New System.Drawing.Point(334, 168)
        Me.cmbprimarybrowser.Name = "cmbprimarybrowser"
        Me.cmbprimarybrowser.Size = New System.Drawing.Size(95, 23)
        Me.cmbprimarybrowser.TabIndex = 14
        Me.cmbprimarybrowser.Text = "primary browser"
        Me.cmbprimarybrowser.UseVisualStyleBackColor = True
        '
        'Browserselection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 254)
        Me.Controls.Add(Me.cmbprimarybrowser)
        Me.Controls.Add(Me.cmbabbrech)
        Me.Controls.Add(Me.cmbubern)
        Me.Controls.Add(Me.cmbremoveBrowser)
        Me.Controls.Add(Me.cmbBrowseradd)
        Me.Controls.Add(Me.cmbbrowserdown_NT)
        Me.Controls.Add(Me.cmbbrowserup_NT)
        Me.Controls.Add(Me.lsvbrowser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Browserselection"
        Me.ShowInTaskbar = False
        Me.Text = "define preview browser"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lsvbrowser As System.Windows.Forms.ListView
    Friend WithEvents cmbbrowserdown_NT As System.Windows.Forms.Button
    Friend WithEvents cmbbrowserup_NT As System.Windows.Forms.Button
    Friend WithEvents cmbBrowseradd As System.Windows.Forms.Button
    Friend WithEvents cmbremoveBrowser As System.Windows.Forms.Button
    Friend WithEvents cmbubern As System.Windows.Forms.Button
    Friend WithEvents cmbabbrech As System.Windows.Forms.Button
    Friend WithEvents cmbprimarybrowser As System.Windows.Forms.Button
End Class
