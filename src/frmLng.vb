''' <summary>
''' Dialog that lists languages not yet in use and returns the one the user picks. The shared Show
''' function builds the form with the in-use list, shows it modally, then reads Response before
''' disposing the form. The constructor fills the list box by taking GetLanguages and removing every
''' used entry. The apply handler stores the selected text in Response and closes the dialog.
''' </summary>
Public Class frmLng
    ''' <summary>
    ''' Set only by the apply button when an item is selected, so Show returns Nothing if the dialog
    ''' is closed any other way.
    ''' </summary>
    Protected Response As String

    ''' <summary>
    ''' loads languages from Lang-XML into listbox
    ''' </summary>
    Public Sub New(ByVal Usedlng As ArrayList)

        ' Ruft die Designer-Unterstützung auf.
        Me.InitializeComponent()

        ' Fügt Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Dim Lngs As ArrayList = frmmain.Usersettings.GetLanguages
        Dim lng As String
        ' Used languages are removed from the available set, e.g. GetLanguages {de, en, fr} with
        ' Usedlng {en} leaves de and fr in the list.
        For Each lng In Usedlng
            If Lngs.Contains(lng) = True Then
                Lngs.Remove(lng)
            End If
        Next
        ' When no language remains, a placeholder line is shown and apply is disabled, so the
        ' placeholder text can never be returned as a language.
        If Lngs.Count = 0 Then
            Me.lstBotLng.Items.Add(frmmain.Translation.GetTextbyText("no language available"))
            Me.cmbubern.Enabled = False
        Else
            Me.lstBotLng.Items.AddRange(Lngs.ToArray)
        End If
    End Sub

    ''' <summary>
    ''' displays dialog and returns choosen language
    ''' </summary>
    Public Shared Function Show(ByVal Usedlng As ArrayList) As String
        Dim x As New frmLng(Usedlng)
        x.ShowDialog()

        Show = x.Response
        x.Dispose()
    End Function

    ''' <summary>
    ''' handles clicks on apply button
    ''' </summary>
    Private Sub cmbubern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbubern.Click
        ' With no selection an error is shown and the dialog stays open.
        If Me.lstBotLng.SelectedIndex = -1 Then
            MessageBox.Show(frmmain.Translation.GetTextbyID("0022", ""), "Gallerymanger", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Me.Response = Me.lstBotLng.SelectedItem.ToString
        Me.Close()
    End Sub

    Private Sub frmLng_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmmain.Translation.RenameControls(Me, True)
        Me.Icon = My.Resources.gm
        Me.CenterToParent()
    End Sub
End Class
