''' <summary>The main form's jobs, driven through its own controls and menus.</summary>
Public Class MainFormTests

    Private Shared Function Stock(ByVal frm As frmMain) As String()
        Return frm.lbMain.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub StartLoadsTheShippedFilesIntoTheTemplateList()
        Using frm As frmMain = StartMain()
            Assert.Equal("Skylera", frm.Text)
            ' Index 0 is the random-choice entry, followed by the shipped templates in file order.
            Assert.Equal({"(ランダム選択)", "%人%が%場所%で%動作%。", "%場所%では%人%がいつも%動作%らしい。", "今日の%建物%は静かだ。"},
                         frm.cmbTemplate.Items.Cast(Of String)().ToArray())
            Assert.Equal(9, cWords.Count())
        End Using
    End Sub

    <Fact>
    Public Sub AddToStockAndAutoStockAddTheSentenceAndCountIt()
        Using frm As frmMain = StartMain()
            frm.txbText.Text = ""
            frm.btnMoveStock.PerformClick()
            ' An empty text box adds nothing to the stock.
            Assert.Empty(Stock(frm))
            FillStock(frm, "一")
            Assert.Equal({"一"}, Stock(frm))
            Assert.Equal("(1)", frm.lblStockCount.Text)

            frm.cbAutoStock.Checked = True
            frm.txbText.Text = "二"
            ' With cbAutoStock checked, btnMake stocks "二", the text that was in the box.
            frm.btnMake.PerformClick()
            Assert.Equal({"一", "二"}, Stock(frm))
            Assert.Equal("(2)", frm.lblStockCount.Text)
            frm.cbAutoStock.Checked = False
        End Using
    End Sub

    <Fact>
    Public Sub RepeatMakesTheChosenNumberIntoAClearedStock()
        Using frm As frmMain = StartMain()
            FillStock(frm, "old")
            Dim dlg As frmRepeat = Global.prjSkylera.My.MyProject.Forms.frmRepeat
            AcceptDialogs(1, Sub()
                                 dlg.nudNumber.Value = 120
                                 dlg.cbDeleteAll.Checked = True
                                 dlg.btnOk.PerformClick()
                             End Sub)
            frm.miRepeat.PerformClick()
            ' cbDeleteAll clears the stock first, so exactly 120 sentences remain and none of them
            ' is "old".
            Assert.Equal(120, frm.lbMain.Items.Count)
            Assert.DoesNotContain("old", Stock(frm))
            Assert.Equal("(120)", frm.lblStockCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StockMenuCopiesMovesAndDeletes()
        Using frm As frmMain = StartMain()
            FillStock(frm, "a", "b", "c")
            frm.lbMain.SelectedIndex = 1
            frm.cmiCopy.PerformClick()
            Assert.Equal("b", Clipboard.GetText())

            frm.cmiMoveUp.PerformClick()
            Assert.Equal({"b", "a", "c"}, Stock(frm))
            frm.lbMain.SelectedIndex = 0
            ' Moving up the first item, or moving down the last one, leaves the order unchanged.
            frm.cmiMoveUp.PerformClick()
            Assert.Equal({"b", "a", "c"}, Stock(frm))

            frm.lbMain.SelectedIndex = 1
            frm.cmiMoveDown.PerformClick()
            Assert.Equal({"b", "c", "a"}, Stock(frm))
            frm.lbMain.SelectedIndex = 2
            frm.cmiMoveDown.PerformClick()
            Assert.Equal({"b", "c", "a"}, Stock(frm))

            frm.lbMain.SelectedIndex = 0
            frm.cmiDelete.PerformClick()
            Assert.Equal({"c", "a"}, Stock(frm))
            Assert.Equal("(2)", frm.lblStockCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAllEmptiesTheStockAfterConfirmation()
        Using frm As frmMain = StartMain()
            FillStock(frm, "a", "b")
            AcceptDialogs(1)
            frm.miDeleteAll.PerformClick()
            Assert.Empty(Stock(frm))
            Assert.Equal("(0)", frm.lblStockCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveDuplicatesKeepsTheFirstOfEach()
        Using frm As frmMain = StartMain()
            FillStock(frm, "a", "b", "a", "c", "b", "a")
            ' a,b,a,c,b,a becomes a,b,c, keeping the order of first appearance.
            frm.miOptimumStock.PerformClick()
            Assert.Equal({"a", "b", "c"}, Stock(frm))
            Assert.Equal("(3)", frm.lblStockCount.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheStockALineAnItem()
        Using frm As frmMain = StartMain()
            FillStock(frm, "一行目", "二行目")
            frm.sfdMain.InitialDirectory = NewFolder()
            AcceptDialogs(1)
            frm.miExportStock.PerformClick()
            Assert.Equal({"一行目", "二行目"}, IO.File.ReadAllLines(IO.Path.Combine(frm.sfdMain.InitialDirectory, "output.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub ExportSaysSoWhenTheFileCannotBeWritten()
        Using frm As frmMain = StartMain()
            FillStock(frm, "一行目")
            frm.sfdMain.InitialDirectory = NewFolder()
            ' With no overwrite prompt, the existing file raises no extra question, and the
            ' unshared handle makes the write fail.
            frm.sfdMain.OverwritePrompt = False
            Dim strTitle As String = Nothing
            ' Another handle holds the file unshared, so the export cannot open it.
            Using fs As IO.FileStream = IO.File.Open(IO.Path.Combine(frm.sfdMain.InitialDirectory, "output.txt"), IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                ' The outer step answers the first dialog, and the inner step captures the title
                ' of the next dialog before answering it.
                AcceptDialogs(1, Sub()
                                     AcceptDialogs(1, Sub()
                                                          strTitle = OpenDialog().Text
                                                          OpenDialog().AcceptButton.PerformClick()
                                                      End Sub)
                                     OpenDialog().AcceptButton.PerformClick()
                                 End Sub)
                frm.miExportStock.PerformClick()
            End Using
            Assert.Equal("確認", strTitle)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsLoadAnotherWordsFileAndSetTheInterval()
        Using frm As frmMain = StartMain()
            Dim strPath As String = IO.Path.Combine(NewFolder(), "other.slr")
            IO.File.WriteAllLines(strPath, {"色,赤"})
            AcceptDialogs(1, Sub()
                                 Options.txbWordsPath.Text = strPath
                                 Options.nudTwInterval.Value = 7
                                 AcceptDialogs(1)
                                 Options.btnOk.PerformClick()
                             End Sub)
            frm.miOption.PerformClick()
            Assert.Equal(strPath, strWordPath)
            ' One word means the other file replaced the shipped nine rather than being added to
            ' them.
            Assert.Equal(1, cWords.Count())
            Assert.Equal(7, iTwInterval)
        End Using
    End Sub

    <Fact>
    Public Sub VersionShowsTheTitleAndVersion()
        Using frm As frmMain = StartMain()
            AcceptDialogs(1)
            frm.miVersion.PerformClick()
            Dim dlg As abVersion = Global.prjSkylera.My.MyProject.Forms.abVersion
            Assert.Equal("Skylera", dlg.lblTitle.Text)
            ' abVersion puts "バージョン " before the version, hence Contains.
            Assert.Contains(GetType(frmMain).Assembly.GetName().Version.ToString(), dlg.lblVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesAfterConfirmation()
        ' There is no Using here, since the test expects miExit itself to dispose the form after
        ' its one confirmation.
        Dim frm As frmMain = StartMain()
        AcceptDialogs(1)
        frm.miExit.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

End Class
