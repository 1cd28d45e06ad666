Imports System.Text

''' <summary>
''' Converts the config.txt of a release-1 project into the config_0.txt that clsConfig loads.
''' Release 1 wrote the same "&amp;key=value&amp;" lines in code page 1252 for a single language.
''' Every key is taken over as it stands, except these release-1 keys:
''' - title: the title of the start page, handed back to the caller and not written;
''' - backgroundcolor: "0xRRGGBB", kept, and handed back as the start page colour "#RRGGBB";
''' - languages and button_label: replaced by the button language and its labels.
''' </summary>
Public Class clsImport

    ''' <summary>
    ''' Returns "colour|title", e.g. "#DCDCDC|My pictures".
    ''' </summary>
    Public Function ImportConfR1(ByVal Gallerypath As String, ByVal Buttonlanguage As String, ByVal Buttonlabels As ArrayList) As String
        Dim Encoding1252 As Encoding = Encoding.GetEncoding(1252)
        Dim Config As String = My.Computer.FileSystem.ReadAllText(Gallerypath & "\config.txt", Encoding1252)
        Dim Colour As String = String.Empty
        Dim Title As String = String.Empty
        Dim Output As New StringBuilder
        Dim Paramterlist() As String

        ' Splitting at "&" leaves the line breaks between two entries as pieces without "=".
        For Each Entry As String In Config.Split("&"c)
            Paramterlist = Split(Entry, "=", 2)
            If Paramterlist.Length < 2 Then Continue For
            Select Case Paramterlist(0)
                Case "title"
                    Title = Paramterlist(1)
                    Continue For
                Case "languages", "button_label"
                    Continue For
                Case "backgroundcolor"
                    Colour = "#" & Mid(Paramterlist(1), 3)
            End Select
            Output.Append("&" & Entry & "&" & vbNewLine)
        Next
        Output.Append("&languages=" & Buttonlanguage & "&" & vbNewLine)
        Output.Append("&button_label=" & String.Join("|", Buttonlabels.ToArray) & "&" & vbNewLine)

        My.Computer.FileSystem.WriteAllText(Gallerypath & "\config_0.txt", Output.ToString, False, Encoding1252)
        Return Colour & "|" & Title
    End Function
End Class
