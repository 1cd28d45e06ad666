' Keeps machine-wide registration data, a name and a key, in an XML file, and writes it back only
' when needed. The constructor loads the file, or builds a bare Commonsettings/Registerdata
' skeleton when none exists, and sets the change flag that Save checks. Name and Regkey each read
' or write through SETorGET_Value. SETorGET_Value creates a missing leaf element with CreateNode
' and marks the document changed on every write.
Imports System.Xml
Public Class clsCommonSettings

    Private XmlDoc As New XmlDataDocument
    Private XmlFile As String = "Commonsettings.xml"
    ''' <summary>
    ''' Set True by the constructor for a new skeleton and by every write; while it is False, Save
    ''' writes nothing.
    ''' </summary>
    Private Reg_changed As Boolean

    Public Sub New(ByVal Pfad As String, ByVal Delfile As Boolean)

        If Not My.Computer.FileSystem.DirectoryExists(Pfad) Then
            My.Computer.FileSystem.CreateDirectory(Pfad)
        End If
        XmlFile = Pfad & "\" & XmlFile

        ' Deleting first forces the skeleton branch below, so the instance starts from a fresh
        ' document.
        If Delfile Then
            Try
                My.Computer.FileSystem.DeleteFile(XmlFile)
            Catch ex As Exception
                Throw ex
            End Try
        End If

        If My.Computer.FileSystem.FileExists(XmlFile) Then

            XmlDoc.Load(XmlFile)
            Reg_changed = False
        Else

            CreateXmlBase()
            Reg_changed = True
        End If
    End Sub

    Public Sub Save()
        ' Both conditions must hold: something changed since loading, and Help_Method.IsAdmin
        ' returns True; otherwise nothing is written.
        If Not Reg_changed Or Not Help_Method.IsAdmin Then Exit Sub
        Try
            XmlDoc.Save(XmlFile)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' An empty or omitted Value reads. Any other Value is written, and the call then returns the
    ''' empty default rather than the written text.
    ''' </summary>
    Public Function Name(Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Commonsettings/Registerdata/Name"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function

    Public Function Regkey(Optional ByVal Value As String = "") As String
        Dim Xpath As String = "/Commonsettings/Registerdata/Regkey"
        Dim x As String = String.Empty
        x = SETorGET_Value(Xpath, Value, String.Empty)
        Return x
    End Function


    Private Function SETorGET_Value(ByVal Xpath As String, ByVal Value As String, Optional ByVal DefaultValue As String = "") As String
        Dim Back As String = String.Empty

        Dim NodeX As XmlNode = XmlDoc.SelectSingleNode(Xpath)
        ' Empty means read, so an empty string can never be stored, and a missing node reads as
        ' DefaultValue.
        If Value = String.Empty Then
            If Not IsNothing(NodeX) Then
                Back = NodeX.InnerText
            End If
        Else
            Reg_changed = True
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


    Private Sub CreateNode(ByVal Xpath As String)
        Dim Parentnode As XmlNode
        Dim NeuKnoten As XmlNode

        Dim Rootxpath As String
        Dim Poszaehler As Integer
        Dim Nodename As String
        ' Splits at the last slash: "/Commonsettings/Registerdata/Name" gives the parent
        ' "/Commonsettings/Registerdata" and the element "Name". Only one level is created, so the
        ' parent must already exist.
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

    Private Sub CreateXmlBase()
        Dim Kopfdaten As XmlDeclaration
        Dim Bereichsknoten As XmlNode
        Dim Daten As XmlNode
        Kopfdaten = XmlDoc.CreateXmlDeclaration("1.0", "utf-8", "yes")
        XmlDoc.AppendChild(Kopfdaten)
        Daten = XmlDoc.CreateElement("Commonsettings")
        XmlDoc.AppendChild(Daten)
        Bereichsknoten = XmlDoc.CreateElement("Registerdata")
        Daten.AppendChild(Bereichsknoten)
    End Sub

End Class
