' Shared helpers: checking and creating folders, reordering or deleting numbered gallery_N folders
' on disk, mirroring list indexes, checking the user and their rights, counting files, extracting
' icons, cleaning file names, probing a URL and timing code. MoveGalFolder works out the new order
' in memory, then renames folders to match it. It calls Verz_da_erstelle to create any missing
' source folder before renaming. The only module state is the three private fields behind Stopuhr,
' so its calls pair up across the whole program.
Imports System.Runtime.InteropServices
Imports System.Drawing


Module Help_Method
    ''' <summary>
    ''' Stopuhr toggle: True means the next call starts timing. DiffZeit holds the start time and
    ''' TSpan the last measured span.
    ''' </summary>
    Private Anfangen As Boolean = True
    Private DiffZeit As DateTime
    Private TSpan As TimeSpan

    ''' <summary>
    ''' Returns False for an empty path, which is the function's default value, and for a missing
    ''' folder when Anlegen is False; every other case returns True. When Anlegen is set, a missing
    ''' folder is created, after a Yes/No question built from text 0009 if Message is True.
    ''' </summary>
    Public Function Verz_da_erstelle(ByVal Folder As String, Optional ByVal Anlegen As Boolean = False, Optional ByVal Message As Boolean = False) As Boolean

        Dim result As System.Windows.Forms.DialogResult
        If Folder = String.Empty Then
            Exit Function
        Else
            Verz_da_erstelle = True
        End If

        If Not My.Computer.FileSystem.DirectoryExists(Folder) Then
            If Anlegen Then
                If Message Then result = MessageBox.Show(frmmain.Translation.GetTextbyID("0009", Folder), "Gallerymanager", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Else result = Windows.Forms.DialogResult.Yes
                If result = System.Windows.Forms.DialogResult.Yes Then
                    My.Computer.FileSystem.CreateDirectory(Folder)
                End If
            Else
                Verz_da_erstelle = False
            End If


        End If
    End Function

    ''' <summary>
    ''' Convert an array to a delimited string
    ''' </summary>
    ''' <returns> string with the array values separated by |</returns>
    Public Function Array2String(ByVal MYarray As Array) As String
        Dim tempstr As String = String.Empty
        ' Every element is cast to String and followed by a separator, so {"a","b"} gives "a|b|"
        ' and an empty array gives an empty string.
        For Each tempvar As String In MYarray
            tempstr += tempvar & "|"
        Next
        Return tempstr
    End Function


    ''' <summary>
    ''' Retrieve the Username
    ''' </summary>
    Public Function GetUserName() As String
        If TypeOf My.User.CurrentPrincipal Is
                System.Security.Principal.WindowsPrincipal Then
            ' The user is using Windows authentication.
            Dim parts() As String = Split(My.User.Name, "\", , CompareMethod.Binary)
            Return parts(1)
        Else
            Return My.User.Name
        End If
    End Function

    ''' <summary>
    ''' Test if Admin
    ''' </summary>
    Public Function IsAdmin() As Boolean
        Dim administrator As Boolean = False

        Try
            Dim principal As New System.Security.Principal.WindowsPrincipal(System.Security.Principal.WindowsIdentity.GetCurrent())
            ' Or evaluates both role checks, and membership in either Administrators or Power
            ' Users counts. Any exception leaves the result False.
            If principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator) Or principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.PowerUser) Then
                administrator = True
            End If

        Catch ex As Exception

        End Try
        ' Test if NT-Base OS
        If Not IsNTOS() Then
            ' On a platform outside the NT family the result is True whatever the role checks
            ' found.
            administrator = True
        End If
        Return administrator

    End Function
    Private Function IsNTOS() As Boolean

        Dim OS As OperatingSystem = Environment.OSVersion

        ' Only the Win32NT platform counts as NT; Win32Windows and every other value give False.
        Select Case OS.Platform
            Case PlatformID.Win32Windows
                Return False
            Case PlatformID.Win32NT
                Return True
            Case Else
                Return False

        End Select

    End Function

#Region "Movegalfolder"
    ''' <summary>
    ''' The value picks the branch in MoveGalFolder; Delete removes the selected folders instead of
    ''' moving them.
    ''' </summary>
    Enum Direction
        MoveUp = 1
        MoveDown = 2
        MoveTop = 3
        MoveBottom = 4
        [Delete] = 5
    End Enum
    ''' <summary>
    ''' Anzahl_Gal is the number of folders gallery_1 to gallery_N under Gallerypfad, and list value
    ''' k stands for folder gallery_(k+1). Indexe holds the selected zero-based positions and must
    ''' be in ascending order for the removal loop below.
    ''' </summary>
    Public Sub MoveGalFolder(ByVal Anzahl_Gal As Integer, ByVal Indexe As ArrayList, ByVal varDirection As Help_Method.Direction, ByVal Gallerypfad As String)
        Dim tempq As New Queue()

        Dim tmpAL_complete As New ArrayList
        Dim i, inew As Integer
        Dim strnew, strtemp As String
        ' The working list starts as the order 0 to Anzahl_Gal-1, so each value is its folder
        ' number minus one.
        For i = 0 To Anzahl_Gal - 1
            tmpAL_complete.Add(i)
        Next
        ' The queue keeps the selected items in selection order for reinsertion or deletion.
        For i = 0 To Indexe.Count - 1
            tempq.Enqueue(tmpAL_complete(CType(Indexe(i), Integer)))
        Next

        ' Removing from the highest index down keeps the lower indexes valid; removing in
        ' ascending order would shift them.
        For i = Indexe.Count - 1 To 0 Step -1
            tmpAL_complete.RemoveAt(CType(Indexe(i), Integer))
        Next

        Select Case varDirection
            Case Direction.MoveTop
                ' The queue enumerates front to back, so moved items keep their relative order at
                ' the top or bottom.
                tmpAL_complete.InsertRange(0, tempq)
            Case Direction.MoveBottom
                tmpAL_complete.InsertRange(tmpAL_complete.Count, tempq)

            Case Direction.MoveUp
                For i = 0 To Indexe.Count - 1
                    inew = CInt(Indexe(i)) - 1


                    If inew < i Then inew = i

                    ' Each item goes one slot earlier, but not above the items already placed, so
                    ' selected galleries at the top stay. With five galleries and index 2
                    ' selected, the result is [0,2,1,3,4].
                    tmpAL_complete.Insert(inew, tempq.Dequeue)
                Next

            Case Direction.MoveDown
                For i = 0 To Indexe.Count - 1
                    inew = CInt(Indexe(i)) + 1

                    ' Clamping to Count appends an item that would pass the end. With five
                    ' galleries and index 2 selected, the result is [0,1,3,2,4].
                    If inew > tmpAL_complete.Count Then inew = tmpAL_complete.Count

                    tmpAL_complete.Insert(inew, tempq.Dequeue)
                Next

            Case Direction.Delete
                For i = 0 To Indexe.Count - 1
                    Try
                        ' Deleted folders are simply dropped from the list; the renaming below
                        ' closes the gap. A folder that is not there counts as deleted; any other
                        ' failure stops here, before folders are renamed and the list changes.
                        My.Computer.FileSystem.DeleteDirectory(Gallerypfad & "\gallery_" & (CInt(tempq.Dequeue) + 1).ToString, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As IO.DirectoryNotFoundException

                    End Try

                Next
        End Select

        ' First pass: each folder whose position changed is renamed to temp_(new position), so no
        ' rename hits a name still in use. A missing source folder is first created empty so that
        ' its rename does not fail. Deleting index 1 of five leaves [0,2,3,4], so gallery_3,
        ' gallery_4 and gallery_5 become temp_2, temp_3 and temp_4.
        For i = 0 To tmpAL_complete.Count - 1
            If i <> CInt(tmpAL_complete(i)) Then
                strnew = Gallerypfad & "\gallery_" & (CInt(tmpAL_complete(i)) + 1).ToString
                If Not My.Computer.FileSystem.DirectoryExists(strnew) Then Verz_da_erstelle(strnew, True)
                strtemp = "temp_" & (i + 1).ToString
                My.Computer.FileSystem.RenameDirectory(strnew, strtemp)
            End If
        Next

        ' Second pass gives each temp folder its final gallery_ name; in the example, temp_2 to
        ' temp_4 become gallery_2 to gallery_4.
        For i = 0 To tmpAL_complete.Count - 1
            If i <> CInt(tmpAL_complete(i)) Then
                strnew = Gallerypfad & "\temp_" & (i + 1).ToString
                strtemp = "gallery_" & (i + 1).ToString
                My.Computer.FileSystem.RenameDirectory(strnew, strtemp)
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Mirrors each index within a list of Anzeintraege entries: with five entries, 0 maps to 4 and
    ''' 4 maps to 0.
    ''' </summary>
    Public Function LstIndices_reverse(ByVal Indexe As ArrayList, ByVal Anzeintraege As Integer) As ArrayList
        LstIndices_reverse = New ArrayList
        Dim Index As Integer
        For Each Index In Indexe
            LstIndices_reverse.Add(Anzeintraege - Index - 1)
        Next

    End Function
    ''' <summary>
    ''' Single-index form of the same mirroring.
    ''' </summary>
    Public Function LstIndex_reverse(ByVal Index As Integer, ByVal Anzeintraege As Integer) As Integer
        Return Anzeintraege - Index - 1
    End Function
    ''' <summary>
    ''' Copies the selected indexes into an ArrayList in the collection's order, which is the form
    ''' MoveGalFolder and LstIndices_reverse take.
    ''' </summary>
    Public Function LstSelectedIndices2AL(ByVal Indexe As ListBox.SelectedIndexCollection) As ArrayList
        Dim LstAl As New ArrayList
        Dim i As Integer
        For i = 0 To Indexe.Count - 1
            LstAl.Add(Indexe(i))
        Next


        Return LstAl
    End Function


#Region "Getinfo aus Dateien ermitteln"

    ''' <summary>
    ''' Bestimmt die Anzahl der Dateien eines Verzeichnisses und seiner Unterverzeichnisse
    ''' </summary>
    ''' <param name="Verzeichnis">Das Verzeichnis</param>
    Public Function GetnumberofFilesinFolder(ByVal Verzeichnis As String) As Long

        Dim fullFileList As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        ' Counts files in all subfolders; a missing folder makes GetFiles throw rather than return
        ' zero.
        fullFileList = My.Computer.FileSystem.GetFiles(Verzeichnis, FileIO.SearchOption.SearchAllSubDirectories)
        Return fullFileList.Count
    End Function
    ''' <summary>
    ''' The Auto declaration lets the runtime choose the ANSI or Unicode entry point for the string
    ''' parameter.
    ''' </summary>
    Private Declare Auto Function ExtractIcon _
                                  Lib "shell32.dll" ( _
                                  ByVal hIcon As IntPtr, _
                                  ByVal lpszExeFileName As String, _
                                  ByVal nIconIndex As Integer) _
                                  As IntPtr
    Function GetIconFromFile(ByVal File As String, ByVal Index As Integer) As Icon

        Dim NewHandle As IntPtr
        Dim TheIcon As Icon
        ' Any failure while extracting or wrapping the icon returns Nothing instead of throwing.
        Try
            NewHandle = ExtractIcon(IntPtr.Zero, File, Index)
            TheIcon = Icon.FromHandle(NewHandle)
            Return TheIcon
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
#End Region

    Public Function AdjustPath(ByVal Input As String) As String
        Dim reg As System.Text.RegularExpressions.Regex
        ' Strips the characters Windows forbids in file names; the doubled quote in the pattern is
        ' one quote character. For example, "a:b?c" becomes "abc".
        reg = New System.Text.RegularExpressions.Regex("[\\/:*?""<>|]")
        Return reg.Replace(Input, String.Empty)
    End Function


    Public Function CheckURL( _
            ByVal URL As String _
            ) As Boolean

        Try

            Dim reqHTTP As System.Net.HttpWebRequest
            Dim rspHTTP As System.Net.WebResponse

            ' WebRequest.Create returns the base type and the assignment converts it. A URL whose
            ' scheme does not give an HttpWebRequest fails here and ends as False.
            reqHTTP = _
               System.Net.WebRequest.Create(URL)

            ' The timeout is in milliseconds, so a host that gives no answer within three seconds
            ' counts as unreachable.
            reqHTTP.Timeout = 3000

            rspHTTP = reqHTTP.GetResponse()
            rspHTTP.Close()

            Return True

        Catch ex As Exception

            ' IndexOf must be above zero, so 407 counts only when it is not at the very start of
            ' the message. Any other failure falls through to False.
            If ex.Message.IndexOf("407") > 0 Then
                ' Proxy authentication required
                Return True
            End If

        End Try

        ' Ist nur erreicht wenn eine Ausnahmebedingung
        ' eingetroffen ist
        Return False

    End Function


#Region "Zeitmessung f end"
    Sub Stopuhr(Optional ByVal text As String = "")

        ' Calls alternate: the first records the start time, and the next shows the elapsed time
        ' and rearms. For example, 1.5 seconds shows as 0:0:0:1:500, with text as the caption.
        If Anfangen = True Then
            ' Link zu Datum und Uhrzeit aktueller Zeit

            DiffZeit = Date.Now
            Anfangen = False


        Else
            Dim NDiffZeit As DateTime

            NDiffZeit = Date.Now
            TSpan = NDiffZeit.Subtract(DiffZeit)
            MsgBox(TSpan.Days & ":" & TSpan.Hours & ":" & TSpan.Minutes & ":" & TSpan.Seconds & ":" & TSpan.Milliseconds, MsgBoxStyle.Information, text)
            Anfangen = True

        End If
    End Sub

#End Region


End Module
