''' <summary>
''' Stand-in for the outside HttpConnection class, written from clsTwitterLib's calls alone: the
''' settings that every connection shares, and the sending of one request with .NET's
''' HttpWebRequest. Where the environment variable TWITTER_API_URL is set (for example
''' http://127.0.0.1:8090), each request goes to that base address in place of the URL's scheme and
''' host, so that the program can be pointed at the Twitter stand-in in stubs/TwitterStandIn.
''' </summary>
Public Class HttpConnection

    '=====================================================================================================
    ' constants
    '=====================================================================================================
    Public Enum ProxyType
        ''' <summary>the system's default proxy, which HttpWebRequest takes unless told otherwise</summary>
        IE
    End Enum

    Private Const API_URL_VARIABLE As String = "TWITTER_API_URL"

    '=====================================================================================================
    ' member variables
    '=====================================================================================================
    Private Shared iTimeout As Integer = 20

    '=====================================================================================================
    ' InitializeConnection : the settings every connection shares
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   timeout     : seconds to wait for an answer
    '   proxy       : the kind of proxy; IE leaves each request on the system's default proxy, so the
    '                 address, port and account of a proxy set by hand are not read
    '=====================================================================================================
    Public Shared Sub InitializeConnection(ByVal timeout As Integer, ByVal proxy As ProxyType, _
                                           ByVal proxyAddress As String, ByVal proxyPort As Integer, _
                                           ByVal proxyUser As String, ByVal proxyPassword As String)
        iTimeout = timeout
    End Sub

    '=====================================================================================================
    ' TargetUri : the address a request really goes to (see TWITTER_API_URL above)
    '=====================================================================================================
    Protected Shared Function TargetUri(ByVal requestUri As Uri) As Uri
        Dim strBase As String = Environment.GetEnvironmentVariable(API_URL_VARIABLE)
        If String.IsNullOrEmpty(strBase) Then
            Return requestUri
        End If
        Return New Uri(New Uri(strBase), requestUri.PathAndQuery)
    End Function

    '=====================================================================================================
    ' SendRequest : send one request
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   strBody    : the form-encoded body
    '   content    : the body of the answer
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   the status of the answer; a failure with no answer at all throws
    '=====================================================================================================
    Protected Shared Function SendRequest(ByVal method As String, ByVal requestUri As Uri, _
                                          ByVal strAuthorization As String, ByVal strBody As String, _
                                          ByRef content As String) As Net.HttpStatusCode
        Dim req As Net.HttpWebRequest = DirectCast(Net.WebRequest.Create(requestUri), Net.HttpWebRequest)
        req.Method = method
        req.Timeout = iTimeout * 1000
        req.Headers.Add("Authorization", strAuthorization)
        Dim bytBody() As Byte = Text.Encoding.UTF8.GetBytes(strBody)
        req.ContentType = "application/x-www-form-urlencoded"
        req.ContentLength = bytBody.Length
        Using stmBody As IO.Stream = req.GetRequestStream()
            stmBody.Write(bytBody, 0, bytBody.Length)
        End Using

        Dim res As Net.HttpWebResponse
        Try
            res = DirectCast(req.GetResponse(), Net.HttpWebResponse)
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            ' An error status still comes with an answer.
            res = DirectCast(ex.Response, Net.HttpWebResponse)
        End Try

        Using res
            Using rdrBody As New IO.StreamReader(res.GetResponseStream(), Text.Encoding.UTF8)
                content = rdrBody.ReadToEnd()
            End Using
            Return res.StatusCode
        End Using
    End Function

End Class
