''' <summary>文章作成: mdlMain.Make over the word and template stores.</summary>
Public Class MakeTests

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so each test starts with empty
    ''' stores in the shared cWords and cTemplates. The tests depend on that: a fresh cTemplates
    ''' holds just the templates a test adds, and an empty one makes Make fail.
    ''' </summary>
    Public Sub New()
        cRandom = New Random
        cWords = New clsWordManagement
        cTemplates = New clsTemplateManagement
    End Sub

    ''' <summary>The different sentences that fifty makes from the template index give, sorted.</summary>
    Private Shared Function MakeMany(ByVal index As Integer) As String()
        ' The ordinal sorted set drops repeats and gives a fixed order, so fifty random draws can
        ' be compared with one sorted array.
        Dim seen As New SortedSet(Of String)(StringComparer.Ordinal)
        Dim str As String = ""
        For i As Integer = 1 To 50
            Assert.Equal(0, Make(index, str))
            seen.Add(str)
        Next
        Return seen.ToArray()
    End Function

    <Fact>
    Public Sub MakeButtonFillsTheTextFromTheShippedWords()
        Using frm As frmMain = StartMain()
            ' The assertion below needs the shipped files to give this template exactly one
            ' result.
            frm.cmbTemplate.SelectedIndex = 3    ' 今日の%建物%は静かだ。
            frm.btnMake.PerformClick()
            Assert.Equal("今日の図書館は静かだ。", frm.txbText.Text)

            ' Index 0 picks the template at random, so only a filled, non-empty result can be
            ' checked.
            frm.cmbTemplate.SelectedIndex = 0    ' (ランダム選択)
            frm.btnMake.PerformClick()
            Assert.DoesNotContain("%", frm.txbText.Text)
            Assert.NotEqual("", frm.txbText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MakeFillsEachNameWithAWordOfThatCategoryOrSubCategory()
        cWords.AddWord("人", "猫", "", "", "", "")
        ' 犬 belongs to 動物, but its first sub-category is 人, so %人% may be filled by 猫 or by 犬.
        cWords.AddWord("動物", "犬", "人", "", "", "")
        cWords.UpdateCategoryList()
        cTemplates.AddTemplate("A%人%B")
        Assert.Equal({"A犬B", "A猫B"}, MakeMany(1))
    End Sub

    <Fact>
    Public Sub MakeWritesAnUnknownNameBareAndDropsTextAfterAnUnmatchedMark()
        cWords.AddWord("人", "猫", "", "", "", "")
        cTemplates.AddTemplate("%無%と%人%が%残り")
        Dim str As String = ""
        Assert.Equal(0, Make(1, str))
        ' 無 has no words, so it is written without its marks. The last % has no closing mark, so
        ' 残り is dropped.
        Assert.Equal("無と猫が", str)
    End Sub

    <Fact>
    Public Sub MakePicksARandomTemplateForIndexZero()
        cTemplates.AddTemplate("一")
        cTemplates.AddTemplate("二")
        Assert.Equal({"一", "二"}, MakeMany(0))
    End Sub

    <Fact>
    Public Sub MakeFailsWithNoTemplates()
        Dim str As String = ""
        Assert.Equal(-1, Make(0, str))
        Assert.Equal(-1, Make(1, str))
        Assert.Equal(-1, cTemplates.GetTemplate(1, str))
    End Sub

End Class
