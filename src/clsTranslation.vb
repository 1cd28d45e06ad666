' Translates the visible text of Windows Forms controls using an XML language file with two
' sections: bytext, keyed by the current display text, and byid, keyed by an ID. The constructor
' loads the file into one document, which every lookup and the CSV export read. RenameControls
' walks a form's control tree and RenameToolstrip walks a tool strip, and both replace each text
' through GetTextbyText. Export_csv flattens both sections into CSV, and Convert_csv2xml writes
' such a CSV back out as a new XML file without changing the loaded document.
Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.IO

Public Class clsTranslation

    ''' <summary>
    ''' Loaded once in the constructor and never reloaded, so a file produced by Convert_csv2xml
    ''' takes effect only in a new instance.
    ''' </summary>
    Private XmlDoc As New XmlDataDocument
    Public Sub New(ByVal XmlFile As String)
        ' A missing or malformed file makes the constructor throw, so no instance is created
        ' without a loaded document.
        Try
            XmlDoc.Load(XmlFile)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Language-Control"

    ''' <summary>
    ''' With FrmText False the form caption stays as it is; the child controls are renamed either
    ''' way.
    ''' </summary>
    Public Sub RenameControls(ByVal Formular As Form, Optional ByVal FrmText As Boolean = True)
        If FrmText Then Formular.Text = GetTextbyText(Formular.Text)
        HelpRenameControls(Formular)
    End Sub

    ''' <summary>
    ''' Menue is late-bound, so any object with an Items collection is accepted. Items whose name
    ''' ends in "_NT" keep their text. Only one level of drop-down items is renamed, under drop-down
    ''' and split buttons recognised by type name, so deeper submenus stay as they are.
    ''' </summary>
    Public Sub RenameToolstrip(ByVal Menue As Object)
        Dim i As Integer = 0
        Dim Text As String
        Dim TS As ToolStripItem
        For i = 0 To Menue.Items.Count - 1
            If Not Menue.Items(i).Name.EndsWith("_NT") Then
                Text = GetTextbyText(Menue.Items(i).text)
                Menue.Items(i).Text = Text
            End If
            If Menue.Items(i).GetType.ToString.EndsWith("ToolStripDropDownButton") Or Menue.Items(i).GetType.ToString.EndsWith("ToolStripSplitButton") Then
                For Each TS In Menue.Items(i).DropDownItems
                    If Not TS.Name.EndsWith("_NT") Then
                        Text = GetTextbyText(TS.Text)
                        TS.Text = Text
                    End If
                Next
            End If
        Next
    End Sub


    Public Function GetTextbyText(ByVal Text As String) As String
        Dim Buf As String = "N/A"
        ' Matches only an item whose text attribute equals the current text exactly. With no match
        ' the result is "N/A", and callers assign it unchanged. A text holding a double quote is
        ' put in single quotes.
        Dim Quote As String = If(Text.Contains(ControlChars.Quote), "'", ControlChars.Quote)
        Dim String1 As String = "/langdoc/bytext/item[@text =" + Quote + Text + Quote + "]/text"
        Dim node As XmlNode = XmlDoc.SelectSingleNode(String1)
        If Not IsNothing(node) Then
            Buf = node.InnerText
        End If
        Return (Buf)
    End Function

    ''' <summary>
    ''' A missing ID yields a message that names the ID, and that message still gets the
    ''' replacements below. For example, the text "Saved &lt;MYTEXT&gt;&lt;br&gt;Done" with
    ''' Inserttext "a.txt" gives "Saved a.txt", a line break, then "Done".
    ''' </summary>
    Public Function GetTextbyID(ByVal ID As String, Optional ByVal Inserttext As String = "") As String
        Dim Buf As String = "No Translation for ID: " + ID
        Dim String1 As String = "/langdoc/byid/item[@ID =" + ControlChars.Quote + ID + ControlChars.Quote + "]/text"
        Dim node As XmlNode = XmlDoc.SelectSingleNode(String1)
        If Not IsNothing(node) Then
            Buf = node.InnerText
        End If
        Buf = Replace(Buf, "<br>", vbCrLf)
        Buf = Replace(Buf, "<BR>", vbCrLf)
        Buf = Replace(Buf, "<MYTEXT>", Inserttext)
        Return (Buf)
    End Function

#End Region

    Public Sub Export_csv(ByVal Filepath As String)
        Dim CSVString As String = String.Empty
        Dim Att As XmlAttributeCollection
        ' Att.Item(0) is each item's first attribute: the text key here and the ID below. Rows are
        ' written with all bytext rows before the byid rows, which is the order Convert_csv2xml
        ' expects.
        Dim nodelist As XmlNodeList = XmlDoc.SelectNodes("/langdoc/bytext/*")
        For Each node As XmlNode In nodelist
            Att = node.Attributes
            ' Commas become "#" here too, as in the ID texts below: keys such as "top, center" have one.
            CSVString += "bytext," + Att.Item(0).Value.Replace(",", "#") + "," + node.InnerText.Replace(",", "#") + vbCrLf
        Next

        nodelist = XmlDoc.SelectNodes("/langdoc/byid/*")
        For Each node As XmlNode In nodelist
            Att = node.Attributes
            CSVString += "byid," + Att.Item(0).Value + "," + node.InnerText.Replace(",", "#") + vbCrLf
        Next

        ' Append is False, so any existing file is overwritten. The output is Windows-1252, the
        ' same code page Convert_csv2xml reads.
        Dim OutFile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Filepath, False, System.Text.Encoding.GetEncoding(1252))
        OutFile.Write(CSVString)
        OutFile.Close()
    End Sub

    ''' <summary>
    ''' Each row is split on commas into section, key and text, and "#" turns back into a comma in
    ''' both key and text. For example, the row "bytext,top# center,oben" gives an item whose text
    ''' attribute is "top, center". Any row whose first field is not "bytext" is written as an ID
    ''' item.
    ''' </summary>
    Public Sub Convert_csv2xml(ByVal Filepath As String, ByVal Xmlfile As String)
        On Error Resume Next
        Dim writer As New XmlTextWriter(Xmlfile, System.Text.Encoding.UTF8)
        Dim bytextsection As Boolean = False
        Dim byidsection As Boolean = False
        Dim InFile As StreamReader
        Dim line() As String

        With writer
            .Formatting = Formatting.Indented
            .Indentation = 3
            .IndentChar = " "c
            .WriteStartDocument(True)
            .WriteStartElement("langdoc")
            InFile = My.Computer.FileSystem.OpenTextFileReader(Filepath, System.Text.Encoding.GetEncoding(1252))
            Do
                line = Split(InFile.ReadLine(), ",")
                ' Rows must be grouped as Export_csv writes them: bytext rows first, then byid
                ' rows. The byid element opens at the first byid row, after closing bytext.
                If line(0) = "bytext" And bytextsection = False Then
                    bytextsection = True
                    .WriteStartElement("bytext")
                ElseIf line(0) = "byid" And byidsection = False Then
                    If bytextsection Then .WriteEndElement()
                    bytextsection = False
                    byidsection = True
                    .WriteStartElement("byid")
                End If
                If line(0) = "bytext" Then
                    .WriteStartElement("item")
                    .WriteAttributeString("text", line(1).Replace("#", ","))
                    .WriteElementString("text", line(2).Replace("#", ","))
                    .WriteEndElement()
                Else
                    .WriteStartElement("item")
                    .WriteAttributeString("ID", line(1))
                    .WriteElementString("text", line(2).Replace("#", ","))
                    .WriteEndElement()
                End If
            Loop Until InFile.EndOfStream = True
            InFile.Close()
            ' The first call closes byid, or bytext if there were no byid rows; the second closes
            ' langdoc.
            .WriteEndElement()
            .WriteEndElement()
            .WriteEndDocument()
            .Close()
        End With
    End Sub

#Region "Private"

    ''' <summary>
    ''' Child controls are renamed before their parent, depth first. Unnamed controls, names ending
    ''' in "_NT" and WebBrowser controls are skipped, and a control that rejects the new text keeps
    ''' its old one.
    ''' </summary>
    Private Sub HelpRenameControls(ByVal Sammler As Object)
        Dim Text As String = "N/A"
        For Each k As Control In Sammler.Controls
            If k.Controls.Count > 0 Then
                HelpRenameControls(k)
            End If
            If Not k.Name.EndsWith("_NT") And k.Name <> String.Empty And k.GetType.ToString <> "System.Windows.Forms.WebBrowser" Then
                Text = GetTextbyText(k.Text)
                Try
                    k.Text = Text
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    Private Sub Write_Log(ByVal Entry As String)
        ' Each call appends one line to a log file in the user's Documents folder, using
        ' Windows-1252 and creating the file if it is absent.
        Dim Pfad As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "/GM2_log.txt"
        Using Writer As New StreamWriter(Pfad, True, System.Text.Encoding.GetEncoding(1252))
            Writer.WriteLine(Entry)
            Writer.Close()
        End Using
    End Sub

#End Region

End Class
