Partial Class ColorPickerForm
    Inherits System.Windows.Forms.Form

#Region "windows forms designer"

    ' Fehler im Windows Form-Designer, wenn dieser "Dispose" überschreibt.
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1_NT As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblrgb_NT As System.Windows.Forms.Label
    Friend WithEvents lblRgbName As System.Windows.Forms.Label
    Friend WithEvents Pallet As Gallerymanager2.Pallet
    Friend WithEvents trbRed As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents trbGreen As System.Windows.Forms.TrackBar
    Friend WithEvents trbBlue As System.Windows.Forms.TrackBar
    Friend WithEvents txtRed_NT As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtGreen_NT As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBlue_NT As System.Windows.Forms.TextBox
    Friend WithEvents Preview As System.Windows.Forms.Panel

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Pallet = New Gallerymanager2.Pallet()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBlue_NT = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtGreen_NT = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRed_NT = New System.Windows.Forms.TextBox()
        Me.trbBlue = New System.Windows.Forms.TrackBar()
        Me.trbGreen = New System.Windows.Forms.TrackBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.trbRed = New System.Windows.Forms.TrackBar()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1_NT = New System.Windows.Forms.GroupBox()
        Me.lblrgb_NT = New System.Windows.Forms.Label()
        Me.lblRgbName = New System.Windows.Forms.Label()
        Me.Preview = New System.Windows.Forms.Panel()
        Me.TabPage1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.trbBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1_NT.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Pallet)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(296, 298)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Pallet"
        '
        'Pallet
        '
        Me.Pallet.BackColor = System.Drawing.Color.White
        Me.Pallet.Location = New System.Drawing.Point(4, 4)
        Me.Pallet.Name = "Pallet"
        Me.Pallet.selectedNumber = 0
        Me.Pallet.Size = New System.Drawing.Size(290, 290)
        Me.Pallet.TabIndex = 0
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.ItemSize = New System.Drawing.Size(59, 18)
        Me.TabControl.Location = New System.Drawing.Point(8, 8)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(304, 324)
        Me.TabControl.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.txtBlue_NT)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.txtGreen_NT)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.txtRed_NT)
        Me.TabPage3.Controls.Add(Me.trbBlue)
        Me.TabPage3.Controls.Add(Me.trbGreen)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.trbRed)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(296, 298)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Mixer"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(192, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 20)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Blue"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBlue_NT
        '
        Me.txtBlue_NT.Location = New System.Drawing.Point(240, 64)
        Me.txtBlue_NT.Name = "txtBlue_NT"
        Me.txtBlue_NT.Size = New System.Drawing.Size(40, 20)
        Me.txtBlue_NT.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(192, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Green"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGreen_NT
        '
        Me.txtGreen_NT.Location = New System.Drawing.Point(240, 40)
        Me.txtGreen_NT.Name = "txtGreen_NT"
        Me.txtGreen_NT.Size = New System.Drawing.Size(40, 20)
        Me.txtGreen_NT.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(192, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Red"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRed_NT
        '
        Me.txtRed_NT.Location = New System.Drawing.Point(240, 16)
        Me.txtRed_NT.Name = "txtRed_NT"
        Me.txtRed_NT.Size = New System.Drawing.Size(40, 20)
        Me.txtRed_NT.TabIndex = 7
        '
        'trbBlue
        '
        Me.trbBlue.Location = New System.Drawing.Point(128, 32)
        Me.trbBlue.Maximum = 255
        Me.trbBlue.Name = "trbBlue"
        Me.trbBlue.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trbBlue.Size = New System.Drawing.Size(45, 256)
        Me.trbBlue.TabIndex = 6
        Me.trbBlue.TickFrequency = 15
        Me.trbBlue.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'trbGreen
        '
        Me.trbGreen.Location = New System.Drawing.Point(72, 32)
        Me.trbGreen.Maximum = 255
        Me.trbGreen.Name = "trbGreen"
        Me.trbGreen.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trbGreen.Size = New System.Drawing.Size(45, 256)
        Me.trbGreen.TabIndex = 5
        Me.trbGreen.TickFrequency = 15
        Me.trbGreen.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(128, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 23)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Blue"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(72, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 23)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Green"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Red"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'trbRed
        '
        Me.trbRed.Location = New System.Drawing.Point(16, 32)
        Me.trbRed.Maximum = 255
        Me.trbRed.Name = "trbRed"
        Me.trbRed.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trbRed.Size = New System.Drawing.Size(45, 256)
        Me.trbRed.TabIndex = 1
        Me.trbRed.TickFrequency = 15
        Me.trbRed.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(240, 364)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(68, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "ok"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(240, 336)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "cancel"
        '
        'GroupBox1_NT
        '
        Me.GroupBox1_NT.Controls.Add(Me.lblrgb_NT)
        Me.GroupBox1_NT.Controls.Add(Me.lblRgbName)
        Me.GroupBox1_NT.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1_NT.Location = New System.Drawing.Point(64, 328)
        Me.GroupBox1_NT.Name = "GroupBox1_NT"
        Me.GroupBox1_NT.Size = New System.Drawing.Size(172, 60)
        Me.GroupBox1_NT.TabIndex = 7
        Me.GroupBox1_NT.TabStop = False
        '
        'lblrgb_NT
        '
        Me.lblrgb_NT.Location = New System.Drawing.Point(16, 24)
        Me.lblrgb_NT.Name = "lblrgb_NT"
        Me.lblrgb_NT.Size = New System.Drawing.Size(36, 20)
        Me.lblrgb_NT.TabIndex = 5
        Me.lblrgb_NT.Text = "RGB:"
        Me.lblrgb_NT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRgbName
        '
        Me.lblRgbName.Location = New System.Drawing.Point(57, 24)
        Me.lblRgbName.Name = "lblRgbName"
        Me.lblRgbName.Size = New System.Drawing.Size(96, 20)
        Me.lblRgbName.TabIndex = 4
        Me.lblRgbName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Preview
        '
        Me.Preview.BackColor = System.Drawing.SystemColors.Control
        Me.Preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Preview.Location = New System.Drawing.Point(8, 336)
        Me.Preview.Name = "Preview"
        Me.Preview.Size = New System.Drawing.Size(50, 50)
        Me.Preview.TabIndex = 0
        '
        'ColorPickerForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 392)
        Me.Controls.Add(Me.Preview)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.GroupBox1_NT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColorPickerForm"
        Me.Text = "colorpicker"
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.trbBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1_NT.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
