''' <summary>
''' Holds up to TEMPLATE_MAX distinct, non-empty template strings in slots 1 to iCount. Slot 0
''' is never used, so every public index is 1-based.
''' </summary>
Public Class clsTemplateManagement

    '=====================================================================================================
    ' constants
    '=====================================================================================================
    Private Const TEMPLATE_REDIM As Integer = 100
    ''' <summary>
    ''' This is the most entries AddTemplate will store. Once iCount reaches it, further adds
    ''' return -1.
    ''' </summary>
    Private Const TEMPLATE_MAX As Integer = 1000

    '=====================================================================================================
    ' member variables
    '=====================================================================================================
    Dim Templates() As String
    Dim iCount As Integer

    '=====================================================================================================
    ' constructor
    '=====================================================================================================
    Sub New()
        ' This sets upper bound 100, i.e. 101 slots. Growth is decided by the upper bound, not
        ' by the slot count.
        ReDim Templates(TEMPLATE_REDIM)
        iCount = 0
    End Sub

    '=====================================================================================================
    ' Count : getter for iCount
    '=====================================================================================================
    Public Function Count() As Integer
        Count = iCount
    End Function

    '=====================================================================================================
    ' Init : clear templates
    '=====================================================================================================
    Public Sub Init()
        ' Only the count is reset. Old strings stay in the array but cannot be reached,
        ' because every read is bounded by iCount.
        iCount = 0
    End Sub

    '=====================================================================================================
    ' AddTemplate : add template into templates list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   str : template
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   0 : success
    '   <0 : error
    '=====================================================================================================
    Public Function AddTemplate(ByVal str As String) As Integer
        Dim func As Integer

        ' Empty input and a full list both leave -1. Null input throws on str.Length, which
        ' the handler turns into -1.
        func = -1

        On Error GoTo Err_AddTemplate

        If str.Length <= 0 Then
            GoTo Exit_AddTemplate
        End If

        Dim index As Integer

        index = SearchTemplate(str)

        ' A duplicate is not stored again. The caller gets its existing 1-based position, a
        ' positive value, not 0.
        If index > 0 Then
            func = index
            GoTo Exit_AddTemplate
        End If

        If iCount < TEMPLATE_MAX Then
            ' This grows only when the upper bound cannot hold iCount + 1. Example: upper
            ' bound 100 with iCount 100 becomes 101 + 100 = 201.
            If (Templates.Length - 1) <= iCount Then
                Dim newSize As Integer
                newSize = Templates.GetLength(0) + TEMPLATE_REDIM
                ' This clamps the last step so the upper bound never passes TEMPLATE_MAX. The
                ' iCount check above keeps index 1000 the highest one written.
                If newSize >= TEMPLATE_MAX Then
                    newSize = TEMPLATE_MAX
                End If
                ReDim Preserve Templates(newSize)
            End If
            ' The count is raised before storing, so the first template lands in slot 1.
            iCount = iCount + 1
            Templates(iCount) = str
            func = 0
        End If

Exit_AddTemplate:
        On Error GoTo 0
        Return func

Err_AddTemplate:
        func = -1
        GoTo Exit_AddTemplate

    End Function

    '=====================================================================================================
    ' SearchTemplate : search template in templates list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   str : template
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   (>0) : insert index of template
    '   0 : error
    '=====================================================================================================
    Private Function SearchTemplate(ByVal str As String) As Integer
        Dim i As Integer
        Dim func As Integer

        func = 0

        ' This is an exact, ordinal-by-default match over the live slots only. It returns 0
        ' when nothing is found, since no live slot is 0.
        For i = 1 To iCount
            If Templates(i) = str Then
                func = i
                Exit For
            End If
        Next i

        Return func
    End Function

    '=====================================================================================================
    ' GetTemplate : get template in templates list
    '-----------------------------------------------------------------------------------------------------
    ' param
    '   index : index to get
    '   str : template in templates list
    '-----------------------------------------------------------------------------------------------------
    ' ret
    '   0 : success
    '   <0 : error
    '=====================================================================================================
    Public Function GetTemplate(ByVal index As Integer, ByRef str As String) As Integer
        Dim func As Integer
        func = -1
        ' Zero or negative indexes, or an empty list, return -1 and leave str unchanged.
        If index > 0 And iCount > 0 Then
            If index > iCount Then
                Dim newIndex As Integer
                ' An index past the end wraps, offset by one. Example: with 5 templates, index
                ' 7 gives 7 Mod 5 + 1 = 3, and index 6 gives 2.
                newIndex = (index Mod iCount) + 1
                str = Templates(newIndex)
                func = 0
            Else
                str = Templates(index)
                func = 0
            End If
        End If

        Return func
    End Function

End Class
