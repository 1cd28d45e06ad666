' Builds the settings window: it lists the Lang*.xml files in the application's Language folder
' with the language, version and translator read from each file's header, and lets the user pick
' one. Picking a file and pressing the apply button stores that file name in the user settings and
' restarts the application. A track bar edits the JPEG compression value, which is shown live and
' saved when focus leaves it. The import and gallery-path buttons hand their work to the main
' form.
Imports System.Xml
Imports Microsoft.VisualBasic.FileIO.FileSystem

Public Class frmsettings
    Private Sellanguage As String = String.Empty
    ''' <summary>
    ''' Built once, when the form is created, from the main form's application path.
    ''' </summary>
    Private LngFilepath As String = frmmain.MyAppPath & "\Language"


    Private Sub frmsettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmmain.Translation.RenameControls(Me, True)
        Me.Icon = My.Resources.gm
        Me.CenterToParent()


        '===============
        'language
        '===============

        lsvApplang.Columns.Add(frmmain.Translation.GetTextbyText("filename"), 130, HorizontalAlignment.Left)
        lsvApplang.Columns.Add(frmmain.Translation.GetTextbyText("language"), 70, HorizontalAlignment.Left)
        lsvApplang.Columns.Add(frmmain.Translation.GetTextbyText("version"), 50, HorizontalAlignment.Center)
        lsvApplang.Columns.Add(frmmain.Translation.GetTextbyText("translator"), 115, HorizontalAlignment.Left)

        ' settings
        tb_Jpgcomp.Value = Integer.Parse(frmmain.Usersettings.JPEG_Compression(""))

        Dim Langfiles As ObjectModel.ReadOnlyCollection(Of String)

        Try
            ' If the Language folder cannot be read, or holds no Lang*.xml file, loading stops
            ' here, and the current-language label keeps its designer value.
            Langfiles = My.Computer.FileSystem.GetFiles(LngFilepath, FileIO.SearchOption.SearchTopLevelOnly, "Lang*.xml")
        Catch ex As Exception

            Exit Sub
        End Try


        ' With no files found, the list stays empty and the current-language label is not filled
        ' in.
        If Langfiles.Count <= 0 Then
            Exit Sub
        End If
        Dim filename As String

        Dim XmlHeader As ArrayList

        Dim FileItem As New ListViewItem()

        Dim lngxmlheader As String

        ' BeginUpdate and EndUpdate hold back redrawing while the list is rebuilt, and Clear drops
        ' items from any earlier load.
        lsvApplang.BeginUpdate()
        lsvApplang.Items.Clear()
        For Each lang As String In Langfiles
            filename = System.IO.Path.GetFileName(lang)

            Try
                XmlHeader = ReadXmlHeader(lang)
            Catch ex As Exception
                ' A malformed language file is left out of the list.
                Continue For
            End Try

            FileItem = New ListViewItem(filename)
            lsvApplang.Items.Add(FileItem)

            ' The header values arrive in the order language, version, translator, which fills the
            ' columns after the file name.
            For Each lngxmlheader In XmlHeader
                FileItem.SubItems.Add(lngxmlheader)
            Next

        Next

        lsvApplang.EndUpdate()

        ' Shows the stored file name, not the row picked in the list.
        lblcurrentlangout_NT.Text = frmmain.Usersettings.LanguageFileName("")

    End Sub

    Private Sub frmsettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()

    End Sub
    Private Sub lsvApplang_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvApplang.SelectedIndexChanged

        ' When the selection is cleared, Sellanguage keeps the last picked file, so apply still
        ' uses it.
        If lsvApplang.SelectedItems.Count <> 1 Then

            Exit Sub
        End If

        ' 1 Eintrag

        Sellanguage = lsvApplang.SelectedItems(0).Text

    End Sub

    Private Sub cmbubern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbubern.Click

        ' Nothing happens if no row has been picked since the form opened.
        If Sellanguage = String.Empty Then
            Exit Sub
        End If

        ' übernehmen

        frmmain.Usersettings.LanguageFileName(Sellanguage)

        ' The chosen file is only saved here. Restart closes the application and starts it again.
        Application.Restart()

    End Sub


    Private Function ReadXmlHeader(ByVal XmlFilepath As String) As ArrayList

        Dim retValue As New ArrayList

        Dim xmlDoc As New XmlDataDocument()
        ' With no resolver, external DTDs and entities named in a file are not fetched while
        ' loading.
        xmlDoc.XmlResolver = Nothing

        Try
            ' Load errors go to the caller, which skips that file.
            xmlDoc.Load(XmlFilepath)
        Catch ex As Exception
            Throw
        End Try

        Dim xnode As XmlNode

        Dim xstr As String

        ' A missing element adds an empty string, so the list always has three entries and the
        ' columns stay aligned. For example, a header holding only language and translator gives
        ' {language, "", translator}.
        xstr = "/langdoc/header/language"
        xnode = xmlDoc.SelectSingleNode(xstr)
        If Not IsNothing(xnode) Then
            retValue.Add(xnode.InnerText)
        Else
            retValue.Add("")
        End If

        xstr = "/langdoc/header/version"
        xnode = xmlDoc.SelectSingleNode(xstr)
        If Not IsNothing(xnode) Then
            retValue.Add(xnode.InnerText)
        Else
            retValue.Add("")
        End If

        xstr = "/langdoc/header/translator"
        xnode = xmlDoc.SelectSingleNode(xstr)
        If Not IsNothing(xnode) Then
            retValue.Add(xnode.InnerText)
        Else
            retValue.Add("")
        End If

        Return retValue

    End Function
    ' jpg comp

    Private Sub tb_Jpgcomp_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Jpgcomp.ValueChanged
        ' The text box mirrors the track bar on every change.
        txt_jpgcomp_NT.Text = tb_Jpgcomp.Value.ToString
    End Sub

    Private Sub tb_Jpgcomp_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Jpgcomp.Leave
        'set jpg comp
        frmmain.Usersettings.JPEG_Compression(tb_Jpgcomp.Value.ToString)

    End Sub

    Private Sub cmbImportFromR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbImportFromR1.Click
        ' The import itself is done by the main form.
        frmmain.Import_R1()

    End Sub

    Private Sub cmbImportFromR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbImportFromR2.Click
        frmmain.Import_R2()
    End Sub

    Private Sub cmbChGalleryPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChGalleryPath.Click
        frmmain.Change_GalleryPath()

    End Sub
End Class
