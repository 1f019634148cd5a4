' Replaces the COM object MSXML2.XMLHTTP, which is not here: only open, send and responseText,
' doing the request with System.Net. The request is always synchronous. As with the COM object,
' send throws only when no answer comes at all; an answer with an error status still fills
' responseText.

Public Interface XMLHTTP
    Sub open(ByVal method As String, ByVal url As String, ByVal async As Boolean)
    Sub send()
    ReadOnly Property responseText As String
End Interface

Public Class XMLHTTPClass : Implements XMLHTTP
    Private m_request As Net.HttpWebRequest
    Private m_responseText As String

    Public Sub open(ByVal method As String, ByVal url As String, ByVal async As Boolean) Implements XMLHTTP.open
        m_request = CType(Net.WebRequest.Create(url), Net.HttpWebRequest)
        m_request.Method = method
    End Sub

    Public Sub send() Implements XMLHTTP.send
        Dim response As Net.WebResponse
        Try
            response = m_request.GetResponse()
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            response = ex.Response
        End Try
        Using reader As New IO.StreamReader(response.GetResponseStream())
            m_responseText = reader.ReadToEnd()
        End Using
        response.Close()
    End Sub

    Public ReadOnly Property responseText As String Implements XMLHTTP.responseText
        Get
            Return m_responseText
        End Get
    End Property
End Class
