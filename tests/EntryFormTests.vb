''' <summary>The word and template registration dialogs.</summary>
Public Class EntryFormTests

    ''' <summary>
    ''' Joins each row's sub-item texts with "|", so a row with category 人, word 猫 and four empty
    ''' sub-categories reads "人|猫||||", and whole rows can be compared at once.
    ''' </summary>
    Private Shared Function Rows(ByVal lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem)().Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' Presses OK with the file's path on a folder, which cannot be written as the file, and again
    ''' with the path back; gives the dialog's result after the first press, None while it stays open.
    ''' </summary>
    Private Shared Function OkFailingThenSaving(ByVal dlg As Form, ByVal btnOk As Button, ByRef strPath As String) As DialogResult
        ' strPath is ByRef, so the caller's own path variable is swapped for a new folder during
        ' the first press and then restored for the second.
        Dim strKeep As String = strPath
        strPath = NewFolder()
        AcceptDialogs(2)
        btnOk.PerformClick()
        ' The result is read between the two presses, so the second press cannot change the value
        ' returned.
        OkFailingThenSaving = dlg.DialogResult
        strPath = strKeep
        AcceptDialogs(1)
        btnOk.PerformClick()
    End Function

    <Fact>
    Public Sub WordEntryAddsAWordAndOkSavesTheWordsFile()
        ' The steps handed to AcceptDialogs act on the default instance of frmWordEntry, the one
        ' that miEditWord opens.
        Using frm As frmMain = StartMain()
            Dim dlg As frmWordEntry = Global.prjSkylera.My.MyProject.Forms.frmWordEntry
            Dim drFailed As DialogResult
            AcceptDialogs(1, Sub()
                                 dlg.cbCategory.Text = "色"
                                 dlg.txbWord.Text = "青"
                                 dlg.cbSubCategory1.Text = "場所"
                                 dlg.btnEntry.PerformClick()
                                 drFailed = OkFailingThenSaving(dlg, dlg.btnOk, strWordPath)
                             End Sub)
            frm.miEditWord.PerformClick()
            ' None means the failed save left the dialog open.
            Assert.Equal(DialogResult.None, drFailed)
            Assert.Equal(0, LoadWordsFile(strWordPath))
            ' Ten is the nine shipped words counted in MainFormTests plus the one added here, read
            ' back from the saved file.
            Assert.Equal(10, cWords.Count())
            Dim str As String = ""
            ' A return of 0 with 青 in str shows that the added word is the first one under 色.
            Assert.Equal(0, cWords.GetWordPro("色", 0, str))
            Assert.Equal("青", str)
        End Using
    End Sub

    <Fact>
    Public Sub WordEntryChecksLengthsEditsAndDeletesRows()
        ' The list is built by hand, so the dialog starts from exactly two words under one
        ' category.
        cWords = New clsWordManagement
        cWords.AddWord("人", "猫", "", "", "", "")
        cWords.AddWord("人", "犬", "", "", "", "")
        cWords.UpdateCategoryList()
        Using dlg As New frmWordEntry
            dlg.Show()
            dlg.RefreshControl()
            Assert.Equal("(2)", dlg.lblWordCount.Text)
            ' Each pair is refused with one dialog: an empty category, an 11-character category,
            ' an empty word and a 31-character word.
            For Each pair As String() In {New String() {"", "語"}, New String() {"12345678901", "語"}, New String() {"人", ""}, New String() {"人", New String("x"c, 31)}}
                dlg.cbCategory.Text = pair(0)
                dlg.txbWord.Text = pair(1)
                AcceptDialogs(1)
                dlg.btnEntry.PerformClick()
            Next
            ' No dialog is queued here, so a 10-character category and a 30-character word are at
            ' the allowed limits.
            dlg.cbCategory.Text = "1234567890"
            dlg.txbWord.Text = New String("x"c, 30)
            dlg.btnEntry.PerformClick()
            Assert.Equal({"人|猫||||", "人|犬||||", "1234567890|" & New String("x"c, 30) & "||||"}, Rows(dlg.lvWords))

            ' Double-clicking row 1 loads 犬 into the fields, and pressing entry then replaces that
            ' row in place rather than adding a new one.
            dlg.lvWords.Items(1).Selected = True
            DoubleClick(dlg.lvWords)
            Assert.Equal("犬", dlg.txbWord.Text)
            dlg.txbWord.Text = "狐"
            dlg.cbSubCategory2.Text = "人"
            AcceptDialogs(1)
            dlg.btnEntry.PerformClick()
            ' The fields are category, word and sub-categories 1 to 4, so 人 stands in
            ' SubCategory2.
            Assert.Equal("人|狐||人||", Rows(dlg.lvWords)(1))

            ' The earlier selection is cleared, so only row 0 is chosen for the delete.
            dlg.lvWords.SelectedItems.Clear()
            dlg.lvWords.Items(0).Selected = True
            DoubleClick(dlg.lvWords)
            AcceptDialogs(1)
            dlg.btnDelete.PerformClick()
            Assert.Equal({"人|狐||人||", "1234567890|" & New String("x"c, 30) & "||||"}, Rows(dlg.lvWords))
            ' Three rows less the deleted one leaves "(2)".
            Assert.Equal("(2)", dlg.lblWordCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TemplateEntryAddsATemplateSavesItAndRefreshesTheMainList()
        Using frm As frmMain = StartMain()
            Dim dlg As frmTemplateEntry = Global.prjSkylera.My.MyProject.Forms.frmTemplateEntry
            Dim drFailed As DialogResult
            AcceptDialogs(1, Sub()
                                 dlg.txbTemplate.Text = "%色%の空"
                                 dlg.btnEntry.PerformClick()
                                 dlg.btnNew.PerformClick()
                                 drFailed = OkFailingThenSaving(dlg, dlg.btnOk, strTemplatePath)
                             End Sub)
            frm.miEditTemplate.PerformClick()
            Assert.Equal(DialogResult.None, drFailed)
            ' Index 4 comes after "(ランダム選択)" at 0 and the three shipped templates at 1 to 3.
            Assert.Equal("%色%の空", frm.cmbTemplate.Items(4))
            cTemplates = New clsTemplateManagement
            Assert.Equal(0, LoadTemplatesFile(strTemplatePath))
            ' Four is the three shipped templates plus the new one, read back from the saved file.
            Assert.Equal(4, cTemplates.Count())
        End Using
    End Sub

    <Fact>
    Public Sub TemplateEntryInsertsACategoryChecksLengthsEditsAndDeletes()
        cWords = New clsWordManagement
        cWords.AddWord("人", "猫", "", "", "", "")
        cWords.UpdateCategoryList()
        cTemplates = New clsTemplateManagement
        cTemplates.AddTemplate("一")
        cTemplates.AddTemplate("二")
        Using dlg As New frmTemplateEntry
            dlg.Show()
            dlg.RefreshControl()
            dlg.txbTemplate.Text = "abc"
            dlg.txbTemplate.SelectionStart = 1
            ' Index 0 is 人, the only category, so btnTrans puts "%人%" at the caret: "a" & "%人%" &
            ' "bc", and the caret moves past the 3 inserted characters, from 1 to 4.
            dlg.cbCategory.SelectedIndex = 0
            dlg.btnTrans.PerformClick()
            Assert.Equal("a%人%bc", dlg.txbTemplate.Text)
            Assert.Equal(4, dlg.txbTemplate.SelectionStart)

            ' A blank-only template and a 401-character one are each refused with one dialog,
            ' while 400 characters are accepted below.
            For Each str As String In {"   ", New String("x"c, 401)}
                dlg.txbTemplate.Text = str
                AcceptDialogs(1)
                dlg.btnEntry.PerformClick()
            Next
            dlg.txbTemplate.Text = New String("x"c, 400)
            dlg.btnEntry.PerformClick()
            Assert.Equal({"一", "二", New String("x"c, 400)}, dlg.lbTemplate.Items.Cast(Of String)().ToArray())

            ' Index 1 (二) is edited to 弐, then index 0 (一) is deleted, leaving 弐 first.
            dlg.lbTemplate.SelectedIndex = 1
            DoubleClick(dlg.lbTemplate)
            dlg.txbTemplate.Text = "弐"
            AcceptDialogs(1)
            dlg.btnEntry.PerformClick()
            dlg.lbTemplate.SelectedIndex = 0
            DoubleClick(dlg.lbTemplate)
            AcceptDialogs(1)
            dlg.btnDelete.PerformClick()
            Assert.Equal({"弐", New String("x"c, 400)}, dlg.lbTemplate.Items.Cast(Of String)().ToArray())
            Assert.Equal("(2)", dlg.lblTemplateCount.Text)
        End Using
    End Sub

End Class
