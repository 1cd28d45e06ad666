' Stores per-user program settings in an XML file: global options, per-language button label sets,
' per-project gallery and HTML options, named FTP connections, browser entries and read-only URL
' values. Each accessor builds an XPath, usually filtering a Language, Project or Connection
' element by its Name child, and passes it to SETorGET_Value. That method reads when the value is
' empty and writes otherwise, creating a missing leaf with CreateNode. The constructor loads the
' file or builds the skeleton, and seeds the button labels from a default file in the program
' folder's misc directory. Changes stay in memory until Save writes the whole document.
Imports System.Xml
Imports System.Security.Cryptography

Public Class clsUserSettings

    Private XmlDoc As New XmlDataDocument
    Private XmlFile As String = "Usersettings.xml"
    Private XmlFiledefault As String = "DefaultGalleryButtonLabels.xml"

#Region "Allgemein"
    ''' <summary>
    ''' GetAlignment (0) is never stored; when passed to Html_Flash_Alignment it selects reading
    ''' instead of writing.
    ''' </summary>
    Public Enum FlAlignment
        Centered = 1
        TopCenter = 2
        None = 3
        GetAlignment = 0
    End Enum

    Public Sub New(ByVal Pfad As String, ByVal Delfile As Boolean)

        If Not My.Computer.FileSystem.DirectoryExists(Pfad) Then
            My.Computer.FileSystem.CreateDirectory(Pfad)
        End If

        XmlFile = Pfad & "\" & XmlFile
        If Delfile Then
            Try
                My.Computer.FileSystem.DeleteFile(XmlFile)
            Catch ex As Exception
                Throw ex
            End Try
        End If

        ' An existing file that has no Language names also gets the default labels imported, just
        ' like a new file.
        If My.Computer.FileSystem.FileExists(XmlFile) Then
            XmlDoc.Load(XmlFile)
            Dim x As ArrayList = GetLanguages()
            If x.Count = 0 Then
                ImportButtonlabel()
            End If
        Else
            CreateXmlBase()
            ImportButtonlabel()
        End If
    End Sub

    ''' <summary>
    ''' Writes every time it is called, with no change tracking.
    ''' </summary>
    Public Sub Save()
        Try
            XmlDoc.Save(XmlFile)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' An empty or omitted Value reads, returning the stored text or the default; any other Value
    ''' is written.
    ''' </summary>
    Public Function LanguageFileName(Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Global/LanguageFileName"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    Public Function Projectrootpath(Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Global/Projectrootpath"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    Public Function Selected_Project(Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Global/Selected_Project"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    ''' <summary>
    ''' A missing or empty node reads as "85".
    ''' </summary>
    Public Function JPEG_Compression(Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Global/JPEG_Compression"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, "85")
        Return x
    End Function
#End Region 'Allgemein

#Region "Default Button Labels"
    Public Function GetLanguages() As ArrayList
        Dim Xpath As String = "/Usersettings/Flash_Buttonlabels/Language/Name"
        Dim x As ArrayList = ReadNodeList(Xpath)
        Return x
    End Function

    ''' <summary>
    ''' Labels are stored as one Label text joined with "|": a list of "Back" and "Next" is written
    ''' as "Back|Next". Reading splits on "|" again, so a label that contains "|" comes back as two.
    ''' A write returns an empty list.
    ''' </summary>
    Public Function Buttonlabel(ByVal Sprache As String, Optional ByVal Value As ArrayList = Nothing) As ArrayList
        Dim Xpath As String = "/Usersettings/Flash_Buttonlabels/Language[Name = """ & Sprache & """]/Label"
        Dim Result As String = String.Empty
        Dim Back As New ArrayList
        Dim Label As String

        If Not IsNothing(Value) Then
            Dim str As String = String.Empty
            For Each Label In Value
                str &= Label & "|"
            Next
            ' Drops the trailing separator. An empty list leaves str empty, which SETorGET_Value
            ' treats as a read, so nothing is stored.
            If str <> String.Empty Then str = Left(str, Len(str) - 1)
            SETorGET_Value(Xpath, str, String.Empty)
        Else
            Result = SETorGET_Value(Xpath, String.Empty, String.Empty)
            ' An absent Label node reads as an empty string, which Split turns into a list holding
            ' one empty entry.
            Back.AddRange(Split(Result, "|"))
        End If
        Return Back
    End Function

    ''' <summary>
    ''' Needs the Flash_Buttonlabels section. The new Language element is appended last, so
    ''' Language[last()] in the XPath below addresses it when its Name child is created.
    ''' </summary>
    Public Sub AddButtonlabel(ByVal Name As String)
        Dim Languagelist As ArrayList = GetLanguages()
        Dim Xpath As String
        Dim Languageroot As XmlNode
        Dim NewLanguagestring As XmlNode
        ' Contains compares exact text, so names that differ only in case are both accepted.
        If Languagelist.Contains(Name) Then
            Throw New Exception("This language already exist")
        End If

        Languageroot = XmlDoc.SelectSingleNode("/Usersettings/Flash_Buttonlabels")
        NewLanguagestring = XmlDoc.CreateElement("Language")
        Languageroot.AppendChild(NewLanguagestring)
        Xpath = "/Usersettings/Flash_Buttonlabels/Language[last()]/Name"
        SETorGET_Value(Xpath, Name, String.Empty)
    End Sub

    ''' <summary>
    ''' Removes the first Language whose Name matches; a Nothing name returns without any change.
    ''' </summary>
    Public Sub DelButtonlabel(ByVal Name As String)
        If IsNothing(Name) Then Exit Sub
        Dim Languageroot As XmlNode
        Dim DeleteNode As XmlNode
        Languageroot = XmlDoc.SelectSingleNode("/Usersettings/Flash_Buttonlabels")
        DeleteNode = Languageroot.SelectSingleNode("Language[Name = """ & Name & """]")
        Languageroot.RemoveChild(DeleteNode)
    End Sub

    ''' <summary>
    ''' If no Language has Oldname, CreateNode finds no parent for the Name element and throws. An
    ''' empty Newname is treated as a read and changes nothing.
    ''' </summary>
    Public Sub RenameLanguage(ByVal Oldname As String, ByVal Newname As String)
        Dim Xpath As String = "/Usersettings/Flash_Buttonlabels/Language[Name = """ & Oldname & """]/Name"
        Dim Languagelist As ArrayList = GetLanguages()
        If Languagelist.Contains(Newname) Then
            Throw New Exception("This language already exist")
        End If

        SETorGET_Value(Xpath, Newname, String.Empty)
    End Sub

    ''' <summary>
    ''' Deletes every language and then reimports. If the default file is missing, the import
    ''' returns early and no languages remain.
    ''' </summary>
    Public Sub Reset_Buttonlabels()

        Dim Lang As String
        Dim Languagelist As ArrayList = GetLanguages()
        For Each Lang In Languagelist
            DelButtonlabel(Lang)
        Next
        ImportButtonlabel()
    End Sub

    ''' <summary>
    ''' Copies the inner XML of the default file's Flash_Buttonlabels over this document's section,
    ''' replacing every language already there. A missing default file is skipped silently, while a
    ''' file without that section throws.
    ''' </summary>
    Private Sub ImportButtonlabel()
        Dim File As String = My.Application.Info.DirectoryPath & "\misc\" & XmlFiledefault

        If Not My.Computer.FileSystem.FileExists(File) Then Exit Sub
        Dim XmlDocimport As New XmlDataDocument

        Try
            XmlDocimport.Load(File)
        Catch ex As Exception
            Throw ex
        End Try

        Dim xmlnode As XmlNode = XmlDocimport.SelectSingleNode("/Usersettings/Flash_Buttonlabels")
        Dim s As String
        If Not IsNothing(xmlnode) Then
            s = xmlnode.InnerXml
        Else
            Throw New Exception("Import fehlgeschlagen")
        End If
        Dim Rootnode As XmlNode = XmlDoc.SelectSingleNode("/Usersettings/Flash_Buttonlabels")
        Rootnode.InnerXml = s

    End Sub
#End Region 'Default Button Labels

#Region "Projects"

#Region "Global Settings"
    Public Function GetProjectnames() As ArrayList
        Dim Xpath As String = "/Usersettings/Projects/Project/Name"
        Dim x As ArrayList = ReadNodeList(Xpath)
        Return x
    End Function

    ''' <summary>
    ''' Project accessors address Project[Name = ...]. Writing to a project that does not exist
    ''' throws from CreateNode, while reading one returns the default.
    ''' </summary>
    Public Function Designname(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Designname"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    Public Function Gallery_Reverse(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Gallery_Reverse"
        Dim x As String = String.Empty
        ' Boolean settings are kept as the text "True" or "False"; an absent value reads as False
        ' here.
        x = SETorGET_Value(Xpath, Value, Boolean.FalseString)
        Return x
    End Function

    Public Function Pic_Reverse(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Pic_Reverse"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, Boolean.FalseString)
        Return x
    End Function

    Public Function Html_create(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_create"
        Dim x As String = String.Empty
        ' Unlike the reverse flags, an absent value reads as True.
        x = SETorGET_Value(Xpath, Value, Boolean.TrueString)
        Return x
    End Function

    Public Function Html_Titel(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_Titel"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    Public Function Html_Background_Color(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_Background_Color"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, "#CCCCCC")
        Return x
    End Function

    Public Function Html_Background_Textur(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_Background_Textur"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    Public Function Html_Flashwidth(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_Flashwidth"
        Dim x As String = String.Empty
        ' Width and height both default to "100%" when absent.
        x = SETorGET_Value(Xpath, Value, "100%")
        Return x
    End Function

    Public Function Html_Flashheight(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_Flashheight"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, "100%")
        Return x
    End Function

    ''' <summary>
    ''' The enum is stored by member name, for example "TopCenter". When Value is given, it is
    ''' written, and because SETorGET_Value then returns the default, the function returns None.
    ''' When reading, any text other than the three names reaches Case Else without a Return, so the
    ''' result is 0, GetAlignment.
    ''' </summary>
    Public Function Html_Flash_Alignment(ByVal Projektname As String, Optional ByVal Value As FlAlignment = FlAlignment.GetAlignment) As FlAlignment
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_Flash_Alignment"

        Dim Result As String = String.Empty, Readvalue As String = String.Empty

        If Value <> FlAlignment.GetAlignment Then
            Readvalue = Value.ToString
        End If
        Result = SETorGET_Value(Xpath, Readvalue, FlAlignment.None.ToString)


        Select Case Result

            Case FlAlignment.Centered.ToString
                Return FlAlignment.Centered

            Case FlAlignment.TopCenter.ToString
                Return FlAlignment.TopCenter

            Case FlAlignment.None.ToString
                Return FlAlignment.None
            Case Else

        End Select
    End Function

    ''' <summary>
    ''' Uses the same "|"-joined storage as Buttonlabel: an empty list is not written, and an absent
    ''' node reads as a list with one empty string.
    ''' </summary>
    Public Function Html_Filenames(ByVal Projektname As String, Optional ByVal Value As ArrayList = Nothing) As ArrayList
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Html_Filenames"
        Dim Result As String = String.Empty
        Dim Back As New ArrayList
        Dim Posi As String

        If Not IsNothing(Value) Then
            Dim str As String = String.Empty
            For Each Posi In Value
                str &= Posi & "|"
            Next
            If str <> String.Empty Then str = Left(str, Len(str) - 1)
            SETorGET_Value(Xpath, str, String.Empty)
        Else
            Result = SETorGET_Value(Xpath, String.Empty, String.Empty)
            Back.AddRange(Split(Result, "|"))
        End If
        Return Back
    End Function

    Public Function Selected_FTP(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Selected_FTP"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, Boolean.FalseString)
        Return x
    End Function
    Public Function Default_Lang(ByVal Projektname As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projektname & """]/Default_Lang"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, "0")
        Return x
    End Function

    ''' <summary>
    ''' Rejects an existing name, appends an empty Project element, then writes its Name through
    ''' Project[last()], which is the element just appended.
    ''' </summary>
    Public Sub AddProject(ByVal Projectname As String)
        Dim Projectlist As ArrayList = GetProjectnames()
        Dim Xpath As String
        Dim ProjectRoot As XmlNode
        Dim NewProject As XmlNode
        If Projectlist.Contains(Projectname) Then
            Throw New Exception("Projectname already exist")
        End If

        ProjectRoot = XmlDoc.SelectSingleNode("/Usersettings/Projects")
        NewProject = XmlDoc.CreateElement("Project")
        ProjectRoot.AppendChild(NewProject)
        Xpath = "/Usersettings/Projects/Project[last()]/Name"
        SETorGET_Value(Xpath, Projectname, String.Empty)
    End Sub

    ''' <summary>
    ''' Removes only the first Project with that name; a Nothing name returns without any change.
    ''' </summary>
    Public Sub DelProject(ByVal Name As String)
        If IsNothing(Name) Then Exit Sub
        Dim Projectroot As XmlNode
        Dim DeleteNode As XmlNode
        Projectroot = XmlDoc.SelectSingleNode("/Usersettings/Projects")
        DeleteNode = Projectroot.SelectSingleNode("Project[Name = """ & Name & """]")
        Projectroot.RemoveChild(DeleteNode)
    End Sub

    ''' <summary>
    ''' Only the new name is checked for clashes. The project's settings stay under the renamed
    ''' element, so later calls must use the new name.
    ''' </summary>
    Public Sub RenameProject(ByVal Projectname As String, ByVal Newname As String)
        Dim Xpath As String = "/Usersettings/Projects/Project[Name = """ & Projectname & """]/Name"
        Dim Projectlist As ArrayList = GetProjectnames()
        If Projectlist.Contains(Newname) Then
            Throw New Exception("Projectname already exist")
        End If

        SETorGET_Value(Xpath, Newname, String.Empty)
    End Sub

#End Region 'Global Settings

#End Region

#Region "FTP Connections"
    Public Function GetFTPConnections() As ArrayList
        Dim Xpath As String = "/Usersettings/FTP/Connection/Name"
        Dim x As ArrayList = ReadNodeList(Xpath)
        Return x
    End Function

    ''' <summary>
    ''' Connection accessors follow the project pattern: writing to an unknown connection throws
    ''' from CreateNode, while reading one returns the default.
    ''' </summary>
    Public Function Ftp_server(ByVal Name As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/FTP/Connection[Name = """ & Name & """]/Ftp_server"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    ''' <summary>
    ''' The port is kept as text, with no number or range check.
    ''' </summary>
    Public Function Ftp_port(ByVal Name As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/FTP/Connection[Name = """ & Name & """]/Ftp_port"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    Public Function Ftp_Username(ByVal Name As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/FTP/Connection[Name = """ & Name & """]/Ftp_Username"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    ''' <summary>
    ''' The password is stored encrypted for the current user; one stored in clear text by an
    ''' earlier version is read as it stands.
    ''' </summary>
    Public Function Ftp_Password(ByVal Name As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/FTP/Connection[Name = """ & Name & """]/Ftp_Password"
        Dim x As String = String.Empty
        ' A non-empty value is encrypted with the Windows data protection API under the current
        ' user scope, then stored as Base64, so decryption depends on that same Windows user
        ' account.
        If Value <> String.Empty Then Value = Convert.ToBase64String(ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(Value), Nothing, DataProtectionScope.CurrentUser))
        x = SETorGET_Value(Xpath, Value, String.Empty)
        ' Decoding is attempted on every call. Text that is not Base64 or not protected data
        ' throws, the exception is ignored, and the stored text is returned as it is.
        Try
            x = System.Text.Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(x), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As Exception
        End Try
        Return x
    End Function

    Public Function Ftp_Srvpath(ByVal Name As String, Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Usersettings/FTP/Connection[Name = """ & Name & """]/Ftp_Srvpath"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    ''' <summary>
    ''' Follows the same pattern as AddProject, in the FTP section: reject a duplicate, append, then
    ''' name the element through Connection[last()].
    ''' </summary>
    Public Sub AddFTPConnection(ByVal Name As String)
        Dim CoAccList As ArrayList = GetFTPConnections()
        Dim Xpath As String
        Dim CoAccRoot As XmlNode
        Dim NewCoAcc As XmlNode
        If CoAccList.Contains(Name) Then
            Throw New Exception("Connectionname already exist")
        End If

        CoAccRoot = XmlDoc.SelectSingleNode("/Usersettings/FTP")
        NewCoAcc = XmlDoc.CreateElement("Connection")
        CoAccRoot.AppendChild(NewCoAcc)
        Xpath = "/Usersettings/FTP/Connection[last()]/Name"
        SETorGET_Value(Xpath, Name, String.Empty)
    End Sub

    Public Sub DelFTPConnection(ByVal Name As String)
        If IsNothing(Name) Then Exit Sub
        Dim CoAccRoot As XmlNode
        Dim DeleteNode As XmlNode
        CoAccRoot = XmlDoc.SelectSingleNode("/Usersettings/FTP")
        DeleteNode = CoAccRoot.SelectSingleNode("Connection[Name = """ & Name & """]")
        CoAccRoot.RemoveChild(DeleteNode)
    End Sub

    ''' <summary>
    ''' A missing old name makes the write throw from CreateNode; an empty Newname is read rather
    ''' than written.
    ''' </summary>
    Public Sub RenameFTPConnection(ByVal Name As String, ByVal Newname As String)
        Dim Xpath As String = "/Usersettings/FTP/Connection[Name = """ & Name & """]/Name"
        Dim CoAccList As ArrayList = GetFTPConnections()

        If CoAccList.Contains(Newname) Then
            Throw New Exception("Connectionname already exist")
        End If
        SETorGET_Value(Xpath, Newname, String.Empty)
    End Sub
#End Region

#Region "Browersettings"
    ''' <summary>
    ''' Reads every child of Browser/Program in document order, whatever the child's element name.
    ''' </summary>
    Public Function GetBrowser() As ArrayList
        Dim Xpath As String = "/Usersettings/Browser/Program/*"
        Dim x As ArrayList = ReadNodeList(Xpath)
        Return x
    End Function

    ''' <summary>
    ''' Browser and Program are created one level at a time, because CreateNode adds only the last
    ''' path step and needs its parent in place; CreateXmlBase creates neither.
    ''' </summary>
    Public Sub SetBrowser(ByVal Browserlist As ArrayList)
        Dim Xpath As String
        Dim Browserroot As XmlNode
        Dim Browser As String
        Xpath = "/Usersettings/Browser"
        Browserroot = XmlDoc.SelectSingleNode(Xpath)
        If IsNothing(Browserroot) Then
            CreateNode(Xpath)
            Browserroot = XmlDoc.SelectSingleNode(Xpath)
        End If
        Xpath = "/Usersettings/Browser/Program"
        Browserroot = XmlDoc.SelectSingleNode(Xpath)
        If IsNothing(Browserroot) Then
            CreateNode(Xpath)
            Browserroot = XmlDoc.SelectSingleNode(Xpath)
        End If
        ' RemoveAll clears earlier entries, and entries are then written as Item_0, Item_1 and so
        ' on. An empty string in the list is read rather than written, so its number is skipped
        ' and no element appears for it.
        Browserroot.RemoveAll()
        Dim Item As Integer = 0
        For Each Browser In Browserlist
            Xpath = "/Usersettings/Browser/Program/Item_" & Item.ToString
            SETorGET_Value(Xpath, Browser, String.Empty)
            Item += 1
        Next
    End Sub

    ''' <summary>
    ''' Creates Browser and Preview even when only reading, so a read can add empty elements to the
    ''' document. The browser name is kept in Preview/Name.
    ''' </summary>
    Public Function PreviewBrowser(Optional ByVal Program As String = "") As String
        Dim Browserroot As XmlNode
        Dim Xpath As String = "/Usersettings/Browser"
        Browserroot = XmlDoc.SelectSingleNode(Xpath)
        If IsNothing(Browserroot) Then
            CreateNode(Xpath)
            Browserroot = XmlDoc.SelectSingleNode(Xpath)
        End If
        Xpath = "/Usersettings/Browser/Preview"
        Browserroot = XmlDoc.SelectSingleNode(Xpath)
        If IsNothing(Browserroot) Then
            CreateNode(Xpath)
            Browserroot = XmlDoc.SelectSingleNode(Xpath)
        End If
        Xpath &= "/Name"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Program, String.Empty)
        Return x
    End Function
#End Region 'Browersettings

#Region "Sonstige URLS"
    ''' <summary>
    ''' The URL values are read only. CreateXmlBase makes no URLS section, so they are empty unless
    ''' the loaded file contains one.
    ''' </summary>
    Public Function URLOnlineHelp() As String
        Dim x As String = String.Empty
        Dim Xpath As String = "/Usersettings/URLS/URLOnlineHelp"
        x = SETorGET_Value(Xpath, String.Empty, String.Empty)

        Return x

    End Function

    Public Function URLVersionCheck() As String
        Dim x As String = String.Empty
        Dim Xpath As String = "/Usersettings/URLS/URLVersionCheck"
        x = SETorGET_Value(Xpath, String.Empty, String.Empty)

        Return x
    End Function

    Public Function ProgramVersion() As String
        Dim x As String = String.Empty
        Dim Xpath As String = "/Usersettings/URLS/ProgramVersion"
        x = SETorGET_Value(Xpath, String.Empty, String.Empty)

        Return x
    End Function


#End Region 'Sonstige URLS

#Region "Allgemein"
    ''' <summary>
    ''' A write never sets Back, so after a write the function returns DefaultValue; a node whose
    ''' text is empty also reads as DefaultValue.
    ''' </summary>
    Private Function SETorGET_Value(ByVal Xpath As String, ByVal Value As String, Optional ByVal DefaultValue As String = "") As String
        Dim Back As String = String.Empty

        Dim NodeX As XmlNode = XmlDoc.SelectSingleNode(Xpath)
        If Value = String.Empty Then
            If Not IsNothing(NodeX) Then
                Back = NodeX.InnerText
            End If
        Else
            If IsNothing(NodeX) Then
                CreateNode(Xpath)
                NodeX = XmlDoc.SelectSingleNode(Xpath)
            End If
            If Not IsNothing(NodeX) Then
                NodeX.InnerText = Value
            End If
        End If

        If Back = String.Empty Then Back = DefaultValue

        Return Back
    End Function

    ''' <summary>
    ''' Returns an empty list, not Nothing, when no node matches.
    ''' </summary>
    Private Function ReadNodeList(ByVal Xpath As String) As ArrayList
        Dim Back As New ArrayList

        Dim nodelist As XmlNodeList = XmlDoc.SelectNodes(Xpath)

        For Each Knoten As XmlNode In nodelist
            Back.Add(Knoten.InnerText)
        Next
        Return Back
    End Function

    ''' <summary>
    ''' Splits at the last slash: "/Usersettings/Global/Projectrootpath" gives the parent
    ''' "/Usersettings/Global" and the element "Projectrootpath". If the parent does not exist, this
    ''' throws.
    ''' </summary>
    Private Sub CreateNode(ByVal Xpath As String)
        Dim Parentnode As XmlNode
        Dim NeuKnoten As XmlNode

        Dim Rootxpath As String
        Dim Poszaehler As Integer
        Dim Nodename As String
        Poszaehler = InStrRev(Xpath, "/")
        Rootxpath = Left(Xpath, Poszaehler - 1)
        Nodename = Mid(Xpath, Poszaehler + 1)

        Parentnode = XmlDoc.SelectSingleNode(Rootxpath)
        NeuKnoten = XmlDoc.CreateElement(Nodename)
        If Not IsNothing(Parentnode) And Not IsNothing(NeuKnoten) Then
            Parentnode.AppendChild(NeuKnoten)
        Else
            Throw New Exception("Node konnte nicht erstellt werden")
        End If
    End Sub

    ''' <summary>
    ''' Builds the declaration and the Global, Flash_Buttonlabels, Projects and FTP sections that
    ''' the Add methods and the label import expect; Browser and URLS are not created here.
    ''' </summary>
    Private Sub CreateXmlBase()
        Dim Kopfdaten As XmlDeclaration
        Dim Gallery_Definitionen As XmlNode
        Dim Button_Labels As XmlNode
        Dim Projekts As XmlNode
        Dim FTP As XmlNode
        Dim Usersettings As XmlNode

        Kopfdaten = XmlDoc.CreateXmlDeclaration("1.0", "utf-8", "yes")
        XmlDoc.AppendChild(Kopfdaten)

        Usersettings = XmlDoc.CreateElement("Usersettings")
        XmlDoc.AppendChild(Usersettings)


        Gallery_Definitionen = XmlDoc.CreateElement("Global")
        Usersettings.AppendChild(Gallery_Definitionen)

        Button_Labels = XmlDoc.CreateElement("Flash_Buttonlabels")
        Usersettings.AppendChild(Button_Labels)

        Projekts = XmlDoc.CreateElement("Projects")
        Usersettings.AppendChild(Projekts)


        FTP = XmlDoc.CreateElement("FTP")
        Usersettings.AppendChild(FTP)
    End Sub
#End Region 'Allgemein

End Class
