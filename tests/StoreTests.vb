''' <summary>The word store and the template store.</summary>
Public Class StoreTests

    <Fact>
    Public Sub WordStoreKeepsARepeatedWordOnceAndGroupsWordsByCategory()
        Dim words As New clsWordManagement
        ' AddWord returns 0 when it adds a row. It returns 1 when the category and word are
        ' already there, even if the sub-categories differ, and the first row stays. The same word
        ' under another category counts as a new word. An empty category gives -1.
        Assert.Equal(0, words.AddWord("人", "猫", "", "", "", ""))
        Assert.Equal(0, words.AddWord("場所", "駅", "", "", "", ""))
        Assert.Equal(0, words.AddWord("人", "犬", "", "", "", ""))
        Assert.Equal(1, words.AddWord("人", "猫", "別", "", "", ""))
        Assert.Equal(0, words.AddWord("場所", "猫", "", "", "", ""))
        Assert.Equal(-1, words.AddWord("", "猫", "", "", "", ""))
        Assert.Equal(4, words.Count())

        words.UpdateCategoryList()
        Dim str As String = ""
        ' The four words hold two distinct categories. GetCategory counts them from 1.
        Assert.Equal(2, words.Categorys())
        words.GetCategory(1, str)
        Assert.Equal("人", str)
        words.GetCategory(2, str)
        Assert.Equal("場所", str)
        ' Rows come back grouped by category, not in the order they were added: 人|犬 was added
        ' after 場所|駅.
        Assert.Equal({"人|猫||||", "人|犬||||", "場所|駅||||", "場所|猫||||"}, WordRows(words))
    End Sub

    <Fact>
    Public Sub GetWordProPicksFromCategoryAndSubCategoryMatchesAndWraps()
        Dim words As New clsWordManagement
        words.AddWord("人", "猫", "", "", "", "")
        words.AddWord("場所", "駅", "", "", "", "")
        words.AddWord("物", "本", "", "", "", "人")
        Dim str As String = ""
        ' The position is counted from 0 among the words whose category or any sub-category
        ' matches. For 人 that is 猫, then 本 through its fourth sub-category. Position 4 wraps as 4
        ' mod 2 = 0, which gives 猫.
        Assert.Equal(0, words.GetWordPro("人", 0, str))
        Assert.Equal("猫", str)
        Assert.Equal(0, words.GetWordPro("人", 1, str))
        Assert.Equal("本", str)
        Assert.Equal(0, words.GetWordPro("人", 4, str))
        Assert.Equal("猫", str)
        Assert.Equal(-1, words.GetWordPro("無", 0, str))
    End Sub

    <Fact>
    Public Sub TemplateStoreKeepsARepeatOnceWrapsAndStopsAtAThousand()
        Dim templates As New clsTemplateManagement
        For i As Integer = 1 To 5
            Assert.Equal(0, templates.AddTemplate("t" & i))
        Next
        ' A repeat is not added again. Its return value is the index of the existing copy, here t2
        ' at 2.
        Assert.Equal(2, templates.AddTemplate("t2"))
        Assert.Equal(5, templates.Count())
        Dim str As String = ""
        ' An index past the count wraps: with five templates, 7 gives the third, t3. Index 0
        ' fails.
        Assert.Equal(0, templates.GetTemplate(7, str))
        Assert.Equal("t3", str)
        Assert.Equal(-1, templates.GetTemplate(0, str))

        For i As Integer = 6 To 1000
            Assert.Equal(0, templates.AddTemplate("t" & i))
        Next
        ' The store holds at most 1000 templates. The 1001st is refused, and the count stays the
        ' same.
        Assert.Equal(-1, templates.AddTemplate("t1001"))
        Assert.Equal(1000, templates.Count())
        Assert.Equal(0, templates.GetTemplate(1000, str))
        Assert.Equal("t1000", str)
    End Sub

End Class
