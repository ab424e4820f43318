''' <summary>
''' Holds a code, label, visibility flag, category and hint as public fields, all set once by the
''' constructor.
''' </summary>
Public NotInheritable Class MenuItemInfo

    Public Code As String
    Public Label As String
    Public IsVisible As Boolean
    Public Category As String
    Public Hint As String

    Public Sub New(ByVal itemCode As String, ByVal itemLabel As String, ByVal visible As Boolean, ByVal itemCategory As String, ByVal itemHint As String)
        Code = itemCode
        Label = itemLabel
        IsVisible = visible
        Category = itemCategory
        Hint = itemHint
    End Sub

End Class
