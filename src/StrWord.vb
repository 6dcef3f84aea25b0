''' <summary>
''' One entry of the word list in clsWordManagement: the category, the word and its four
''' sub-categories. A structure, so that copying the list copies the entries.
''' </summary>
Public Structure StrWord
    Public Category As String
    Public Word As String
    Public SubCategory1 As String
    Public SubCategory2 As String
    Public SubCategory3 As String
    Public SubCategory4 As String
End Structure
