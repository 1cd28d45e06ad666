Option Strict On
Imports System.Threading
Imports System.Net
Imports System.Text
Imports System.IO


Public Class RequestState

    Public request As WebRequest = Nothing
    Public Sub New()
    End Sub
End Class 'RequestState 


''' <summary>
''' Sends form-urlencoded data by POST, blocks until the request body has been written, then reads
''' the reply synchronously as text.
''' </summary>
Class WebRequest_POST
    Private m_url As String
    ''' <summary>
    ''' One per instance, so each call waits only for its own request body.
    ''' </summary>
    Public allDone As New ManualResetEvent(False)
    ' An error of ReadCallback, rethrown on the calling thread.
    Private m_Error As Exception
    Private m_PostVariable As String


    Public Sub New(ByVal URL As String)

        m_url = URL

    End Sub

    Public Function GetResponse(ByVal PostVariable As String) As String
        ' Kept in a field because ReadCallback takes the body from here, not from the
        ' RequestState.
        m_PostVariable = PostVariable
        Dim request As WebRequest = WebRequest.Create(m_url)
        Dim rs As New RequestState()
        rs.request = request

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/x-www-form-urlencoded"
        ' Set the Method property of the request to POST.
        rs.request.Method = "POST"

        ' Start the asynchronous operation.
        allDone.Reset()
        m_Error = Nothing

        Try
            Dim Result As IAsyncResult = request.BeginGetRequestStream(AddressOf ReadCallback, rs)
        Catch ex As Exception

            Throw ex
        End Try

        ' Blocks until ReadCallback has written and closed the request stream; the response is
        ' only requested after that.
        allDone.WaitOne()
        If m_Error IsNot Nothing Then Throw m_Error

        Dim response As WebResponse = Nothing
        Try
            response = request.GetResponse()
        Catch ex As Exception

            Throw ex
        End Try


        Dim streamResponse As Stream = response.GetResponseStream()
        Dim streamRead As New StreamReader(streamResponse)
        Dim readBuff(256) As [Char]
        Dim count As Integer = streamRead.Read(readBuff, 0, 256)

        Dim outputData As [String] = ""
        ' Read returns 0 at end of stream, so an empty reply yields "".
        Do While count > 0
            Dim outputBuffer As String = New [String](readBuff, 0, count)
            outputData += outputBuffer
            count = streamRead.Read(readBuff, 0, 256)
        Loop
        streamResponse.Close()
        streamRead.Close()
        response.Close()

        Return outputData
    End Function

    Private Sub ReadCallback(ByVal asynchronousResult As IAsyncResult)


        Dim rs As RequestState = CType(asynchronousResult.AsyncState, RequestState)
        Dim request As WebRequest = rs.request

        ' End the asynchronous operation.
        Dim streamResponse As Stream = Nothing
        Try
            streamResponse = request.EndGetRequestStream(asynchronousResult)
        Catch ex As WebException
            ' Handed to the waiting thread; thrown here it would end the process.
            m_Error = ex
            allDone.[Set]()
            Return
        End Try

        Dim postdata As [String] = m_PostVariable
        ' Create UTF8 encoded byte[] from the String
        ' The body is sent as UTF-8 bytes as given, so PostVariable must already be url-encoded to
        ' match the ContentType.
        Dim byteData As Byte() = Encoding.UTF8.GetBytes(postdata)
        ' Write data
        streamResponse.Write(byteData, 0, byteData.Length)
        ' Closing the stream completes the body before the waiting thread is released.
        streamResponse.Close()

        ' Signal the main application thread that
        ' the operation is complete.
        allDone.[Set]()

    End Sub


End Class
