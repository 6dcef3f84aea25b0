''' <summary>
''' Holds the program's shared state and the routines that load and save the word and template
''' lists, build a post from a template, and send it to Twitter. Init must run first: it creates the
''' random source, the word and template stores and the Twitter client, reads paths and timing
''' values from frmOption, then loads both files. Words are stored one per line as comma-separated
''' category, word and up to four extra categories, and templates are stored one per line. Make
''' fills each %name% in a template with a random word of that category, and the two send routines
''' post the result through cTwitter.
''' </summary>
Module mdlMain

    Private Const INFO_MSG As String = "確認"
    Public Const MSG_AUTH_TWITTER As String = "認証ができていません。オプションより認証を行って下さい"
    Public Const MSG_RE_XAUTH As String = "認証に失敗しました。オプションより再度認証を行って下さい"

    Public Const WORDS_FILE As String = "words.slr"
    Public Const TEMPLATE_FILE As String = "template.slr"

    Public Const SPLIT_MARK As String = "%"

    Public Const WORD_LENGTH_MAX As Integer = 30
    Public Const CATEGORY_LENGTH_MAX As Integer = 10
    Public Const TEMPLATE_LENGTH_MAX As Integer = 400

    ''' <summary>
    ''' Make uses this one instance both to choose a template and to choose each word.
    ''' </summary>
    Public cRandom As Random
    Public cWords As clsWordManagement
    Public cTemplates As clsTemplateManagement

    Public strWordPath As String
    Public strTemplatePath As String

    Public cTwitter As clsTwitterLib

    Public iTwInterval As Integer
    Public iTwFlap As Integer
    Public iAutoTwitterNext As Integer

    Public Sub Init()

        cRandom = New Random

        cWords = New clsWordManagement
        cTemplates = New clsTemplateManagement


        cTwitter = New clsTwitterLib
        ' The token and secret come from saved settings; SendToTwitter re-initialises the client
        ' with empty strings after a failed post.
        cTwitter.Init(My.Settings.at, My.Settings.ats)
        With frmOption
            ' A non-empty path in the option form wins; otherwise the file is expected next to the
            ' executable, for example StartupPath\words.slr.
            If (.txbWordsPath.TextLength > 0) Then
                strWordPath = .txbWordsPath.Text
            Else
                strWordPath = Application.StartupPath & "\" & WORDS_FILE
            End If

            If (.txbTemplatesPath.TextLength > 0) Then
                strTemplatePath = .txbTemplatesPath.Text
            Else
                strTemplatePath = Application.StartupPath & "\" & TEMPLATE_FILE
            End If

            iTwInterval = CInt(.nudTwInterval.Value)
            iTwFlap = CInt(.nudTwFlap.Value)
        End With

        iAutoTwitterNext = 0

        Dim lRtn As Integer

        ' Both stores must exist before loading, because each loader calls Init on its store; a
        ' failure only shows a message, and startup continues with whatever the store holds.
        lRtn = LoadWordsFile(strWordPath)
        If (lRtn < 0) Then
            MsgBox("単語ファイルの読み込みに失敗しました", MsgBoxStyle.OkOnly, INFO_MSG)
        End If
        lRtn = LoadTemplatesFile(strTemplatePath)
        If (lRtn < 0) Then
            MsgBox("テンプレートファイルの読み込みに失敗しました", MsgBoxStyle.OkOnly, INFO_MSG)
        End If
    End Sub

    Public Function LoadWordsFile(ByVal strPath As String) As Integer
        Dim lRtn As Integer
        Dim lFile As Integer

        ' Starts at -1 and becomes 0 only if at least one word is held after reading, so an
        ' exception partway through still counts as success when earlier lines were added.
        LoadWordsFile = -1

        lFile = FreeFile()
        Try

            ' Clearing happens before the open, so an unreadable file leaves the word store empty
            ' and the result stays -1.
            cWords.Init()
            FileOpen(lFile, strPath, OpenMode.Input)

            Do Until (EOF(lFile))

                Dim strLine As String
                strLine = LineInput(lFile)
                Dim strArr() As String
                ' Empty fields are dropped rather than kept, so "a,,b" yields two entries and
                ' later categories shift left; the limit of 6 puts any extra commas into the last
                ' entry, e.g. seven fields leave "f6,f7" in strArr(5).
                strArr = strLine.Split(",", 6, StringSplitOptions.RemoveEmptyEntries)

                ' Field 0 is the category and field 1 the word. Lines with fewer than two fields
                ' are skipped.
                If strArr.Length >= 2 Then

                    Dim strCat1, strCat2, strCat3, strCat4 As String

                    strCat1 = ""
                    strCat2 = ""
                    strCat3 = ""
                    strCat4 = ""

                    ' Missing trailing categories stay empty strings, so AddWord always receives
                    ' six arguments.
                    If strArr.Length >= 3 Then
                        strCat1 = strArr(2)
                    End If
                    If strArr.Length >= 4 Then
                        strCat2 = strArr(3)
                    End If

                    If strArr.Length >= 5 Then
                        strCat3 = strArr(4)
                    End If

                    If strArr.Length >= 6 Then
                        strCat4 = strArr(5)
                    End If

                    If (strArr(0).Length > 0 And strArr(1).Length > 0) Then
                        lRtn = cWords.AddWord(strArr(0), strArr(1), strCat1, strCat2, strCat3, strCat4)
                    End If
                End If

            Loop

        Catch ex As Exception
        Finally
            FileClose(lFile)
        End Try

        If cWords.Count() > 0 Then
            ' The category list is rebuilt once, after all words are added, rather than once per
            ' word.
            cWords.UpdateCategoryList()
            LoadWordsFile = 0
        End If
    End Function

    Public Function SaveWordsFile(ByVal strPath As String) As Integer

        Dim lCnt As Integer
        Dim lRtn As Integer

        Dim strCategory, strWord, strCat1, strCat2, strCat3, strCat4 As String

        Dim i As Integer
        Dim lFile As Integer

        ' Becomes 0 once every line is written; any exception leaves -1, and Finally still closes
        ' the file.
        SaveWordsFile = -1

        strCategory = ""
        strWord = ""

        strCat1 = ""
        strCat2 = ""
        strCat3 = ""
        strCat4 = ""

        lCnt = cWords.Count()
        lFile = FreeFile()
        Try
            FileOpen(lFile, strPath, OpenMode.Output)
            ' Indexes run from 1 to Count, and entries for which GetWordAndCategory does not
            ' return 0 are skipped. Empty categories are written as blank fields, which
            ' LoadWordsFile drops when reading them back.
            For i = 1 To lCnt
                lRtn = cWords.GetWordAndCategory(i, strCategory, strWord, strCat1, strCat2, strCat3, strCat4)
                If lRtn = 0 Then
                    PrintLine(lFile, strCategory & "," & strWord & "," & strCat1 & "," & strCat2 & "," & strCat3 & "," & strCat4)
                End If
            Next

            SaveWordsFile = 0

        Catch ex As Exception

        Finally
            FileClose(lFile)
        End Try

    End Function

    Public Function LoadTemplatesFile(ByVal strPath As String) As Integer
        Dim lRtn As Integer
        Dim lFile As Integer

        LoadTemplatesFile = -1

        lFile = FreeFile()
        Try
            FileOpen(lFile, strPath, OpenMode.Input)

            ' Init comes after the open, so if the open fails the previous templates remain, and
            ' the Count check in Finally then reports on those rather than on this file.
            cTemplates.Init()

            Do Until (EOF(lFile))

                Dim strTemplate As String
                strTemplate = LineInput(lFile)

                If strTemplate.Length > 0 Then
                    lRtn = cTemplates.AddTemplate(strTemplate)
                End If

            Loop

        Catch ex As Exception
        Finally
            FileClose(lFile)
            If cTemplates.Count() > 0 Then
                LoadTemplatesFile = 0
            End If
        End Try
    End Function

    Public Function SaveTemplatesFile(ByVal strPath As String) As Integer

        Dim lCnt As Integer
        Dim lRtn As Integer

        Dim strTemplate As String

        Dim i As Integer
        Dim lFile As Integer

        ' Errors before the file is open jump to L1 and return -1 without closing it; once it is
        ' open, errors jump to L0 so the file gets closed, and the result stays -1 because it is
        ' set to 0 only after the loop.
        On Error GoTo L1

        SaveTemplatesFile = -1

        strTemplate = ""

        lCnt = cTemplates.Count()

        lFile = FreeFile()

        FileOpen(lFile, strPath, OpenMode.Output)

        On Error GoTo L0


        For i = 1 To lCnt
            lRtn = cTemplates.GetTemplate(i, strTemplate)
            If lRtn = 0 Then
                PrintLine(lFile, strTemplate)
            End If
        Next

        SaveTemplatesFile = 0


L0:
        FileClose(lFile)

        On Error GoTo L1

L1:

        On Error GoTo 0

    End Function

    'インデックス指定でつぶやく文章を生成
    Public Function Make(ByVal index As Integer, ByRef strOutput As String) As Integer
        Dim strTemplate As String

        Dim indexPos As Integer
        Dim istart As Integer
        Dim ret As Integer
        Dim rand As Integer
        Dim indexTemplate As Integer

        Make = -1

        ' Any runtime error jumps to L0, where whatever output was built so far still counts as
        ' success if it is non-empty.
        On Error GoTo L0

        'index が0以下のばあいはランダムにテンプレートを読み込み
        indexTemplate = index

        ' A non-positive index passes a random non-negative integer to GetTemplate, which decides
        ' how that value maps to a template.
        If index <= 0 Then
            indexTemplate = cRandom.Next()
        End If

        strTemplate = ""
        strOutput = ""
        ret = cTemplates.GetTemplate(indexTemplate, strTemplate)    'テンプレートを取得

        If (ret >= 0) Then
            istart = 0
            indexPos = 0

            Dim strWord As String
            Dim strHld As String

            strWord = ""
            strHld = ""

            Do
                '最初の単語が見つかる位置をしらべる
                indexPos = strTemplate.IndexOf(SPLIT_MARK, istart)

                If indexPos < 0 Then    '単語がみつかるすなわち""%"nnnn%" の"%"が見つかる位置かどうかチェック
                    strOutput = strOutput & strTemplate.Substring(istart)
                    Exit Do
                End If

                '最初の単語の始まりが見つかった場合。
                'マークつき単語の始まりまでは文字列をコピー。
                strOutput = strOutput & strTemplate.Substring(istart, indexPos - istart)

                'マークつきの単語が始まる位置にポインタを移動
                istart = indexPos + 1

                '次の%を検索
                '%がみつかれば先頭から検索始点までの文字列は単語である
                indexPos = strTemplate.IndexOf(SPLIT_MARK, istart)

                ' With an opening % but no closing one, the loop ends here and the text after that
                ' % is not appended; for "50%off" the output is "50".
                If (indexPos < 0) Then  '見つからなくなったらおしまい
                    Exit Do
                End If

                strWord = strTemplate.Substring(istart, indexPos - istart)

                'strWord で指定された情報のリストよりランダムに単語を選択
                '乱数を発生
                rand = cRandom.Next
                If cWords.GetWordPro(strWord, rand, strHld) = 0 Then
                    strOutput = strOutput & strHld
                Else
                    ' When GetWordPro does not return 0, the name itself is inserted without its
                    ' marks, so "%xyz%" becomes "xyz".
                    strOutput = strOutput & strWord
                End If
                istart = indexPos + 1

            Loop While (indexPos >= 0)

        End If
L0:
        If (strOutput.Length > 0) Then
            Make = 0
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Asks for confirmation with the message shown, then posts only if an access token is present;
    ''' a failed post shows the re-authorisation message and re-initialises the client with empty
    ''' tokens.
    ''' </summary>
    Public Sub SendToTwitter(ByVal Msg As String)
        Try
            Dim ret As MsgBoxResult
            Dim MsgOpt As String = Msg
            MsgOpt &= Environment.NewLine
            MsgOpt &= "をつぶやきますか"
            ret = MsgBox(MsgOpt, MsgBoxStyle.OkCancel, INFO_MSG)

            If ret <> MsgBoxResult.Ok Then Exit Sub

            Dim ErrMsg As String = ""
            If cTwitter.AccessToken.Length <= 0 Then
                MsgBox(MSG_AUTH_TWITTER)
                Exit Sub
            Else
                If cTwitter.TwitterWrite(Msg, True, ErrMsg) Then
                    MsgBox("投稿しました", MsgBoxStyle.OkOnly, INFO_MSG)
                Else
                    MsgBox(MSG_RE_XAUTH, MsgBoxStyle.OkOnly, INFO_MSG)
                    cTwitter.Init("", "")
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Posts without any prompt or message box. It returns False when no access token is held and
    ''' otherwise the result of TwitterWrite, and the error text is discarded.
    ''' </summary>
    Public Function SendToTwitterFunc(ByVal msg As String) As Boolean

        Dim bRtn As Boolean

        Dim ErrMsg As String = ""
        If cTwitter.AccessToken.Length <= 0 Then
            bRtn = False
            Exit Function
        Else
            bRtn = cTwitter.TwitterWrite(msg, True, ErrMsg)
        End If

        Return bRtn
    End Function


End Module
