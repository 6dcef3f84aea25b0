''' <summary>
''' Stores up to WORD_MAX word records in slots 1 to iCount of Words, each with a category, a word
''' and four sub-category names, plus a list of distinct categories in strCategorys. AddWord appends
''' category/word pairs that are not already stored. UpdateCategoryList must then run to rebuild the
''' category list and regroup Words so each category's entries sit together, in the order the
''' categories were first seen. GetWord depends on that grouping. GetWordPro scans every record and
''' also matches sub-categories, so it works without the grouping. Init resets only the counters.
''' </summary>
Public Class clsWordManagement

    '=====================================================================================================
    ' constants
    '=====================================================================================================
    Private Const WORD_REDIM As Integer = 100
    Private Const WORD_MAX As Integer = 50000

    '=====================================================================================================
    ' member variables
    '=====================================================================================================
    Dim Words() As StrWord
    ''' <summary>
    ''' Number of used slots in Words; slot 0 is never filled, so valid indexes run from 1 to
    ''' iCount.
    ''' </summary>
    Dim iCount As Integer

    Dim strCategorys() As String
    ''' <summary>
    ''' Count of entries in strCategorys; only UpdateCategoryList rebuilds that list, so after later
    ''' AddWord calls it can lag behind Words.
    ''' </summary>
    Dim iCategorys As Integer

    Dim strOrderWords(,) As String

    '=====================================================================================================
    ' constructor
    '=====================================================================================================
    Sub New()
        ' An upper bound of WORD_REDIM gives 101 elements, with slot 0 left unused.
        ReDim Words(WORD_REDIM)
        iCount = 0

        ReDim strCategorys(WORD_REDIM)
        iCategorys = 0

        ReDim strOrderWords(1, 1)
    End Sub

    '=====================================================================================================
    ' Count : getter for iCount
    '=====================================================================================================
    Public Function Count() As Integer
        Count = iCount
    End Function

    '=====================================================================================================
    ' Categorys : getter for iCategorys
    '=====================================================================================================
    Public Function Categorys() As Integer
        Categorys = iCategorys
    End Function

    '=====================================================================================================
    ' Init : clear words and categories
    '=====================================================================================================
    Public Sub Init()
        ' The arrays keep their size and old contents, and later adds overwrite them slot by slot.
        iCount = 0
        iCategorys = 0
    End Sub

    '=====================================================================================================
    ' AddWord : add word into words list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   category   : category name
    '   word       : word
    '   subCate1-4 : sub-category name 1-4
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   0 : success
    '   <0 : error
    '=====================================================================================================
    Public Function AddWord(ByVal category As String, ByVal word As String, _
                            ByVal subCate1 As String, ByVal subCate2 As String, _
                            ByVal subCate3 As String, ByVal subCate4 As String) As Integer
        ' An empty category or word returns -1. An existing category/word pair returns its
        ' positive index instead of being added again, so 0 means a new entry and a value above 0
        ' means a duplicate.
        AddWord = -1

        On Error GoTo Err_AddWord

        ' A Nothing category or word raises an error here, which the handler turns into -1.
        If category.Length <= 0 Then
            GoTo Exit_AddWord
        End If

        If word.Length <= 0 Then
            GoTo Exit_AddWord
        End If

        Dim index As Integer

        index = SearchWord(category, word)

        If index > 0 Then
            AddWord = index
            GoTo Exit_AddWord
        End If

        ' Once iCount reaches WORD_MAX nothing is added and -1 is returned.
        If iCount < WORD_MAX Then
            ' The array grows when its last slot is in use. With upper bound 100 (101 elements)
            ' and iCount 100, the new bound is 101 + 100 = 201, so each step adds 101 slots. The
            ' final step is clamped to WORD_MAX, which still leaves room for index 50000.
            If (Words.GetLength(0) - 1) <= iCount Then
                Dim newSize As Integer
                newSize = Words.GetLength(0) + WORD_REDIM
                If newSize >= WORD_MAX Then
                    newSize = WORD_MAX
                End If
                ReDim Preserve Words(newSize)
            End If
            iCount = iCount + 1
            Words(iCount).Category = category
            Words(iCount).Word = word
            Words(iCount).SubCategory1 = subCate1
            Words(iCount).SubCategory2 = subCate2
            Words(iCount).SubCategory3 = subCate3
            Words(iCount).SubCategory4 = subCate4
            AddWord = 0
        End If

Exit_AddWord:
        On Error GoTo 0
        Exit Function

Err_AddWord:
        AddWord = -1
        GoTo Exit_AddWord

    End Function

    '=====================================================================================================
    ' SearchWord : search word in words list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   category : category name
    '   word     : word
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   (>0) : insert index of word
    '   0   : error
    '=====================================================================================================
    Private Function SearchWord(ByVal category As String, ByVal word As String) As Integer
        Dim i As Integer
        SearchWord = 0

        ' Linear scan where the first match wins; both fields must compare equal with =, so the
        ' same word under two categories is stored as two entries.
        For i = 1 To iCount
            If (Words(i).Category = category) AndAlso (Words(i).Word = word) Then
                SearchWord = i
                Exit For
            End If
        Next i
    End Function

    '=====================================================================================================
    ' SearchCategory : search category in category list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   str : category name
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   (>0) : insert index of category
    '   0   : error
    '=====================================================================================================
    Private Function SearchCategory(ByVal str As String) As Integer
        Dim i As Integer
        SearchCategory = 0

        For i = 1 To iCategorys
            If strCategorys(i) = str Then
                SearchCategory = i
                Exit For
            End If
        Next i
    End Function

    '=====================================================================================================
    ' UpdateCategoryList() : update category list
    '=====================================================================================================
    Public Sub UpdateCategoryList()
        Dim i, j As Integer

        ' The list is reset first, so with no words it stays empty.
        iCategorys = 0

        If iCount <= 0 Then
            Exit Sub
        End If

        '--- add category list
        '-----------------------------
        AddCategory(Words(1).Category)
        ' Categories are collected in order of first appearance: words with categories B, A, B
        ' give the list B, A.
        For i = 2 To iCount
            Dim loop_flag As Boolean

            loop_flag = True

            ' Each word is checked against the categories already listed, so the cost grows with
            ' words times categories.
            For j = 1 To iCategorys
                If Words(i).Category = strCategorys(j) Then
                    loop_flag = False
                    Exit For
                End If
            Next

            If loop_flag Then
                AddCategory(Words(i).Category)
            End If
        Next


        '--- sort word list
        '-----------------------------
        Dim tmpWords() As StrWord
        ' The copy keeps the records as they were before Words is overwritten in place below; its
        ' upper bound equals Words' length, one slot larger than Words, which CopyTo accepts.
        ReDim tmpWords(Words.GetLength(0))
        Words.CopyTo(tmpWords, 0)

        Dim tmpCnt As Integer
        tmpCnt = 0

        ' Writing back one category at a time groups the entries and keeps their relative order
        ' within each category: B1, A1, B2 becomes B1, B2, A1. Each word's category is in the list
        ' exactly once, so tmpCnt ends equal to iCount and no slot in range is left stale.
        For i = 1 To iCategorys

            For j = 1 To iCount
                If tmpWords(j).Category = strCategorys(i) Then
                    tmpCnt = tmpCnt + 1
                    Words(tmpCnt).Category = tmpWords(j).Category
                    Words(tmpCnt).Word = tmpWords(j).Word
                    Words(tmpCnt).SubCategory1 = tmpWords(j).SubCategory1
                    Words(tmpCnt).SubCategory2 = tmpWords(j).SubCategory2
                    Words(tmpCnt).SubCategory3 = tmpWords(j).SubCategory3
                    Words(tmpCnt).SubCategory4 = tmpWords(j).SubCategory4
                End If
            Next j

        Next i
    End Sub

    '=====================================================================================================
    ' AddCategory : add category into category list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   str : category name
    '=====================================================================================================
    Private Sub AddCategory(ByVal str As String)
        ' Grows by the same rule as Words, clamped at WORD_MAX; there are never more categories
        ' than words, so that cap is never exceeded.
        If (strCategorys.GetLength(0) - 1) <= iCategorys Then
            Dim newSize As Integer
            newSize = strCategorys.GetLength(0) + WORD_REDIM
            If newSize >= WORD_MAX Then
                newSize = WORD_MAX
            End If
            ReDim Preserve strCategorys(newSize)
        End If
        iCategorys = iCategorys + 1
        strCategorys(iCategorys) = str
    End Sub

    '=====================================================================================================
    ' GetCategory : get category in category list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   index  : index to get
    '   str    : category
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   0   : success
    '   <0  : error
    '=====================================================================================================
    Public Function GetCategory(ByVal index As Integer, ByRef str As String) As Integer
        GetCategory = -1
        ' An index outside 1 to iCategorys returns -1 and leaves str unchanged; there is no
        ' wrap-around here.
        If (index > 0) AndAlso (index <= iCategorys) Then
            str = strCategorys(index)
            GetCategory = 0
        End If
    End Function

    '=====================================================================================================
    ' GetWordAndCategory : get word and categories in words list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   index    : index to get
    '   ref's    : see the below
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   0   : success
    '   <0   : error
    '=====================================================================================================
    Public Function GetWordAndCategory(ByVal index As Integer, _
                                       ByRef cate As String, ByRef word As String, _
                                       ByRef subCate1 As String, ByRef subCate2 As String, _
                                       ByRef subCate3 As String, ByRef subCate4 As String) As Integer

        GetWordAndCategory = -1

        ' An index outside 1 to iCount returns -1 and leaves all ByRef arguments unchanged.
        If (index > 0) AndAlso (index <= iCount) Then
            cate = Words(index).Category
            word = Words(index).Word
            subCate1 = Words(index).SubCategory1
            subCate2 = Words(index).SubCategory2
            subCate3 = Words(index).SubCategory3
            subCate4 = Words(index).SubCategory4
            GetWordAndCategory = 0
        End If
    End Function

    '=====================================================================================================
    ' GetWord : get word in words list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   category : category
    '   pos      : target position
    '   word     : get word
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   0   : success
    '   <0   : error
    '=====================================================================================================
    Public Function GetWord(ByVal category As String, ByVal pos As Integer, _
                            ByRef word As String) As Integer
        Dim i, index, Item_Id, Item_Count As Integer

        GetWord = -1
        Item_Id = 0
        Item_Count = 0

        ' A negative pos is rejected, because Mod would give a negative offset and step before the
        ' category's first entry.
        If pos < 0 Then
            GoTo Exit_GetWord
        End If

        ' Finds the first entry with the category and counts the run that follows, stopping at the
        ' first different category. After UpdateCategoryList that run holds every entry of the
        ' category; without the regrouping, entries after a gap are not counted. An unknown
        ' category leaves Item_Id at 0 and returns -1.
        For i = 1 To iCount
            If Item_Id = 0 Then
                If Words(i).Category = category Then
                    Item_Id = i
                    Item_Count = Item_Count + 1
                End If
            Else
                If Words(i).Category = category Then
                    Item_Count = Item_Count + 1
                Else
                    Exit For
                End If
            End If
        Next i

        If (Item_Id <= 0) Or (Item_Count <= 0) Then
            GoTo Exit_GetWord
        End If

        ' pos wraps within the run. For a run starting at slot 7 with 3 entries, pos 4 gives 4 Mod
        ' 3 + 7 = 8, the run's second entry, and pos 3 gives 7 again.
        index = (pos Mod Item_Count) + Item_Id

        If index <= iCount Then
            word = Words(index).Word
            GetWord = 0
        End If

Exit_GetWord:
        Exit Function

    End Function

    '=====================================================================================================
    ' GetWordPro : get word in words list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   category : category
    '   pos      : target word position
    '   word     : get word
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   0   : success
    '   <0  : error
    '=====================================================================================================
    Public Function GetWordPro(ByVal category As String, ByVal pos As Integer, _
                            ByRef word As String) As Integer
        Dim i, index, item_count As Integer
        Dim array_index() As Integer

        GetWordPro = -1
        ' Upper bound iCount leaves room even if every word matches, with matches stored at
        ' positions 1 to item_count.
        ReDim array_index(iCount)
        item_count = 0

        If pos < 0 Then
            GoTo Exit_GetWordPro
        End If

        ' A word matches when the argument equals its Category or any of its four sub-categories.
        ' The ElseIf chain stops at the first equal field, so a word that holds the name in
        ' several fields is counted once. Matches need not sit next to each other, so this works
        ' before UpdateCategoryList as well.
        For i = 1 To iCount
            If Words(i).Category = category Then
                item_count = item_count + 1
                array_index(item_count) = i
            ElseIf Words(i).SubCategory1 = category Then
                item_count = item_count + 1
                array_index(item_count) = i
            ElseIf Words(i).SubCategory2 = category Then
                item_count = item_count + 1
                array_index(item_count) = i
            ElseIf Words(i).SubCategory3 = category Then
                item_count = item_count + 1
                array_index(item_count) = i
            ElseIf Words(i).SubCategory4 = category Then
                item_count = item_count + 1
                array_index(item_count) = i
            End If
        Next i

        ' A name found in no field returns -1 and leaves word unchanged.
        If item_count <= 0 Then
            GoTo Exit_GetWordPro
        End If

        ' pos maps into the match list from 1: with 4 matches, pos 5 gives 5 Mod 4 + 1 = 2, the
        ' second match, and pos 0 gives the first.
        index = (pos Mod item_count) + 1

        If array_index(index) <= iCount Then
            word = Words(array_index(index)).Word
            GetWordPro = 0
        End If

Exit_GetWordPro:
        Exit Function

    End Function

End Class
