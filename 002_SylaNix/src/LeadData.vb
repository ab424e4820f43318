''' <summary>
''' One annotation of a loaded file: its number, its text and a comment. EcgXmlImporter and the
''' screens use their own names for the same fields.
''' </summary>
Public NotInheritable Class LeadData

    Public Index As Short
    Public Values As String
    Public Comment As String

    Public Property AmpCode As Short
        Get
            Return Index
        End Get
        Set(ByVal v As Short)
            Index = v
        End Set
    End Property
    Public Property ppText As String
        Get
            Return Values
        End Get
        Set(ByVal v As String)
            Values = v
        End Set
    End Property
    ' FrmMain shows the annotation text under this name.
    Public ReadOnly Property Ident As String
        Get
            Return Values
        End Get
    End Property
    Public Property ppDim As String
        Get
            Return Comment
        End Get
        Set(ByVal v As String)
            Comment = v
        End Set
    End Property

End Class
