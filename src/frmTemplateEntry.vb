''' <summary>
''' Backs a dialog for editing a list of text templates: the list box holds the working copy, and
''' the text box is used to add a new entry or replace the one picked by double-click. iIndex tracks
''' which list entry is being edited, and bEdit records whether the list changed since the form
''' opened. RefreshControl fills the category combo from cWords and the list from cTemplates. On OK
''' with changes, the list is copied back into cTemplates and written to strTemplatePath. Cancel or
''' a refused confirmation keeps the dialog open by setting DialogResult to None.
''' </summary>
Public Class frmTemplateEntry

    Private Const TITLE As String = "テンプレート登録"
    Private Const INFO_MSG As String = "確認"

    ''' <summary>
    ''' iIndex is -1 when no list entry is being edited, so Entry appends; otherwise it is the list
    ''' position that Entry replaces and Delete removes. bEdit is never cleared here.
    ''' </summary>
    Dim iIndex As Integer = -1, bEdit As Boolean = False

    Private Sub frmTemplateEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = TITLE

        lblCaution.Text = "(カテゴリー名は%で囲うこと)"

    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        txbTemplate.Clear()
        iIndex = -1

    End Sub

    Private Sub btnEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntry.Click

        Dim strMsg As String, btResult As MsgBoxResult

        Dim strTmp As String = txbTemplate.Text.Trim()
        ' The text is trimmed before the check, so whitespace-only input counts as empty and the
        ' TEMPLATE_LENGTH_MAX limit applies to the trimmed length.
        If strTmp.Length <= 0 Or strTmp.Length > TEMPLATE_LENGTH_MAX Then

            strMsg = "テンプレートの入力が不正です"
            strMsg += Environment.NewLine
            strMsg += "1文字以上" & TEMPLATE_LENGTH_MAX & "文字以内で入力してください"
            MsgBox(strMsg, , INFO_MSG)
        ElseIf (iIndex < 0) Then

            lbTemplate.Items.Add(strTmp)
            txbTemplate.Clear()
            bEdit = True
            DispTemplateCount() '2012/11/27

        Else

            ' Replacing asks for confirmation by showing the old and new text. For example, with
            ' iIndex 2 and the text "abc", item 2 becomes "abc" only on Ok, and iIndex then
            ' returns to -1.
            strMsg = lbTemplate.Items.Item(iIndex)
            strMsg += Environment.NewLine
            strMsg += "を" + Environment.NewLine
            strMsg += strTmp
            strMsg += Environment.NewLine
            strMsg += "に変更しますか"

            btResult = MsgBox(strMsg, MsgBoxStyle.OkCancel, INFO_MSG)
            If btResult = MsgBoxResult.Ok Then

                lbTemplate.Items.Item(iIndex) = strTmp
                txbTemplate.Clear()
                bEdit = True
                iIndex = -1
            End If
        End If

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' A template can only be deleted after a double-click has set iIndex.
        If iIndex < 0 Then

            MsgBox("テンプレートが選択されていません", , INFO_MSG)
            Return
        End If

        Dim strMsg As String
        strMsg = lbTemplate.Items.Item(iIndex)
        strMsg += Environment.NewLine
        strMsg += "を削除しますか"

        Dim btResult As MsgBoxResult
        btResult = MsgBox(strMsg, MsgBoxStyle.OkCancel, INFO_MSG)
        If btResult = MsgBoxResult.Ok Then

            lbTemplate.Items.RemoveAt(iIndex)
            txbTemplate.Clear()
            bEdit = True
            iIndex = -1
            DispTemplateCount() '2012/11/27
        End If

    End Sub

    Public Sub RefreshControl()

        'テンプレートとカテゴリーの再設定

        Dim iRet As Integer, iCount As Integer
        Dim strTmp As String = ""

        Dim strTemplate As String = ""

        'カテゴリー再設定
        cbCategory.Items.Clear()

        ' Categories and templates are read by 1-based position, and an entry is added only when
        ' its getter returns 0. A count of 0 leaves the control empty.
        iCount = cWords.Categorys()

        cbCategory.BeginUpdate()

        For i As Integer = 1 To iCount

            iRet = cWords.GetCategory(i, strTmp)

            If iRet = 0 Then

                cbCategory.Items.Add(strTmp)
            End If
        Next

        cbCategory.EndUpdate()

        'テンプレート再設定
        txbTemplate.Clear()
        lbTemplate.Items.Clear()

        iCount = cTemplates.Count()

        lbTemplate.BeginUpdate()

        For i As Integer = 1 To iCount

            iRet = cTemplates.GetTemplate(i, strTemplate)

            If iRet = 0 Then

                lbTemplate.Items.Add(strTemplate)
            End If
        Next

        lbTemplate.EndUpdate()

        ' Reloading discards any pending selection, so the next Entry adds rather than replaces.
        iIndex = -1

        DispTemplateCount() '2012/11/27

    End Sub

    Private Sub lbTemplate_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbTemplate.MouseDoubleClick

        ' The double-clicked item is copied into the text box, putting Entry into replace mode for
        ' that position.
        iIndex = lbTemplate.SelectedIndex
        txbTemplate.Text = lbTemplate.SelectedItem

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click


        ' If nothing was changed, the button's own DialogResult closes the dialog without asking.
        If bEdit = True Then

            Dim btResult As MsgBoxResult
            btResult = MsgBox("変更内容を破棄しますか", MsgBoxStyle.YesNo, INFO_MSG)
            If btResult = MsgBoxResult.No Then

                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        End If

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If bEdit = True Then

            Dim btResult As MsgBoxResult
            btResult = MsgBox("変更内容を保存しますか", MsgBoxStyle.YesNo, INFO_MSG)
            If btResult = MsgBoxResult.No Then

                ' btnOk's DialogResult is OK, so setting None is what keeps the dialog open, here and
                ' when rebuilding or saving fails.
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else

                'ファイル書込み
                If UpdateTemplates() < 0 Then

                    MsgBox("テンプレートの整理に失敗しました")
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Return
                End If

                ' Saving runs only after the in-memory collection has been rebuilt, so the file
                ' reflects the list box contents.
                If SaveTemplatesFile(strTemplatePath) < 0 Then

                    MsgBox("テンプレートファイルの保存に失敗しました", , INFO_MSG)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                    Return
                End If

            End If

        End If

    End Sub

    Private Function UpdateTemplates() As Integer

        Dim iAddRet As Integer
        Dim iRet As Integer = -1
        Dim strTemplate As String

        ' cTemplates is re-initialised and refilled in list order, and AddTemplate's results are
        ' ignored. Success depends only on the final count, so an empty list returns -1 and OK
        ' reports a failure.
        cTemplates.Init()

        For Each strTemplate In lbTemplate.Items

            iAddRet = cTemplates.AddTemplate(strTemplate)
        Next

        If cTemplates.Count > 0 Then iRet = 0


        Return iRet

    End Function

    Private Sub btnTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrans.Click

        ' Nothing is inserted until a category is chosen.
        If cbCategory.SelectedIndex < 0 Then

            Return
        End If

        Dim iCaret As Integer, strTmp As String
        ' The category, wrapped in SPLIT_MARK on both sides, is inserted at the caret. The caret
        ' then moves past it; for example, from 6 it moves to 6 plus the inserted length.
        iCaret = txbTemplate.SelectionStart
        strTmp = SPLIT_MARK & cbCategory.SelectedItem & SPLIT_MARK
        txbTemplate.Text = txbTemplate.Text.Insert(iCaret, strTmp)
        txbTemplate.SelectionStart = iCaret + strTmp.Length

    End Sub

    Private Sub DispTemplateCount() '2012/11/27

        ' A list of three templates shows "(3)".
        lblTemplateCount.Text = "(" & lbTemplate.Items.Count & ")"
    End Sub
End Class
