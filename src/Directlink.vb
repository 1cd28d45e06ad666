Public Class Directlink
    ''' <summary>
    ''' Stays Nothing unless Apply passes its checks, which is how Show tells a cancelled dialog
    ''' from an applied one.
    ''' </summary>
    Protected Response As String
    ' The web prefix of the link being edited, added back by Apply.
    Private Webprefix As String = "http://"
    Public Shared Function Show(ByVal Linktext As String) As String
        Dim Dia As Directlink = New Directlink(Linktext)
        Try
            ' After No the constructor has already closed (disposed) the dialog.
            If Not Dia.IsDisposed Then Dia.ShowDialog()
            If IsNothing(Dia.Response) Then
                Show = Linktext
            Else
                Show = Dia.Response
            End If
        Catch ex As Exception
            ' Any exception while showing the dialog also hands back the caller's text unchanged.
            Show = Linktext
        End Try
        Dia.Dispose()

    End Function
    Public Sub New(ByVal Linktext As String)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Icon = My.Resources.gm
        ' Fügen Sie Initialisierungen nach dem InitializeComponent() Aufruf hinzu.
        Linktext = Replace(Linktext, vbNewLine, "")
        ' An existing "[LINK]" marks text already holding a link; "no" starts a new empty
        ' hyperlink; any other text prompts whether to replace it with a new link.
        If Linktext.IndexOf("[LINK]") <> -1 Then
            Linktext = Replace(Linktext, "[LINK]", "")
        ElseIf Linktext = "no" Then
            Linktext = String.Empty
            Me.opthyperlink.Checked = True
        Else
            Dim result As DialogResult
            result = MessageBox.Show(My.Forms.frmmain.Translation.GetTextbyID("0027", ""), "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Linktext = String.Empty
                Me.opthyperlink.Checked = True
            Else
                Me.Close()
            End If
        End If
        If Linktext.IndexOf("mailto:") <> -1 Then
            Linktext = Replace(Linktext, "mailto:", "")
            Me.optemaillink.Checked = True
        End If
        If Linktext.IndexOf("http://") <> -1 Then
            Linktext = Replace(Linktext, "http://", "")
            Me.opthyperlink.Checked = True
        End If
        If Linktext.IndexOf("https://") <> -1 Then
            Linktext = Replace(Linktext, "https://", "")
            Webprefix = "https://"
            Me.opthyperlink.Checked = True
        End If
        Me.txtlinkadress_NT.Text = Linktext
        Me.txtlinkadress_NT.Select()
        ' Puts the caret after the last character so the user can keep typing the address.
        Me.txtlinkadress_NT.SelectionStart = Me.txtlinkadress_NT.Text.Length()
        Me.txtlinkadress_NT.SelectionLength = 0
        Me.txtlinkadress_NT.Focus()
    End Sub


    Private Sub Htmledit_links_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Forms.frmmain.Translation.RenameControls(Me, True)
        Me.CenterToParent()

    End Sub

    Private Sub cmbapply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbapply.Click
        ' On an empty address a message is shown and the dialog stays open.
        If Me.txtlinkadress_NT.Text = String.Empty Then
            MessageBox.Show(My.Forms.frmmain.Translation.GetTextbyID("0023", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        Dim prot As String
        Dim Address As String = Me.txtlinkadress_NT.Text
        If Me.opthyperlink.Checked Then
            If Address.IndexOf(".") = -1 Then
                MessageBox.Show(My.Forms.frmmain.Translation.GetTextbyID("0038", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            prot = Webprefix
        Else
            ' An e-mail address needs both "@" and "."; a hyperlink needs only ".".
            If Address.IndexOf("@") = -1 Or Address.IndexOf(".") = -1 Then
                MessageBox.Show(My.Forms.frmmain.Translation.GetTextbyID("0038", ""), "Gallerymanager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            prot = "mailto:"
        End If
        Me.Response = "[LINK]" & prot & Address
        Me.Close()
    End Sub


    ''' <summary>
    ''' Both option buttons share this handler, so the sample label always matches the selected link
    ''' type.
    ''' </summary>
    Private Sub optlink_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opthyperlink.CheckedChanged, optemaillink.CheckedChanged
        If Me.opthyperlink.Checked = True Then
            Me.lbllinkbsp_NT.Text = "www.sample-site.example"
        Else
            Me.lbllinkbsp_NT.Text = "info@sample-site.example"
        End If
    End Sub
End Class
