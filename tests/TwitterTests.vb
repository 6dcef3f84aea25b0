''' <summary>Sign-in and posting, against the Twitter stand-in of stubs/.</summary>
Public Class TwitterTests

    ''' <summary>
    ''' The stand-in, started as its own process on a free port, with the program pointed at it
    ''' through TWITTER_API_URL.
    ''' </summary>
    Private NotInheritable Class StandIn
        Implements IDisposable

        ''' <summary>
        ''' These credentials go to the StandIn process on its command line. TwitterAuth must be
        ''' given them to succeed.
        ''' </summary>
        Public Const USER As String = "skylera"
        Public Const PASSWORD As String = "secret"
        Private ReadOnly proc As Process

        Public Sub New()
            ' Binding to port 0 makes the system choose a free loopback port. The listener is
            ' stopped so that the child process can bind that port.
            Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            listener.Start()
            Dim iPort As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
            listener.Stop()
            Dim strExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TwitterStandIn.exe")
            ' The port, user and password are passed as arguments to the program run under mono.
            ' Standard output is read as UTF-8 so that Japanese statuses compare exactly.
            proc = Process.Start(New ProcessStartInfo("mono", """" & strExe & """ " & iPort & " " & USER & " " & PASSWORD) With {
                                 .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
            ' Reading the first line blocks until the process reports that it is listening. Each
            ' later line is a status it received.
            Assert.StartsWith("listening", proc.StandardOutput.ReadLine())
            ' The variable applies to the whole process, so it holds for every test until Dispose
            ' clears it.
            Environment.SetEnvironmentVariable("TWITTER_API_URL", "http://127.0.0.1:" & iPort)
        End Sub

        ''' <summary>The next status that the stand-in printed, or Nothing after ten seconds.</summary>
        Public Function NextPost() As String
            Dim task As Threading.Tasks.Task(Of String) = proc.StandardOutput.ReadLineAsync()
            ' The ten-second wait makes a missing post fail the assertion instead of hanging the
            ' test run.
            Return If(task.Wait(10000), task.Result, Nothing)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The variable is cleared before the kill so that a later test cannot reach a dead
            ' port. WaitForExit makes sure the process has ended before the next test starts its
            ' own.
            Environment.SetEnvironmentVariable("TWITTER_API_URL", Nothing)
            proc.Kill()
            proc.WaitForExit()
            proc.Dispose()
        End Sub
    End Class

    Private Shared Sub SignIn()
        Dim res As String = ""
        ' A new library with empty tokens, so only this sign-in can supply them.
        cTwitter = New clsTwitterLib
        cTwitter.Init("", "")
        Assert.True(cTwitter.TwitterAuth(StandIn.USER, StandIn.PASSWORD, res))
    End Sub

    <Fact>
    Public Sub SignInKeepsTokensForTheRightPasswordOnly()
        Using server As New StandIn
            Dim res As String = ""
            cTwitter = New clsTwitterLib
            cTwitter.Init("", "")
            Assert.False(cTwitter.TwitterAuth(StandIn.USER, "wrong", res))
            Assert.Equal("認証に失敗しました", res)
            ' A failed sign-in returns False with a message and leaves the token empty.
            Assert.Equal("", cTwitter.AccessToken)

            Assert.True(cTwitter.TwitterAuth(StandIn.USER, StandIn.PASSWORD, res))
            Assert.NotEqual("", cTwitter.AccessToken)
            Assert.NotEqual("", cTwitter.AccessTokenSecret)
        End Using
    End Sub

    <Fact>
    Public Sub SendToTwitterFuncPostsOnlyWhenSignedIn()
        Using server As New StandIn
            SignIn()
            ' The & = + % characters check that reserved characters reach the server unchanged.
            Assert.True(SendToTwitterFunc("猫が駅前で寝ている。 & = + %"))
            Assert.Equal("猫が駅前で寝ている。 & = + %", server.NextPost())

            ' Empty tokens act as signed out, and tokens the server does not know are refused.
            ' SendToTwitterFunc returns False in both cases.
            cTwitter.Init("", "")
            Assert.False(SendToTwitterFunc("未認証"))
            cTwitter.Init("unknown", "token")
            Assert.False(SendToTwitterFunc("知らないトークン"))
        End Using
    End Sub

    <Fact>
    Public Sub TwitterWriteRefusesEmptyAndLongTextAndCutsItWhenForced()
        Using server As New StandIn
            SignIn()
            Dim res As String = ""
            Assert.False(cTwitter.TwitterWrite("", False, res))
            Assert.Equal("メッセージが指定されていません", res)
            ' 141 characters, one over the limit. When forced, the text is cut to the first 140
            ' characters.
            Dim strLong As String = New String("あ"c, 140) & "い"
            Assert.False(cTwitter.TwitterWrite(strLong, False, res))
            Assert.Equal("メッセージが140文字を超えています", res)
            Assert.True(cTwitter.TwitterWrite(strLong, True, res))
            Assert.Equal(New String("あ"c, 140), server.NextPost())
        End Using
    End Sub

    <Fact>
    Public Sub PostingAStockItemConfirmsPostsAndDropsRefusedTokens()
        Using frm As frmMain = StartMain(), server As New StandIn
            SignIn()
            FillStock(frm, "投稿する文章")
            ' The answers are queued before the click, because the click blocks until its two
            ' modal dialogs are answered.
            AcceptDialogs(2)
            frm.cmiTwitter.PerformClick()
            Assert.Equal("投稿する文章", server.NextPost())

            cTwitter.Init("unknown", "token")
            AcceptDialogs(2)
            frm.cmiTwitter.PerformClick()
            ' After the server refuses the tokens, the access token is emptied.
            Assert.Equal("", cTwitter.AccessToken)
        End Using
    End Sub

    <Fact>
    Public Sub AutoPostPostsTheStockOldestFirstAndCountsDown()
        Using frm As frmMain = StartMain(), server As New StandIn
            SignIn()
            FillStock(frm, "一番目", "二番目")
            AcceptDialogs(1)
            ' Turning on auto-posting sends the oldest stock item at once and removes it from the
            ' list.
            frm.miAutoTwitter.PerformClick()
            Assert.Equal("一番目", server.NextPost())
            Assert.Equal({"二番目"}, frm.lbMain.Items.Cast(Of String)().ToArray())
            Assert.True(frm.miAutoTwitter.Checked)
            Dim iNext As Integer = CInt(Text.RegularExpressions.Regex.Match(frm.sslMain.Text, "^順次つぶやき 次回:(\d+)分後$").Groups(1).Value)
            ' The countdown to the next post must fall between iTwInterval and iTwInterval +
            ' iTwFlap minutes.
            Assert.InRange(iNext, iTwInterval, iTwInterval + iTwFlap)

            ' Setting the countdown to 0 and calling the timer handler directly sends the next
            ' item without waiting.
            iAutoTwitterNext = 0
            frm.AutoTwitterTimer()
            Assert.Equal("二番目", server.NextPost())
            Assert.Empty(frm.lbMain.Items)

            ' A second click turns auto-posting off and shows the stopped message.
            frm.miAutoTwitter.PerformClick()
            Assert.False(frm.miAutoTwitter.Checked)
            Assert.Equal("順次つぶやきを停止しました", frm.sslMain.Text)
        End Using
    End Sub

End Class
