''' <summary>
''' Modal dialog that collects a link's text and address and returns them as one "text|address"
''' string. Show creates the form, blocks in ShowDialog, reads Response and then disposes the form.
''' The constructor picks email or hyperlink captions and locks any preset text. The apply handler
''' validates both fields before it sets Response and closes.
''' </summary>
Public Class Htmledit_links
    Enum Type
		hyperlink = 1
		emaillink = 2
	End Enum
	''' <summary>
	''' Stays Nothing unless apply succeeds, so Show returns Nothing when the dialog is closed any
	''' other way.
	''' </summary>
	Protected Response As String
	Shared Function Show(ByVal Linktext As String, ByVal Type As Type) As String
		Dim frm As New Htmledit_links(Linktext, Type)
		frm.ShowDialog()
		Show = frm.Response
		frm.Dispose()
	End Function
	Public Sub New(ByVal Linktext As String, ByVal Type As Type)
		MyBase.New()
		Me.InitializeComponent()
		Me.Icon = My.Resources.gm
		' Line breaks are stripped, so text made only of CRLFs counts as empty below.
		Linktext = Replace(Linktext, vbCrLf, "")
		If Type = Type.emaillink Then
            Me.Text = "emaillink"
            Me.lbllinkadress.Text = "emaillink"
            Me.lbllinkbsp_NT.Text = "info@photoalbum.example"
        Else
            Me.Text = "hyperlink"
            Me.lbllinkbsp_NT.Text = "www.photoalbum.example"
        End If
		' Preset text is read-only and the caret goes to the end of the address field.
		If Linktext = String.Empty Then
			Me.txtlinktext_NT.ReadOnly = False
			Me.txtlinktext_NT.Focus()
		Else
			Me.txtlinktext_NT.ReadOnly = True
			Me.txtlinktext_NT.Text = Linktext
			Me.txtlinkadress_NT.Select()
			Me.txtlinkadress_NT.SelectionStart = Me.txtlinkadress_NT.Text.Length
			Me.txtlinkadress_NT.SelectionLength = 0
			Me.txtlinkadress_NT.Focus()
		End If
	End Sub
	Private Sub Htmledit_links_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		frmmain.Translation.RenameControls(Me, True)
		Me.CenterToParent()
	End Sub
	Private Sub cmbapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbapply.Click
		' Or evaluates both tests; if either field is empty, the error box shows and the dialog
		' stays open.
		If Me.txtlinktext_NT.Text = String.Empty Or Me.txtlinkadress_NT.Text = String.Empty Then
			MessageBox.Show(frmmain.Translation.GetTextbyID("0023", ""), "Gallerymanger", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		Else
			Dim linkadress As String = Me.txtlinkadress_NT.Text
			' For example, text "Home" and address "site" give "Home|site".
			Me.Response = Me.txtlinktext_NT.Text & "|" & linkadress
			Me.Close()
		End If
	End Sub
End Class
