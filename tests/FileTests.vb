''' <summary>The words file and the templates file: mdlMain's Load and Save functions.</summary>
Public Class FileTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder, and the
    ''' constructor resets the shared cWords and cTemplates.
    ''' </summary>
    Private ReadOnly strDir As String = NewFolder()

    Public Sub New()
        cWords = New clsWordManagement
        cTemplates = New clsTemplateManagement
    End Sub

    <Fact>
    Public Sub WordsFileKeepsEveryCategoryWordAndSubCategory()
        Dim strPath As String = IO.Path.Combine(strDir, WORDS_FILE)
        cWords.AddWord("人", "猫", "動物", "", "", "")
        cWords.AddWord("場所", "駅", "a", "b", "c", "d")
        cWords.AddWord("人", "先生", "", "", "", "")
        cWords.UpdateCategoryList()
        ' The expected rows are taken before saving, so the reload must reproduce them exactly.
        Dim expected As String() = WordRows(cWords)
        Assert.Equal(0, SaveWordsFile(strPath))

        cWords = New clsWordManagement
        Assert.Equal(0, LoadWordsFile(strPath))
        Assert.Equal(expected, WordRows(cWords))
    End Sub

    <Fact>
    Public Sub WordsFileSkipsShortLinesAndShiftsPastEmptyFields()
        Dim strPath As String = IO.Path.Combine(strDir, WORDS_FILE)
        IO.File.WriteAllLines(strPath, {"ひとつ", "人,猫,,,動物", ",場所,駅", "a,b,c,d,e,f,g"})
        Assert.Equal(0, LoadWordsFile(strPath))
        ' The one-field line is skipped, empty fields are passed over so later values shift left,
        ' and on the seven-field line the sixth slot keeps the rest, "f,g".
        Assert.Equal({"人|猫|動物|||", "場所|駅||||", "a|b|c|d|e|f,g"}, WordRows(cWords))
    End Sub

    <Fact>
    Public Sub MissingWordsFileGivesMinusOne()
        Assert.Equal(-1, LoadWordsFile(IO.Path.Combine(strDir, "none.slr")))
    End Sub

    <Fact>
    Public Sub TemplatesFileKeepsEveryTemplateAndSkipsEmptyLines()
        Dim strPath As String = IO.Path.Combine(strDir, TEMPLATE_FILE)
        cTemplates.AddTemplate("%人%が来た")
        cTemplates.AddTemplate("二行目")
        Assert.Equal(0, SaveTemplatesFile(strPath))
        ' The appended text adds a third template with empty lines around it, and the count of 3
        ' shows that no empty line was read.
        IO.File.AppendAllText(strPath, Environment.NewLine & "三行目" & Environment.NewLine)

        cTemplates = New clsTemplateManagement
        Assert.Equal(0, LoadTemplatesFile(strPath))
        Dim str As String = ""
        Assert.Equal(3, cTemplates.Count())
        ' GetTemplate counts from 1: index 1 gives the first template and index 3 the appended
        ' one.
        cTemplates.GetTemplate(1, str)
        Assert.Equal("%人%が来た", str)
        cTemplates.GetTemplate(3, str)
        Assert.Equal("三行目", str)
    End Sub

End Class
