''' <summary>
''' Main window of the sentence generator. It builds sentences from the selected template through
''' Make and keeps them in the stock list lbMain, where the user can reorder, copy, de-duplicate,
''' export or post them. Applying the options dialog reloads the word and template files and copies
''' the posting interval and flap into iTwInterval and iTwFlap. RefreshControl rebuilds the template
''' combo whenever templates may have changed. Timed posting runs on timMain: the menu handler seeds
''' iMin, each tick that sees a new clock minute decrements iAutoTwitterNext, and AutoTwitterTimer
''' posts the head of the stock when that countdown reaches zero.
''' </summary>
Public Class frmMain

    Const TITLE As String = "Skylera"

    Const TITLE_EXPORT As String = "エクスポート先の選択"

    Const WEB_URL As String = "http://blog.example/"

    Const AUTO_TWITTER_NEXT_MSG As String = "順次つぶやき 次回:"

    'min unit
    Const MIN_UNIT_MSG As String = "分後"

    'File Export
    Const EXPORT_FILE As String = "output.txt"

    'info
    Const INFO_MSG As String = "確認"

    ''' <summary>
    ''' This is always item 0 of cmbTemplate, so a SelectedIndex of 0 passed to Make selects the
    ''' random-selection entry, and stored templates appear from index 1 onward.
    ''' </summary>
    Const ALL_TEMPLATE As String = "(ランダム選択)"

    ''' <summary>
    ''' Upper bound for frmRepeat.nudNumber, set on load together with a lower bound of 1, so one
    ''' batch asks for between 1 and 1000 sentences.
    ''' </summary>
    Const REPEAT_MAX As Integer = 1000

    ''' <summary>
    ''' Set only when the duplicate-instance check passes, so a second instance that is shutting
    ''' down closes without the exit prompt in frmMain_FormClosing.
    ''' </summary>
    Dim bProcess As Boolean = False

    'for AutoTimer
    Dim iMin As Integer

    ''' <summary>二重起動対策</summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '二重起動チェック
        If Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).Length > 1 Then
            ' Another process with the same executable name is already running. Application.Exit
            ' closes this form, and because bProcess stays False no confirmation is asked.
            MsgBox("二重起動できません", MsgBoxStyle.OkOnly, INFO_MSG)
            Application.Exit()
        Else
            bProcess = True
        End If

        Call Init()

        'タイトル
        Me.Text = TITLE

        '初期化コントロール
        Call RefreshControl()
        ' sslMain is the status label later used for the auto-post countdown and the stop message.
        sslMain.Text = ""
        frmRepeat.nudNumber.Minimum = 1
        frmRepeat.nudNumber.Maximum = REPEAT_MAX
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only the instance that passed the startup check asks for confirmation, and any answer
        ' other than OK cancels the close.
        If bProcess = True Then

            Dim result As MsgBoxResult
            result = MsgBox("終了しますか", MsgBoxStyle.OkCancel, INFO_MSG)
            If result <> MsgBoxResult.Ok Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>終了</summary>
    Private Sub miExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExit.Click
        Me.Close()
    End Sub

    ''' <summary>オプション</summary>
    Private Sub miOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miOption.Click
        ' Each setting is compared with the dialog value and applied only when it differs, so
        ' pressing OK without edits reloads nothing.
        If frmOption.ShowDialog() = Windows.Forms.DialogResult.OK Then

            '単語ファイル
            If strWordPath.CompareTo(frmOption.txbWordsPath.Text) <> 0 Then
                Dim lRet As Integer
                lRet = LoadWordsFile(frmOption.txbWordsPath.Text)
                ' A non-negative return from LoadWordsFile counts as a successful load. On a
                ' negative return, the user may accept an empty word list, in which case
                ' cWords.Init is called and the new path is kept.
                If lRet >= 0 Then
                    MsgBox("単語ファイルを読み込みました", MsgBoxStyle.OkOnly, INFO_MSG)
                    strWordPath = frmOption.txbWordsPath.Text
                Else
                    Dim smRet As MsgBoxResult
                    smRet = MsgBox("単語ファイルは存在しません新規作成しますか", MsgBoxStyle.OkCancel, INFO_MSG)
                    If smRet = MsgBoxResult.Ok Then
                        strWordPath = frmOption.txbWordsPath.Text
                        cWords.Init()
                    Else
                        '変更を戻す
                        frmOption.txbWordsPath.Text = strWordPath
                    End If
                End If
            End If

            'テンプレートファイル
            If strTemplatePath.CompareTo(frmOption.txbTemplatesPath.Text) <> 0 Then
                Dim lRet As Integer
                lRet = LoadTemplatesFile(frmOption.txbTemplatesPath.Text)
                ' Templates follow the same rule as the word file, and after either branch
                ' RefreshControl rebuilds the combo from cTemplates.
                If lRet >= 0 Then
                    MsgBox("テンプレートファイルを読み込みました", MsgBoxStyle.OkOnly, INFO_MSG)
                    strTemplatePath = frmOption.txbTemplatesPath.Text
                Else
                    Dim smRet As MsgBoxResult
                    smRet = MsgBox("テンプレートファイルは存在しません新規作成しますか", MsgBoxStyle.OkCancel, INFO_MSG)
                    If smRet = MsgBoxResult.Ok Then
                        strTemplatePath = frmOption.txbTemplatesPath.Text
                        cTemplates.Init()
                    Else
                        '変更を戻す
                        frmOption.txbTemplatesPath.Text = strTemplatePath
                    End If
                End If
                'コントロール初期化
                RefreshControl()
            End If

            'ついったー
            If iTwInterval <> frmOption.nudTwInterval.Value Then
                ' NumericUpDown values are Decimal, so they are converted to Int32 for the minute
                ' arithmetic in AutoTwitterTimer.
                iTwInterval = Convert.ToInt32(frmOption.nudTwInterval.Value)
            End If
            If iTwFlap <> frmOption.nudTwFlap.Value Then
                iTwFlap = Convert.ToInt32(frmOption.nudTwFlap.Value)
            End If
        End If
    End Sub


    ''' <summary>単語登録ダイアログ</summary>
    Private Sub miEditWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEditWord.Click
        '初期化
        frmWordEntry.RefreshControl()

        frmWordEntry.ShowDialog()
    End Sub

    ''' <summary>テンプレート登録ダイアログ</summary>
    Private Sub miEditTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEditTemplate.Click
        '初期化
        frmTemplateEntry.RefreshControl()
        ' The combo is rebuilt only when the template dialog returns OK.
        If frmTemplateEntry.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call RefreshControl()
        End If
    End Sub

    ''' <summary>コントロールの初期化</summary>
    Public Sub RefreshControl()
        'テンプレートCMB

        cmbTemplate.Items.Clear()
        '全抽出
        cmbTemplate.Items.Add(ALL_TEMPLATE)
        ' Templates are read by 1-based number, and only those for which GetTemplate returns 0 are
        ' added. With three readable templates, the combo holds four items: the random entry plus
        ' the three texts.
        Dim count As Integer
        count = cTemplates.Count()
        Dim ret As Integer
        Dim str As String = ""
        For i = 1 To count
            ret = cTemplates.GetTemplate(i, str)
            If ret = 0 Then
                cmbTemplate.Items.Add(str)
            End If
        Next

        '初期位置
        cmbTemplate.SelectedIndex = 0
    End Sub

    ''' <summary>ストックへ追加</summary>
    Private Sub AddToStock()
        ' Empty text is never stocked. The new item is selected so the list shows the latest
        ' addition.
        If txbText.Text.Length > 0 Then
            '追加
            lbMain.Items.Add(txbText.Text)
            '最後を選択
            lbMain.SelectedIndex = lbMain.Items.Count - 1
        End If
    End Sub

    ''' <summary>ストック数表示</summary>
    Public Sub DispStockCnt()
        lblStockCount.Text = "(" & lbMain.Items.Count & ")"
    End Sub


    ''' <summary>文章作成ボタン</summary>
    Private Sub btnMake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMake.Click
        'オートストック
        If cbAutoStock.Checked = True Then
            ' The current text is stocked before it is cleared, so with auto-stock on each press
            ' saves the previous sentence, not the one about to be generated.
            Call AddToStock()
            Call DispStockCnt()
        End If
        txbText.Clear()

        '文章作成
        Dim lRet As Integer
        Dim str As String = ""
        ' The combo index goes straight to Make, with 0 being the random entry. A return of 0
        ' counts as success, and str then holds the sentence.
        lRet = Make(cmbTemplate.SelectedIndex, str)
        If lRet = 0 Then
            txbText.Text = str
        Else
            MsgBox("文章作成に失敗しました", MsgBoxStyle.OkOnly, INFO_MSG)
        End If
    End Sub

    ''' <summary>連続文章作成</summary>
    Private Sub miRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRepeat.Click
        'ダイアログ表示
        If frmRepeat.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If frmRepeat.cbDeleteAll.Checked = True Then
                '全削除
                lbMain.Items.Clear()
            End If

            Dim lNumber As Integer
            Dim lTemplate As Integer
            Dim lRet As Integer
            Dim strRet As String = ""
            lNumber = Convert.ToInt32(frmRepeat.nudNumber.Value)
            lTemplate = cmbTemplate.SelectedIndex
            ' Failed generations are skipped without a message, so the stock can grow by fewer
            ' than lNumber items. strRet is shared across iterations and afterwards shown in
            ' txbText.
            For i = 1 To lNumber
                lRet = Make(lTemplate, strRet)
                If lRet = 0 Then
                    '生成できた
                    lbMain.Items.Add(strRet)
                End If
            Next
            '最後を表示
            txbText.Text = strRet
            'ストック数
            Call DispStockCnt()
        End If
    End Sub

    ''' <summary>ストックへ追加</summary>
    Private Sub btnMoveStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveStock.Click
        Call AddToStock()
        Call DispStockCnt()
    End Sub

    ''' <summary>ストックを全削除</summary>
    Private Sub miDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDeleteAll.Click
        If lbMain.Items.Count > 0 Then
            Dim smRet As MsgBoxResult
            smRet = MsgBox("ストックを全削除しますか", MsgBoxStyle.OkCancel, INFO_MSG)
            If smRet = MsgBoxResult.Ok Then
                lbMain.Items.Clear()
                Call DispStockCnt()
            End If
        End If
    End Sub


    ''' <summary>クリップボードへコピー</summary>
    Private Sub cmiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiCopy.Click
        ' An index of -1 means nothing is selected. The True argument keeps the copied text on the
        ' clipboard after the program exits.
        If lbMain.SelectedIndex < 0 Then
            'no select
            Exit Sub
        End If
        Clipboard.SetDataObject(lbMain.SelectedItem, True)
    End Sub

    ''' <summary>上へ移動</summary>
    Private Sub cmiMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiMoveUp.Click
        ' Index 0 has nothing above it and -1 means no selection, so both cases exit here.
        If lbMain.SelectedIndex < 1 Then
            Exit Sub
        End If
        If lbMain.Items.Count < 2 Then
            Exit Sub
        End If

        Dim str As String

        ' The swap goes through a temporary. With A,B,C and C selected (index 2), str is B, slot 1
        ' becomes C and slot 2 becomes B, giving A,C,B.
        str = lbMain.Items(lbMain.SelectedIndex - 1)
        lbMain.Items(lbMain.SelectedIndex - 1) = lbMain.Items(lbMain.SelectedIndex)
        lbMain.Items(lbMain.SelectedIndex) = str
    End Sub

    ''' <summary>下へ移動</summary>
    Private Sub cmiMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiMoveDown.Click
        If lbMain.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' The last item cannot move down, so with three items index 2 exits here.
        If lbMain.SelectedIndex >= lbMain.Items.Count - 1 Then
            Exit Sub
        End If

        Dim str As String
        str = lbMain.Items(lbMain.SelectedIndex + 1)
        lbMain.Items(lbMain.SelectedIndex + 1) = lbMain.Items(lbMain.SelectedIndex)
        lbMain.Items(lbMain.SelectedIndex) = str
    End Sub

    ''' <summary>削除</summary>
    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiDelete.Click
        If lbMain.SelectedIndex < 0 Then
            Exit Sub
        End If
        lbMain.Items.RemoveAt(lbMain.SelectedIndex)
        'ストック数
        Call DispStockCnt()
    End Sub

    ''' <summary>ストックをエクスポート</summary>
    Private Sub miExportStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExportStock.Click
        Call ExportStock()
    End Sub

    ''' <summary>エクスポート</summary>
    Private Sub ExportStock()
        ' An error before the file is opened jumps straight to L1, skipping FileClose.
        On Error GoTo L1

        ' An empty stock or a cancelled dialog ends without writing a file or showing a message.
        If lbMain.Items.Count <= 0 Then
            Exit Sub
        End If
        sfdMain.Title = TITLE_EXPORT
        sfdMain.FileName = EXPORT_FILE
        If sfdMain.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Dim FileNo As Integer
        Dim Temp As String

        ' FreeFile supplies an unused file number for the FileOpen, PrintLine and FileClose calls,
        ' and OpenMode.Output creates or overwrites the chosen file.
        FileNo = FreeFile()

        FileOpen(FileNo, sfdMain.FileName, OpenMode.Output)

        ' From here on an error while writing jumps to L0, so the file is still closed. The normal
        ' path also falls through L0 and L1, where only an error is reported.
        On Error GoTo L0

        For Each Temp In lbMain.Items
            ' Each stock item becomes one line of the file, in list order.
            PrintLine(FileNo, Temp)
        Next

L0:
        FileClose(FileNo)

L1:     If Err.Number <> 0 Then MsgBox("エクスポートに失敗しました", MsgBoxStyle.OkOnly, INFO_MSG)
        On Error GoTo 0
    End Sub

    ''' <summary>バージョン情報</summary>
    Private Sub miVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVersion.Click
        abVersion.ShowDialog()
    End Sub

    ''' <summary>ついったー送信</summary>
    Private Sub cmiTwitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiTwitter.Click
        ' Nothing is posted when no item is selected.
        If lbMain.SelectedIndex < 0 Then
            Exit Sub
        End If
        'ついったー送信
        Call SendToTwitter(lbMain.SelectedItem)
    End Sub

    ''' <summary>ストック量を最適化</summary>
    Private Sub miOptimumStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miOptimumStock.Click
        If lbMain.Items.Count < 2 Then
            Exit Sub
        End If

        Dim i As Integer
        Dim j As Integer

        ' For each position i, later items equal to item i are removed, scanning from the end
        ' downward so removals never shift indices still to be checked; the first occurrence
        ' survives and order is kept. Example: A,B,A,B,A loses indices 4 and 2 at i=0, giving
        ' A,B,B; at i=1 index 2 goes, giving A,B; then i passes the last index and the loop ends.
        i = 0
        '各アイテムを順に処理
        Do
            If lbMain.Items.Count < 2 Then
                Exit Do
            End If

            ' The last item has nothing after it to compare with.
            If i >= lbMain.Items.Count - 1 Then
                Exit Do
            End If

            '比較対象以降
            For j = lbMain.Items.Count - 1 To i + 1 Step -1
                '同じものか
                If lbMain.Items(j).ToString.CompareTo(lbMain.Items(i).ToString) = 0 Then
                    'Eliminate Same
                    lbMain.Items.RemoveAt(j)
                End If
            Next
            i = i + 1

        Loop

        'ストック数
        Call DispStockCnt()
    End Sub

    ''' <summary>順次つぶやき</summary>
    Private Sub miAutoTwitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAutoTwitter.Click
        ' The checked state of the menu item serves as the running flag, so a click while checked
        ' stops posting.
        If miAutoTwitter.Checked = True Then
            '中断
            Call SetAutoTwitter(False)
        Else
            'ストックチェック
            If lbMain.Items.Count <= 0 Then
                MsgBox("ストックに文章がありません", MsgBoxStyle.OkOnly, INFO_MSG)
                Exit Sub
            End If
            'twitter認証チェック
            If cTwitter.AccessToken.Length <= 0 Then
                MsgBox(MSG_AUTH_TWITTER, MsgBoxStyle.OkOnly, INFO_MSG)
                Exit Sub
            End If

            'Confirm
            Dim str As String
            str = "順次つぶやきを開始しますか"
            str = str & vbCr
            str = str & "(つぶやいた文章はストックから削除されます)"
            If MsgBox(str, MsgBoxStyle.OkCancel, INFO_MSG) <> MsgBoxResult.Ok Then
                Exit Sub
            End If

            '開始
            iMin = Now.Minute
            Call AutoTwitterTimer()
            '開始
            Call SetAutoTwitter(True)
        End If
    End Sub

    Private Sub timMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timMain.Tick
        ' Running out of stock stops the timer, which also keeps AutoTwitterTimer from reading
        ' lbMain.Items(0) on an empty list.
        If lbMain.Items.Count <= 0 Then
            'ストックが無い
            Call SetAutoTwitter(False)
            Exit Sub
        End If

        Dim min As Integer
        min = Now.Minute
        ' The countdown is in minutes: each tick that sees a minute different from the recorded
        ' one subtracts one, however often the timer fires within that minute.
        If min <> iMin Then
            '1分経過している
            iAutoTwitterNext = iAutoTwitterNext - 1
            iMin = min
            Call AutoTwitterTimer()
        End If
    End Sub


    ''' <summary>Webサイト</summary>
    Private Sub miWebLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miWebLink.Click
        System.Diagnostics.Process.Start(WEB_URL)
    End Sub

    ''' <summary>自動つぶやき設定</summary>
    Public Sub SetAutoTwitter(ByVal flg As Boolean)
        ' Starting only enables the timer and checks the menu item, while stopping also writes the
        ' stop message to the status bar.
        If flg = True Then
            '開始
            timMain.Enabled = True
            miAutoTwitter.Checked = True
        Else
            '停止
            sslMain.Text = "順次つぶやきを停止しました"
            timMain.Enabled = False
            miAutoTwitter.Checked = False
        End If
    End Sub

    ''' <summary>Twitterタイマー</summary>
    Public Sub AutoTwitterTimer()
        ' A countdown at zero or below posts the first stock item. The item is removed only when
        ' SendToTwitterFunc returns True, so a failed post stays at the head and is tried again
        ' when the next countdown ends.
        If iAutoTwitterNext <= 0 Then
            'Send
            Dim strTwSend As String
            strTwSend = lbMain.Items(0).ToString

            Dim bRet As Boolean
            bRet = SendToTwitterFunc(strTwSend)
            If bRet = True Then
                lbMain.Items.RemoveAt(0)
                Call DispStockCnt()
            End If

            '間隔最低値確認
            If iTwInterval < frmOption.nudTwInterval.Minimum Then
                iTwInterval = Convert.ToInt32(frmOption.nudTwInterval.Minimum)
            End If
            '次回
            iAutoTwitterNext = iTwInterval
            'Flap
            If iTwFlap > 0 Then
                ' cRandom.Next() is non-negative, so Mod (iTwFlap + 1) adds 0 to iTwFlap minutes.
                ' With an interval of 10 and a flap of 5, the next post comes after 10 to 15
                ' minute changes.
                iAutoTwitterNext = iAutoTwitterNext + cRandom.Next() Mod (iTwFlap + 1)
            End If
        End If

        '表示
        sslMain.Text = AUTO_TWITTER_NEXT_MSG & iAutoTwitterNext & MIN_UNIT_MSG
    End Sub

End Class
