''' <summary>
''' Stand-in for the outside HttpConnectionOAuth class, written from clsTwitterLib's calls alone:
''' requests signed with OAuth 1.0a (HMAC-SHA1), and the xAuth exchange that turns a user's name
''' and password into an access token pair. The hash is .NET's HMACSHA1; the transport is
''' HttpConnection's.
''' </summary>
Public Class HttpConnectionOAuth
    Inherits HttpConnection

    '=====================================================================================================
    ' constants
    '=====================================================================================================
    ''' <summary>The characters that RFC 3986 leaves unencoded.</summary>
    Private Const UNRESERVED As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789-._~"

    '=====================================================================================================
    ' member variables
    '=====================================================================================================
    Private strConsumerKey As String = ""
    Private strConsumerSecret As String = ""
    Private strToken As String = ""
    Private strTokenSecret As String = ""

    '=====================================================================================================
    ' Initialize : set the consumer pair and the access pair
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   userIdentKey : the answer's field that names the user ("screen_name"); nothing reads it here
    '=====================================================================================================
    Public Sub Initialize(ByVal consumerKey As String, ByVal consumerSecret As String, _
                          ByVal accessToken As String, ByVal accessTokenSecret As String, _
                          ByVal userIdentKey As String)
        strConsumerKey = consumerKey
        strConsumerSecret = consumerSecret
        strToken = accessToken
        strTokenSecret = accessTokenSecret
    End Sub

    Public ReadOnly Property AccessToken() As String
        Get
            Return strToken
        End Get
    End Property

    Public ReadOnly Property AccessTokenSecret() As String
        Get
            Return strTokenSecret
        End Get
    End Property

    '=====================================================================================================
    ' Authenticate : xAuth, the exchange of a user's name and password for an access token pair
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   True  : the pair is kept
    '   False : refused; the old pair is gone
    '=====================================================================================================
    Public Function Authenticate(ByVal url As String, ByVal username As String, ByVal password As String) As Boolean
        ' The exchange is signed with the consumer pair alone.
        strToken = ""
        strTokenSecret = ""

        Dim parameters As New Dictionary(Of String, String)
        parameters.Add("x_auth_username", username)
        parameters.Add("x_auth_password", password)
        parameters.Add("x_auth_mode", "client_auth")
        Dim content As String = ""
        If GetContent("POST", New Uri(url), parameters, content, Nothing) <> Net.HttpStatusCode.OK Then
            Return False
        End If

        ' The answer is form-encoded: oauth_token=...&oauth_token_secret=...&screen_name=...
        Dim answer As New Dictionary(Of String, String)
        For Each strPair As String In content.Split("&"c)
            Dim strArr() As String = strPair.Split("="c)
            If strArr.Length = 2 Then
                answer(strArr(0)) = Uri.UnescapeDataString(strArr(1).Replace("+", " "))
            End If
        Next
        If Not (answer.ContainsKey("oauth_token") AndAlso answer.ContainsKey("oauth_token_secret")) Then
            Return False
        End If
        strToken = answer("oauth_token")
        strTokenSecret = answer("oauth_token_secret")
        Return True
    End Function

    '=====================================================================================================
    ' GetContent : send a request signed with the consumer pair and the access pair
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   param      : sent form-encoded as the body (the callers POST)
    '   content    : the body of the answer
    '   headerInfo : the answer's headers; the callers pass Nothing and it is not filled
    '=====================================================================================================
    Public Function GetContent(ByVal method As String, ByVal requestUri As Uri, _
                               ByVal param As Dictionary(Of String, String), ByRef content As String, _
                               ByVal headerInfo As Dictionary(Of String, String)) As Net.HttpStatusCode
        Dim target As Uri = TargetUri(requestUri)

        Dim oauthParams As New SortedDictionary(Of String, String)(StringComparer.Ordinal)
        oauthParams.Add("oauth_consumer_key", strConsumerKey)
        oauthParams.Add("oauth_nonce", Guid.NewGuid().ToString("N"))
        oauthParams.Add("oauth_signature_method", "HMAC-SHA1")
        oauthParams.Add("oauth_timestamp", CLng((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds).ToString())
        If strToken.Length > 0 Then
            oauthParams.Add("oauth_token", strToken)
        End If
        oauthParams.Add("oauth_version", "1.0")

        ' The signature covers the OAuth fields and the parameters, encoded and sorted by name.
        Dim signedParams As New SortedDictionary(Of String, String)(StringComparer.Ordinal)
        Dim lstForm As New List(Of String)
        For Each kv As KeyValuePair(Of String, String) In oauthParams
            signedParams.Add(Encode(kv.Key), Encode(kv.Value))
        Next
        For Each kv As KeyValuePair(Of String, String) In param
            Dim strName As String = Encode(kv.Key)
            Dim strValue As String = Encode(kv.Value)
            signedParams.Add(strName, strValue)
            lstForm.Add(strName & "=" & strValue)
        Next
        Dim lstSigned As New List(Of String)
        For Each kv As KeyValuePair(Of String, String) In signedParams
            lstSigned.Add(kv.Key & "=" & kv.Value)
        Next
        Dim strBase As String = method.ToUpperInvariant() & "&" & Encode(target.GetLeftPart(UriPartial.Path)) & _
                                "&" & Encode(String.Join("&", lstSigned.ToArray()))
        Dim strKey As String = Encode(strConsumerSecret) & "&" & Encode(strTokenSecret)
        Using hmac As New Security.Cryptography.HMACSHA1(Text.Encoding.ASCII.GetBytes(strKey))
            oauthParams.Add("oauth_signature", Convert.ToBase64String(hmac.ComputeHash(Text.Encoding.ASCII.GetBytes(strBase))))
        End Using

        Dim lstHeader As New List(Of String)
        For Each kv As KeyValuePair(Of String, String) In oauthParams
            lstHeader.Add(Encode(kv.Key) & "=""" & Encode(kv.Value) & """")
        Next
        Dim strAuthorization As String = "OAuth " & String.Join(", ", lstHeader.ToArray())

        Return SendRequest(method, target, strAuthorization, String.Join("&", lstForm.ToArray()), content)
    End Function

    '=====================================================================================================
    ' Encode : percent-encode as RFC 3986 and OAuth ask, over the UTF-8 bytes
    '=====================================================================================================
    Private Shared Function Encode(ByVal value As String) As String
        Dim sb As New Text.StringBuilder
        For Each b As Byte In Text.Encoding.UTF8.GetBytes(value)
            If b < 128 AndAlso UNRESERVED.IndexOf(ChrW(b)) >= 0 Then
                sb.Append(ChrW(b))
            Else
                sb.Append("%" & b.ToString("X2"))
            End If
        Next
        Return sb.ToString()
    End Function

End Class
