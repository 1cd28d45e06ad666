Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' FTP client of the program: one control connection, a passive data connection per file.
''' MessageString holds the server's last reply. A refused connection or login throws an
''' IOException with that reply.
''' </summary>
Public Class clsFTP
    Private m_server As String
    Private m_user As String
    Private m_password As String
    Private m_port As Integer
    Private m_message As String = String.Empty
    Private m_client As TcpClient
    Private m_reader As StreamReader
    Private m_stream As NetworkStream

    ''' <summary>
    ''' The target folder is entered (and created) by the caller after Login, so it is not used here.
    ''' </summary>
    Public Sub New(ByVal Server As String, ByVal Folder As String, ByVal User As String, ByVal Password As String, ByVal Port As Integer)
        m_server = Server
        m_user = User
        m_password = Password
        m_port = Port
    End Sub

    Public ReadOnly Property MessageString() As String
        Get
            Return m_message
        End Get
    End Property

    Public Function Login() As Boolean
        Try
            m_client = New TcpClient(m_server, m_port)
        Catch ex As SocketException
            m_message = ex.Message
            Throw New IOException("Keine Verbindung zu " & m_server & ":" & m_port)
        End Try
        m_client.ReceiveTimeout = 30000
        m_stream = m_client.GetStream()
        m_reader = New StreamReader(m_stream, Encoding.UTF8)
        If ReadReply() <> 220 Then Throw New IOException(m_message)

        Dim code As Integer = SendCommand("USER " & m_user)
        If code = 331 Then code = SendCommand("PASS " & m_password)
        If code <> 230 Then Throw New IOException(m_message)
        Return True
    End Function

    Public Sub SetBinaryMode(ByVal Binary As Boolean)
        If Binary Then
            SendCommand("TYPE I")
        Else
            SendCommand("TYPE A")
        End If
    End Sub

    Public Function ChangeDirectory(ByVal Name As String) As Boolean
        Return SendCommand("CWD " & Name) = 250
    End Function

    Public Function CreateDirectory(ByVal Name As String) As Boolean
        Return SendCommand("MKD " & Name) = 257
    End Function

    ''' <summary>
    ''' Stores the file under its own name in the current folder. With Resumed the upload goes on
    ''' after the part already on the server.
    ''' </summary>
    Public Sub UploadFile(ByVal FileName As String, ByVal Resumed As Boolean)
        Dim offset As Long = 0
        Dim name As String = Path.GetFileName(FileName)
        If Resumed AndAlso SendCommand("SIZE " & name) = 213 Then
            offset = Long.Parse(m_message.Substring(4).Trim)
            SendCommand("REST " & offset)
        End If

        Dim data As TcpClient = OpenDataConnection()
        Dim code As Integer = SendCommand("STOR " & name)
        If code <> 125 And code <> 150 Then
            data.Close()
            Throw New IOException(m_message)
        End If
        Using input As New FileStream(FileName, FileMode.Open, FileAccess.Read)
            input.Seek(offset, SeekOrigin.Begin)
            input.CopyTo(data.GetStream())
        End Using
        data.Close()
        If ReadReply() <> 226 Then Throw New IOException(m_message)
    End Sub

    Public Sub CloseConnection()
        If m_client Is Nothing Then Exit Sub
        Try
            If m_client.Connected Then SendCommand("QUIT")
        Catch ex As Exception
        End Try
        m_client.Close()
        m_client = Nothing
    End Sub

    ''' <summary>
    ''' Asks for passive mode and connects to the address of the reply "227 ... (h1,h2,h3,h4,p1,p2)".
    ''' </summary>
    Private Function OpenDataConnection() As TcpClient
        If SendCommand("PASV") <> 227 Then Throw New IOException(m_message)
        Dim start As Integer = m_message.IndexOf("(")
        Dim parts() As String = m_message.Substring(start + 1, m_message.IndexOf(")") - start - 1).Split(","c)
        Dim host As String = String.Join(".", parts, 0, 4)
        Return New TcpClient(host, Integer.Parse(parts(4)) * 256 + Integer.Parse(parts(5)))
    End Function

    Private Function SendCommand(ByVal Command As String) As Integer
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(Command & vbCrLf)
        m_stream.Write(bytes, 0, bytes.Length)
        Return ReadReply()
    End Function

    ''' <summary>
    ''' Reads one reply, also a multi-line one ("230-" up to "230 "), and returns its code.
    ''' </summary>
    Private Function ReadReply() As Integer
        Dim line As String = m_reader.ReadLine()
        If line Is Nothing Then Throw New IOException("Verbindung vom Server getrennt")
        Do While line.Length > 3 AndAlso line.Chars(3) = "-"c
            Dim last As String = m_reader.ReadLine()
            If last Is Nothing Then Throw New IOException("Verbindung vom Server getrennt")
            If last.StartsWith(line.Substring(0, 3) & " ") Then line = last
        Loop
        m_message = line
        Return Integer.Parse(line.Substring(0, 3))
    End Function
End Class
