' Sends an HTTP GET to a fixed base URL with a query string and returns the whole response body as
' text.
Imports System.net
Imports System.io

Public Class WebRequest_GET
    Private m_url As String

    Public Sub New(ByVal URL As String)

        m_url = URL

    End Sub

    Public Function GetResponse(ByVal GETVariable As String) As String

        ' GETVariable is appended unchanged after the question mark, so it must already be
        ' url-encoded name=value pairs.
        Dim full_url As String = m_url + "?" + GETVariable
        Dim request As WebRequest = WebRequest.Create(full_url)
        request.Method = "GET"

        Dim response As WebResponse = Nothing
        Try
            response = request.GetResponse()
        Catch ex As Exception

            Throw ex
        End Try

        Dim stream As Stream = response.GetResponseStream()
        Dim reader As New StreamReader(stream)

        Dim Webbsiteinhalt As String = reader.ReadToEnd()
        reader.Close()
        response.Close()

        Return Webbsiteinhalt
    End Function


End Class
