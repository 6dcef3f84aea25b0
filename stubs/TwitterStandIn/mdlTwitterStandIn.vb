''' <summary>
''' Stand-in for Twitter, which no network reaches here and whose old v1 status API and xAuth
''' sign-in are gone: a plain HTTP server on 127.0.0.1 that answers the two requests the program
''' makes, so that its sign-in and posting can be tried and tested. Not a copy of Twitter.
'''   mono TwitterStandIn.exe PORT USER PASSWORD
''' POST /oauth/access_token with x_auth_username USER and x_auth_password PASSWORD answers a new
''' token pair, form-encoded. POST /1/statuses/update.xml whose OAuth header carries a token issued
''' here prints the status on a line of its own and answers 200 with a small status XML.
''' Anything else answers 401.
''' </summary>
Module mdlTwitterStandIn

    Sub Main(ByVal args() As String)
        Dim strUser As String = args(1)
        Dim strPassword As String = args(2)
        Dim lstTokens As New List(Of String)

        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        ' The posts are printed in UTF-8, whatever the locale.
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Console.WriteLine("listening on 127.0.0.1:" & args(0))

        Do
            Dim ctx As Net.HttpListenerContext = listener.GetContext()
            Dim form As New Dictionary(Of String, String)
            Using rdrBody As New IO.StreamReader(ctx.Request.InputStream, Text.Encoding.UTF8)
                For Each strPair As String In rdrBody.ReadToEnd().Split("&"c)
                    Dim strArr() As String = strPair.Split("="c)
                    If strArr.Length = 2 Then
                        form(strArr(0)) = Uri.UnescapeDataString(strArr(1).Replace("+", " "))
                    End If
                Next
            End Using

            Dim iStatus As Integer = 401
            Dim strAnswer As String = ""
            Select Case ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath
                Case "POST /oauth/access_token"
                    If form.ContainsKey("x_auth_username") AndAlso form("x_auth_username") = strUser AndAlso _
                       form.ContainsKey("x_auth_password") AndAlso form("x_auth_password") = strPassword Then
                        Dim strToken As String = Guid.NewGuid().ToString("N")
                        lstTokens.Add(strToken)
                        strAnswer = "oauth_token=" & strToken & "&oauth_token_secret=" & Guid.NewGuid().ToString("N") & _
                                    "&screen_name=" & Uri.EscapeDataString(strUser)
                        iStatus = 200
                    End If
                Case "POST /1/statuses/update.xml"
                    Dim mToken As Text.RegularExpressions.Match = _
                        Text.RegularExpressions.Regex.Match(If(ctx.Request.Headers("Authorization"), ""), "oauth_token=""([^""]*)""")
                    If mToken.Success AndAlso lstTokens.Contains(Uri.UnescapeDataString(mToken.Groups(1).Value)) AndAlso _
                       form.ContainsKey("status") Then
                        Console.WriteLine(form("status"))
                        strAnswer = "<?xml version=""1.0"" encoding=""UTF-8""?><status><text>" & _
                                    Security.SecurityElement.Escape(form("status")) & "</text></status>"
                        iStatus = 200
                    End If
            End Select

            Dim bytAnswer() As Byte = Text.Encoding.UTF8.GetBytes(strAnswer)
            ctx.Response.StatusCode = iStatus
            ctx.Response.ContentLength64 = bytAnswer.Length
            ctx.Response.OutputStream.Write(bytAnswer, 0, bytAnswer.Length)
            ctx.Response.Close()
        Loop
    End Sub

End Module
