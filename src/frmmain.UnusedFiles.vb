' Collects the image file names referenced by HTML texts and deletes folder files that none of
' them name. FindFilename fills the shared list, so it must finish before DelnotusedFiles uses
' that list.
Imports System.IO

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region "Methodes"
    Enum Auswahl
        Sound = 1
        Picture = 2
    End Enum

    Private Sub FindFilename(ByVal Texte As ArrayList, ByRef Al As ArrayList)
        Dim i, i2 As Integer, StrFile As String
        For Each UpString As String In Texte
            i = 1
            Do
                i = InStr(i, UpString, "<img src=", CompareMethod.Text)
                If i > 0 Then
                    i += 9
                    i2 = InStr(i + 1, UpString, ControlChars.Quote, CompareMethod.Text)
                    ' The search for "<img src=" ignores case. After i += 9, i is the 1-based
                    ' position of the opening quote, which as a 0-based index is the name's first
                    ' character. For <img src="a.jpg">, that gives Substring(10, 5), which is
                    ' a.jpg.
                    StrFile = System.IO.Path.GetFileName(UpString.Substring(i, i2 - i - 1))
                    If Not Al.Contains(StrFile) Then Al.Add(StrFile)
                    i = i2 + 1
                End If
            Loop Until i = 0
        Next
    End Sub

    Private Sub DelnotusedFiles(ByVal Filelist As ArrayList, ByVal Folder As String)
        Dim filepaths As String() = System.IO.Directory.GetFiles(Folder)
        For Each StrFilePath As String In filepaths
            ' Only top-level files are checked, and the names are compared case-sensitively. A
            ' file that cannot be deleted stays in place.
            If Not Filelist.Contains(System.IO.Path.GetFileName(StrFilePath)) Then

                Try
                    My.Computer.FileSystem.DeleteFile(StrFilePath)
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
#End Region



End Class
