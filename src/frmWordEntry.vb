''' <summary>
''' Edits a word list held in cWords. RefreshControl loads the categories into the combo boxes and
''' every word into the six-column list view. The add, edit and delete buttons change only the list
''' rows. OK then copies the rows back into cWords and writes the word file. A double-click sets
''' iIndex to the chosen row, which makes the entry button overwrite that row and lets delete act on
''' it; new, a delete or a confirmed edit set it back to -1. bEdit records that the list changed,
''' and OK and Cancel ask for confirmation, and OK saves, only when it is set.
''' </summary>
Public Class frmWordEntry
    Private Const TITLE As String = "単語登録"
    ''' <summary>
    ''' Caption for every message box in this form.
    ''' </summary>
    Private Const INFO_MSG As String = "確認"
    ''' <summary>
    ''' Index of the list row being edited, or -1 when the entry button should add a new row and
    ''' delete should refuse to act.
    ''' </summary>
    Private iIndex As Integer = -1
    ''' <summary>
    ''' Set by every add, edit or delete of a row and never cleared in this form.
    ''' </summary>
    Private bEdit As Boolean = False
    Private Sub frmWordEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = TITLE
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Clearing takes two steps: the first press empties only the word, so the same category
        ' can take another word, and a press with the word already empty also blanks the category.
        If txbWord.TextLength > 0 Then
            txbWord.Clear()
        Else
            cbCategory.Text = ""
        End If

        ' Leaves edit mode, so the next entry press adds a row instead of overwriting the
        ' double-clicked one.
        iIndex = -1
    End Sub
    Private Sub btnEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntry.Click
        Dim sMsg As String
        ' アイテム入力整頓
        Dim sCategory As String = cbCategory.Text.Trim
        Dim sWord As String

        ' The value is trimmed first, so "  ab " counts as 2 characters; it must be 1 to
        ' CATEGORY_LENGTH_MAX long, and on failure the list is left untouched.
        If sCategory.Length <= 0 Or sCategory.Length > CATEGORY_LENGTH_MAX Then
            sMsg = "カテゴリの入力が不正です"
            sMsg &= Environment.NewLine()
            sMsg &= "1文字以上" & CATEGORY_LENGTH_MAX & "文字以内で入力してください"
            MsgBox(sMsg, MsgBoxStyle.OkOnly, INFO_MSG)
            Exit Sub
        End If

        sWord = txbWord.Text.Trim
        If sWord.Length <= 0 Or sWord.Length > WORD_LENGTH_MAX Then
            sMsg = "単語の入力が不正です"
            sMsg &= Environment.NewLine()
            sMsg &= "1文字以上" & WORD_LENGTH_MAX & "文字以内で入力してください"
            MsgBox(sMsg, MsgBoxStyle.OkOnly, INFO_MSG)
            Exit Sub
        End If
        ' サブカテゴリ
        Dim sSubCategory1 As String = cbSubCategory1.Text
        ' Sub-categories are taken as typed, untrimmed and unchecked, and may be empty.
        Dim sSubCategory2 As String = cbSubCategory2.Text
        Dim sSubCategory3 As String = cbSubCategory3.Text
        Dim sSubCategory4 As String = cbSubCategory4.Text

        If iIndex < 0 Then
            ' 入力内容は新規 
            Dim sRet As String() = {sCategory, sWord, sSubCategory1, sSubCategory2, sSubCategory3, sSubCategory4}
            ' Column order (category, word, sub 1 to 4) must match SubItems 1 to 5 as read by
            ' editing, deleting and UpdateWords. Only the word is cleared, so the category stays
            ' ready for the next word.
            lvWords.Items.Add(New System.Windows.Forms.ListViewItem(sRet))
            txbWord.Clear()
            bEdit = True
            DispWordCount()
        Else
            Dim sSaveCategory As String
            ' 既存の単語の内容の変更
            ' 変更前用取得
            sMsg = "カテゴリ:" & lvWords.Items(iIndex).Text & ",単語:" & lvWords.Items(iIndex).SubItems(1).Text
            ' Builds the confirmation from the old and new values, adding a sub-category line only
            ' when one is non-empty. For example, old category A and word B with no subs, changed
            ' to word C, gives four lines: "カテゴリ:A,単語:B", "を", "カテゴリ:A,単語:C", "に変更しますか".
            sSaveCategory = ""
            If lvWords.Items(iIndex).SubItems(2).Text.Length > 0 Then sSaveCategory &= " サブ1:" & lvWords.Items(iIndex).SubItems(2).Text
            If lvWords.Items(iIndex).SubItems(3).Text.Length > 0 Then sSaveCategory &= "サブ2:" & lvWords.Items(iIndex).SubItems(3).Text
            If lvWords.Items(iIndex).SubItems(4).Text.Length > 0 Then sSaveCategory &= "サブ3:" & lvWords.Items(iIndex).SubItems(4).Text
            If lvWords.Items(iIndex).SubItems(5).Text.Length > 0 Then sSaveCategory &= "サブ4:" & lvWords.Items(iIndex).SubItems(5).Text
            If sSaveCategory.Length > 0 Then sMsg &= Environment.NewLine() & sSaveCategory
            sMsg &= Environment.NewLine() & "を"
            ' 変更後(表示用)用取得を1行で
            Dim sNew As String() = {sMsg, Environment.NewLine(), "カテゴリ:", sCategory, ",単語:", sWord}
            sMsg = String.Concat(sNew)

            sSaveCategory = ""
            If sSubCategory1.Length > 0 Then sSaveCategory &= " サブ1:" & sSubCategory1
            If sSubCategory2.Length > 0 Then sSaveCategory &= " サブ2:" & sSubCategory2
            If sSubCategory3.Length > 0 Then sSaveCategory &= " サブ3:" & sSubCategory3
            If sSubCategory4.Length > 0 Then sSaveCategory &= " サブ4:" & sSubCategory4

            If sSaveCategory.Length > 0 Then sMsg &= Environment.NewLine() & sSaveCategory
            sMsg &= Environment.NewLine() & "に変更しますか"
            Dim ret As MsgBoxResult = MsgBox(sMsg, MsgBoxStyle.OkCancel, INFO_MSG)
            ' On Cancel the row, the boxes and iIndex stay as they are, so the user can adjust the
            ' values and press entry again.
            If ret = MsgBoxResult.Ok Then
                ' Listviewのアイテム更新 
                lvWords.Items(iIndex).Text = sCategory
                lvWords.Items(iIndex).SubItems(1).Text = sWord
                lvWords.Items(iIndex).SubItems(2).Text = sSubCategory1
                lvWords.Items(iIndex).SubItems(3).Text = sSubCategory2
                lvWords.Items(iIndex).SubItems(4).Text = sSubCategory3
                lvWords.Items(iIndex).SubItems(5).Text = sSubCategory4
                ' Edit flag set
                bEdit = True
                ' No count refresh is needed, because the number of rows is unchanged.
                txbWord.Clear()
                iIndex = -1
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim sMsg As String
        ' Only a double-clicked row sets iIndex; a single-click selection is not enough for
        ' delete.
        If iIndex < 0 Then
            sMsg = "単語が選択されていません"
            MsgBox(sMsg, MsgBoxStyle.OkOnly, INFO_MSG)
            Exit Sub
        End If
        sMsg = "カテゴリ:" & lvWords.Items(iIndex).Text & ",単語:" & lvWords.Items(iIndex).SubItems(1).Text
        sMsg &= Environment.NewLine()
        sMsg &= "を削除しますか"
        Dim ret As MsgBoxResult = MsgBox(sMsg, MsgBoxStyle.OkCancel, INFO_MSG)
        If ret = MsgBoxResult.Ok Then
            ' Removing a row shifts later rows up by one, so iIndex must return to -1 or it would
            ' point at the row that followed.
            lvWords.Items.RemoveAt(iIndex)
            cbCategory.Text = ""
            txbWord.Clear()
            bEdit = True
            iIndex = -1
            DispWordCount()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the form from cWords and discards unsaved list edits, but leaves bEdit unchanged.
    ''' Categories are read by index 1 to Categorys() and words by index 1 to Count(), and any entry
    ''' whose getter returns non-zero is skipped.
    ''' </summary>
    Public Sub RefreshControl()
        Dim ret As Integer
        Dim iCount As Integer
        Dim i As Integer
        Dim sCategory As String = ""

        Dim sWord As String = ""
        Dim sSubCategory1 As String = ""
        Dim sSubCategory2 As String = ""
        Dim sSubCategory3 As String = ""
        Dim sSubCategory4 As String = ""
        ' Words List 
        cbCategory.Items.Clear()
        iCount = cWords.Categorys()

        ' BeginUpdate and EndUpdate suspend redrawing while many items are added.
        cbCategory.BeginUpdate()
        For i = 1 To iCount
            ret = cWords.GetCategory(i, sCategory)
            If ret = 0 Then
                Me.cbCategory.Items.Add(sCategory)
            End If
        Next i
        cbCategory.EndUpdate()

        cbSubCategory1.Items.Clear()
        cbSubCategory2.Items.Clear()
        cbSubCategory3.Items.Clear()
        cbSubCategory4.Items.Clear()

        cbSubCategory1.BeginUpdate()
        cbSubCategory2.BeginUpdate()
        cbSubCategory3.BeginUpdate()
        cbSubCategory4.BeginUpdate()

        ' Each sub-category box starts with an empty item, so a sub-category can be set back to
        ' blank from the list.
        cbSubCategory1.Items.Add("")
        cbSubCategory2.Items.Add("")
        cbSubCategory3.Items.Add("")
        cbSubCategory4.Items.Add("")

        For i = 1 To iCount
            ret = cWords.GetCategory(i, sCategory)
            If ret = 0 Then
                cbSubCategory1.Items.Add(sCategory)
                cbSubCategory2.Items.Add(sCategory)
                cbSubCategory3.Items.Add(sCategory)
                cbSubCategory4.Items.Add(sCategory)
            End If
        Next i
        cbSubCategory1.EndUpdate()
        cbSubCategory2.EndUpdate()
        cbSubCategory3.EndUpdate()
        cbSubCategory4.EndUpdate()

        txbWord.Clear()
        lvWords.Items.Clear()
        iCount = cWords.Count()

        lvWords.BeginUpdate()
        For i = 1 To iCount
            ret = cWords.GetWordAndCategory(i, sCategory, sWord, sSubCategory1, sSubCategory2, sSubCategory3, sSubCategory4)
            If ret = 0 Then
                Dim sRet As String() = {sCategory, sWord, sSubCategory1, sSubCategory2, sSubCategory3, sSubCategory4}
                lvWords.Items.Add(New System.Windows.Forms.ListViewItem(sRet))
            End If
        Next i
        lvWords.EndUpdate()
        ' After the reload no row is in edit mode.
        iIndex = -1
        DispWordCount()

    End Sub

    Private Sub lvWords_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvWords.MouseDoubleClick
        ' Loads the first selected row into the input boxes and records its index.
        iIndex = lvWords.SelectedItems(0).Index
        cbCategory.Text = lvWords.SelectedItems(0).Text
        txbWord.Text = lvWords.SelectedItems(0).SubItems(1).Text
        cbSubCategory1.Text = lvWords.SelectedItems(0).SubItems(2).Text
        cbSubCategory2.Text = lvWords.SelectedItems(0).SubItems(3).Text
        cbSubCategory3.Text = lvWords.SelectedItems(0).SubItems(4).Text
        cbSubCategory4.Text = lvWords.SelectedItems(0).SubItems(5).Text

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim ret As MsgBoxResult
        ' With no changes the dialog closes without asking. Answering No resets DialogResult to
        ' None, so the dialog stays open with its edits.
        If bEdit Then
            ret = MsgBox("変更内容を破棄しますか", MsgBoxStyle.YesNo, INFO_MSG)
            If ret = MsgBoxResult.No Then
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim ret As MsgBoxResult
        ' Without changes OK closes without saving. UpdateWords runs before SaveWordsFile, so the
        ' file reflects the list, and the file is not written if that step fails.
        If bEdit Then
            ret = MsgBox("変更内容を保存しますか", MsgBoxStyle.YesNo, INFO_MSG)
            If ret = MsgBoxResult.No Then
                ' None keeps the dialog open, here and when rebuilding or saving fails, so the user
                ' can try again or cancel.
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                If UpdateWords() < 0 Then
                    MsgBox("単語の整理に失敗しました", MsgBoxStyle.OkOnly, INFO_MSG)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                Else
                    If SaveWordsFile(strWordPath) < 0 Then
                        MsgBox("単語ファイルの保存に失敗しました", MsgBoxStyle.OkOnly, INFO_MSG)
                        Me.DialogResult = Windows.Forms.DialogResult.None
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 only when cWords holds at least one word after the rebuild, and -1 otherwise, so
    ''' deleting every row makes OK report failure. AddWord results are ignored, so a rejected row
    ''' does not stop the rest.
    ''' </summary>
    Private Function UpdateWords() As Integer
        UpdateWords = -1

        Dim itemX As ListViewItem
        Dim ret As Integer
        cWords.Init()
        For Each itemX In Me.lvWords.Items
            ' カテゴリ 単語　サブ1...サブ4
            ret = cWords.AddWord(itemX.Text, itemX.SubItems(1).Text, itemX.SubItems(2).Text, itemX.SubItems(3).Text, itemX.SubItems(4).Text, itemX.SubItems(5).Text)
        Next
        If cWords.Count > 0 Then
            cWords.UpdateCategoryList() ' added 20130807
            UpdateWords = 0
        End If
    End Function
    ''' <summary>
    ''' The category count is the number of combo box items, which only RefreshControl fills, so
    ''' categories typed for new rows are not counted until the next refresh.
    ''' </summary>
    Private Sub DispWordCount()
        ' 単語、カテゴリの数　表示
        lblWordCount.Text = "(" & Me.lvWords.Items.Count & ")"
        lblCategoryCount.Text = "(" & Me.cbCategory.Items.Count & ")"
    End Sub

End Class
