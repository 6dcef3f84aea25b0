''' <summary>
''' Posts status text to Twitter through one HttpConnectionOAuth instance, httpCon, which all
''' members share. The constructor sets the shared HttpConnection settings and creates httpCon. Then
''' Init supplies stored access tokens, or TwitterAuth gets them from a user id and password, and
''' TwitterWrite posts after that. The two token properties read back whatever httpCon holds at the
''' moment, so they can be saved after TwitterAuth and passed to Init later. TwitterAuth and
''' TwitterWrite return False on failure: rejected input or failed authentication puts a message in
''' res, and exceptions are shown in a message box instead.
''' </summary>
Public Class clsTwitterLib

    Private Const TWAPI_UPDATE As String = "http://twitter.com/statuses/update.xml"
    Private Const TWITTER_MSG_MAX As Integer = 140
    Private Const MSG_CANT_AUTH As String = "認証に失敗しました"
    Private Const MSG_NOT_AUTH As String = "認証されていません"
    Private Const MSG_USERID_ERROR As String = "ユーザIDが指定されていません"
    Private Const MSG_PASSWORD_ERROR As String = "パスワードが指定されていません"
    Private Const MSG_MESSAGE0_ERROR As String = "メッセージが指定されていません"
    Private Const MSG_MESSAGEOVER_ERROR1 As String = "メッセージが"
    Private Const MSG_MESSAGEOVER_ERROR2 As String = "文字を超えています"
    Private Const MSG_SEND_ERROR As String = "送信が異常終了しました"
    Private Const MSG_ETC_ERROR As String = "その他のエラー"

    Private httpCon As HttpConnectionOAuth

    Sub New()
        ' The shared connection settings are set before httpCon is created, and every new instance
        ' sets them again.
        HttpConnection.InitializeConnection(20, HttpConnection.ProxyType.IE, "", 0, "", "")
        httpCon = New HttpConnectionOAuth
    End Sub

    Public Sub Init(ByVal acsToken As String, ByVal acsTokenSec As String)
        httpCon.Initialize(CONS_KEY, CONS_SEC, acsToken, acsTokenSec, "screen_name")
    End Sub

    Public ReadOnly Property AccessToken() As String
        Get
            Return httpCon.AccessToken
        End Get
    End Property

    Public ReadOnly Property AccessTokenSecret() As String
        Get
            Return httpCon.AccessTokenSecret
        End Get
    End Property

    Private Const TWAPI_ACCESS_TOKEN As String = "https://api.twitter.com/oauth/access_token"

    Private Const TWAPI_WRITE As String = "http://api.twitter.com/1/statuses/update.xml"
    Private Const CONS_KEY As String = "YOUR_CONSUMER_KEY"
    Private Const CONS_SEC As String = "YOUR_CONSUMER_SECRET"

    Public Function TwitterAuth(ByVal id As String, ByVal pass As String, ByRef res As String) As Boolean
        Dim ret As Boolean = False
        Try
            ' res is written only when Authenticate returns False; when an exception is thrown,
            ' res keeps its old value and the message appears in a message box.
            ret = httpCon.Authenticate(TWAPI_ACCESS_TOKEN, id, pass)
            If ret = False Then
                res = MSG_CANT_AUTH
                Exit Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
        Return ret
    End Function

    '=====================================================================================================
    ' TwitterWrite() : write to twitter
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   msg   : message to twitter
    '   force : over TWITTER_MSG_MAX if true
    '=====================================================================================================
    Public Function TwitterWrite(ByVal msg As String, ByVal force As Boolean, ByRef res As String) As Boolean

        Dim ret As Boolean = False

        Try

            '--- メッセージ
            '       msg : 投稿メッセージ
            '-----------------------------
            If msg.Length <= 0 Then
                res = MSG_MESSAGE0_ERROR
                Exit Try
            End If
            Dim strMsg As String = msg
            ' A message longer than TWITTER_MSG_MAX characters is cut to its first 140 when force
            ' is True; otherwise it is rejected, and res is built with the limit between the two
            ' message parts.
            If msg.Length > TWITTER_MSG_MAX Then
                If force = True Then
                    strMsg = Left(msg, TWITTER_MSG_MAX)
                Else
                    res = MSG_MESSAGEOVER_ERROR1 & TWITTER_MSG_MAX & MSG_MESSAGEOVER_ERROR2
                    Exit Try
                End If
            End If

            '--- 書き込み
            '-----------------------------
            Dim parameters As New Dictionary(Of String, String)
            parameters.Add("status", strMsg)
            Dim response As String = ""

            Dim status As Net.HttpStatusCode
            status = httpCon.GetContent("POST", New Uri(TWAPI_WRITE), _
                             parameters, response, Nothing)

            ' Any status but OK leaves ret False and res unchanged.
            If status = Net.HttpStatusCode.OK Then
                ret = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

        Return ret

    End Function

End Class
