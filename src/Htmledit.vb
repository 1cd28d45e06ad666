''' <summary>
''' A dialog form for editing an HTML fragment as plain markup, with a live rendered preview beside
''' it. The caller sets Edittext, Caption, RootPath and SharedPath before showing the form and reads
''' Edittext back after it closes. On load, a leading centred-paragraph wrapper is stripped and
''' remembered in Align_Center. The formatting buttons insert tags at the caret or around the
''' selection, and every text change re-renders the preview through ToHtml. On close, the wrapper is
''' put back if Align_Center is still set.
''' </summary>
Public Class HtmlEdit

#Region "Declarations"
    Private _Edittext As String = String.Empty
    Private _Caption As String = String.Empty
    Private _RootPath As String = String.Empty
    Private _SharedPath As String = String.Empty
    Private Align_Center As Boolean = False

#End Region

#Region "Properties"

    Public Property Edittext() As String
        Get
            Return _Edittext
        End Get
        Set(ByVal value As String)
            _Edittext = value
        End Set
    End Property
    Public WriteOnly Property RootPath() As String
        Set(ByVal value As String)
            _RootPath = value
        End Set
    End Property
    Public WriteOnly Property SharedPath() As String
        Set(ByVal value As String)
            _SharedPath = value
        End Set
    End Property

    Public WriteOnly Property Caption() As String
        Set(ByVal value As String)
            _Caption = value
        End Set
    End Property
#End Region


    Private Sub HtmlEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = _Caption
        Me.Icon = My.Resources.gm


        ' Text marked with this prefix needs a Yes answer before editing continues; any other
        ' answer closes the form.
        If _Edittext.StartsWith("[LINK]") Then
            Dim Result As DialogResult = MessageBox.Show(frmmain.Translation.GetTextbyID("0028", ""), "Gallerymanger", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If Result <> DialogResult.Yes Then
                Me.Close()
            End If
        End If

        ' Replace removes every occurrence of the opening tag and of each "</p>", not only the
        ' outer wrapper, so inner paragraph closings are lost too.
        If _Edittext.StartsWith("<p align=""center"">") Then
            Align_Center = True
            _Edittext = Replace(_Edittext, "<p align=""center"">", "")
            _Edittext = Replace(_Edittext, "</p>", "")
        End If


        ' Picture insertion builds its target file path from both values, so the button stays
        ' disabled unless both were set.
        If _RootPath = String.Empty Or _SharedPath = String.Empty Then
            cmbaddpic.Enabled = False
        End If

        frmmain.Translation.RenameControls(Me, False)

        ' Assigning Text raises TextChanged, which draws the first preview; the caret is then
        ' placed at the end with nothing selected.
        txtEdit_NT.Text = _Edittext
        txtEdit_NT.SelectionStart = _Edittext.Length
        txtEdit_NT.SelectionLength = 0
        txtEdit_NT.Focus()
        Me.CenterToParent()

    End Sub

    ''' <summary>
    ''' Edittext only holds the edited result after this runs, so the caller must read it after the
    ''' form has closed.
    ''' </summary>
    Private Sub HtmlEdit_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Align_Center Then
            _Edittext = "<p align=""center"">" & txtEdit_NT.Text & "</p>"
        Else
            _Edittext = txtEdit_NT.Text
        End If
    End Sub

#Region "Eingabe / Weitergabe"
    Private Sub txtEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEdit_NT.TextChanged
        ' The whole preview document is rebuilt on every keystroke and on every programmatic Text
        ' assignment.
        HtmlVorschau.DocumentText = ToHtml(txtEdit_NT.Text)
    End Sub

#End Region

#Region "Buttons"

    Private Sub cmbclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbclear.Click
        ' Clear already triggers a preview rebuild; the blank DocumentText set below replaces that
        ' coloured empty page. Clearing _Edittext has no lasting effect, because FormClosed
        ' overwrites it from the text box.
        txtEdit_NT.Clear()
        _Edittext = ""
        HtmlVorschau.DocumentText = ""
    End Sub

    Private Sub cmbbold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbbold_NT.Click
        Dim selectionstart As Integer = txtEdit_NT.SelectionStart
        Dim selectionend As Integer = txtEdit_NT.SelectionStart + txtEdit_NT.SelectionLength
        ' The closing tag goes in first so that selectionstart is still valid for the opening tag.
        ' For "abc" with "b" selected (start 1, end 2), this gives "ab</b>c", then "a<b>b</b>c".
        ' The caret lands at 2+7=9, since "<b>" and "</b>" add 3+4 characters.
        txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionend, "</b>")
        txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<b>")
        txtEdit_NT.SelectionStart = selectionend + 7
        txtEdit_NT.SelectionLength = 0
        txtEdit_NT.ScrollToCaret()
        txtEdit_NT.Focus()
    End Sub

    Private Sub cmbunder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbunder_NT.Click
        Dim selectionstart As Integer = txtEdit_NT.SelectionStart
        Dim selectionend As Integer = txtEdit_NT.SelectionStart + txtEdit_NT.SelectionLength
        ' Same end-first insertion as bold; "<u>" plus "</u>" also add 7 characters, which puts
        ' the caret after the closing tag.
        txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionend, "</u>")
        txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<u>")
        txtEdit_NT.SelectionStart = selectionend + 7
        txtEdit_NT.SelectionLength = 0
        txtEdit_NT.ScrollToCaret()
        txtEdit_NT.Focus()
    End Sub

    Private Sub cmbitalic_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbitalic_NT.Click
        Dim selectionstart As Integer = txtEdit_NT.SelectionStart
        Dim selectionend As Integer = txtEdit_NT.SelectionStart + txtEdit_NT.SelectionLength
        ' Same end-first insertion as bold; "<i>" plus "</i>" add 7 characters.
        txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionend, "</i>")
        txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<i>")
        txtEdit_NT.SelectionStart = selectionend + 7
        txtEdit_NT.SelectionLength = 0
        txtEdit_NT.ScrollToCaret()
        txtEdit_NT.Focus()
    End Sub

    Private Sub cmbLF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLF.Click
        Dim selectionstart As Integer = txtEdit_NT.SelectionStart
        txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<br>" & vbCrLf)
        ' "<br>" plus vbCrLf is 6 characters, so the caret lands just after the line break.
        txtEdit_NT.SelectionStart = selectionstart + 6
        txtEdit_NT.SelectionLength = 0
        txtEdit_NT.ScrollToCaret()
        txtEdit_NT.Focus()
    End Sub

    Private Sub cmbhyper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbhyper.Click
        Dim newstartpos As Integer
        Dim newendpos As Integer

        ' Returns Nothing on cancel; otherwise returns a "|"-separated string whose first part is
        ' used as the link text and whose second part is used as the address.
        Dim result As String = Htmledit_links.Show(txtEdit_NT.SelectedText, Htmledit_links.Type.hyperlink)

        If IsNothing(result) Then Exit Sub

        Dim values As String() = Split(result, "|")

        Dim selectionstart As Integer = txtEdit_NT.SelectionStart

        If txtEdit_NT.SelectedText <> "" Then

            newendpos = txtEdit_NT.SelectionStart + txtEdit_NT.SelectionLength
            txtEdit_NT.Text = txtEdit_NT.Text.Insert(newendpos, "</u></a>")
            txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<a href=""http://" & values(1) & """ target=""_blank""><u>")
            ' The fixed 45 is the opening markup without the address (16 + 21 characters) plus the
            ' 8-character "</u></a>". Adding the address length therefore puts the caret after the
            ' closing tag.
            newstartpos = newendpos + values(1).Length + 45

        Else

            txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<a href=""http://" & values(1) & """ target=""_blank""><u>" & values(0) & "</u></a>")
            ' Example: text "x" and address "a.b" inserted at 0 give 0+1+3+45=49, which is the
            ' full inserted length.
            newstartpos = selectionstart + values(0).Length + values(1).Length + 45

        End If

        txtEdit_NT.SelectionStart = newstartpos
        txtEdit_NT.SelectionLength = 0
        txtEdit_NT.ScrollToCaret()
        txtEdit_NT.Focus()
    End Sub

    Private Sub emaillink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbemaillink.Click
        Dim newstartpos As Integer
        Dim newendpos As Integer

        Dim result As String = Htmledit_links.Show(txtEdit_NT.SelectedText, Htmledit_links.Type.emaillink)

        If IsNothing(result) Then Exit Sub

        Dim values As String() = Split(result, "|")

        Dim selectionstart As Integer = txtEdit_NT.SelectionStart

        If txtEdit_NT.SelectedText <> "" Then

            newendpos = txtEdit_NT.SelectionStart + txtEdit_NT.SelectionLength
            txtEdit_NT.Text = txtEdit_NT.Text.Insert(newendpos, "</u></a>")
            txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<a href=""mailto:" & values(1) & """><u>")
            ' The mailto markup is 16 + 5 characters around the address, plus the 8-character
            ' closing, giving 29.
            newstartpos = newendpos + values(1).Length + 29

        Else

            txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, "<a href=""mailto:" & values(1) & """><u>" & values(0) & "</u></a>")
            ' The caret ends at the insertion point plus the full inserted length: address, link
            ' text and the 29 fixed characters.
            newstartpos = selectionstart + values(1).Length + values(0).Length + 29

        End If

        txtEdit_NT.SelectionStart = newstartpos
        txtEdit_NT.SelectionLength = 0
        txtEdit_NT.ScrollToCaret()
        txtEdit_NT.Focus()
    End Sub

    Private Sub cmbaddpic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbaddpic.Click

        Dim OpenImageDialog As New OpenFileDialog
        OpenImageDialog.Filter = frmmain.Translation.GetTextbyID("0101", "")
        OpenImageDialog.Multiselect = False
        OpenImageDialog.Title = frmmain.Translation.GetTextbyText("select file")

        If OpenImageDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim SelectedFile As String = OpenImageDialog.FileName
            ' The name is lowercased, so the copy in the shared folder and the img src both use
            ' the lowercase form.
            Dim SelectedName As String = IO.Path.GetFileName(SelectedFile).ToLower
            Dim pfad As String = _RootPath & _SharedPath & "\" & SelectedName


            'copy the selected file to shared-folder
            If SelectedFile <> pfad Then
                Try
                    ' The existing file is overwritten; if the copy fails, a message is shown and
                    ' nothing is inserted.
                    My.Computer.FileSystem.CopyFile(SelectedFile, pfad, True)
                Catch ex As Exception
                    MessageBox.Show(frmmain.Translation.GetTextbyID("0008", SelectedName), "Gallerymanger", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If

            ' The image is opened only to read its size, then disposed straight away so that the
            ' file handle is released.
            Dim img As New Bitmap(SystemPath(pfad))

            ' Example: a SharedPath of "\pics\shared" becomes "pics/shared", the relative form
            ' written into the src attribute.
            Dim realpath As String = Replace(Mid(_SharedPath, 2, _SharedPath.Length), "\", "/")
            Dim h As Integer = img.Height
            Dim w As Integer = img.Width
            img.Dispose()
            Dim result As String = "<img src=""" & realpath & "/" & SelectedName & """ width=""" & w & """ height=""" & h & """ border=""0"">"
            Dim selectionstart As Integer = txtEdit_NT.SelectionStart
            txtEdit_NT.Text = txtEdit_NT.Text.Insert(selectionstart, result)
            ' The caret moves past the inserted img tag.
            txtEdit_NT.SelectionStart = selectionstart + result.Length
            txtEdit_NT.SelectionLength = 0
            txtEdit_NT.ScrollToCaret()
            txtEdit_NT.Focus()

        End If

    End Sub

    Private Sub cmbalignleft_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbalignleft_NT.Click
        Align_Center = False
        ' The text itself is unchanged, so TextChanged does not fire and the preview must be
        ' rebuilt here. The flag also decides the wrapper added in FormClosed.
        HtmlVorschau.DocumentText = ToHtml(txtEdit_NT.Text)
        txtEdit_NT.Focus()
    End Sub
    Private Sub cmbaligncenter_NT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbaligncenter_NT.Click
        Align_Center = True
        HtmlVorschau.DocumentText = ToHtml(txtEdit_NT.Text)
        txtEdit_NT.Focus()
    End Sub

#End Region

#Region "Helper"
    ''' <summary>
    ''' Builds the full preview page only; nothing it adds is written back to the edited text.
    ''' </summary>
    Private Function ToHtml(ByVal Text As String) As String

        If Align_Center Then
            ' The same wrapper that FormClosed adds, so the preview matches the saved result.
            Text = "<p align=""center"">" & Text & "</p>"
        End If

        ' Relative image sources are prefixed with RootPath only in this preview copy, so the
        ' stored markup keeps the relative path.
        Text = Replace(Text, "<img src=""", "<img src=""" & _RootPath & "/") ' to view img in preview

        Dim result As String

        With frmmain.ProjConfig
            ' The first two characters of each configured colour string are dropped, and the
            ' configured font size is scaled by 0.2 for the font tag's size attribute.
            result = "<html>" & vbCrLf & "<body bgcolor='" & .Fontbackcolor.Remove(0, 2) & "' text='" & .Fontcolor.Remove(0, 2) & "'>" & vbCrLf & "<font size='" & .Fontsize * 0.2 & "' face='" & .Fontface & "'>" & vbCrLf & Text & "</font></body></html>"
        End With
        Return result
    End Function

#End Region
End Class
