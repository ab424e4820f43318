''' <summary>
''' One channel of a loaded file: its samples as space-separated text, its lead label and the
''' sample count. EcgXmlImporter sets the same three under its own names.
''' </summary>
Public NotInheritable Class ChannelEntry

    Public Value As String
    Public Label As String
    Public Number As Integer

    Public Property sh_ChPara As String
        Get
            Return Value
        End Get
        Set(ByVal v As String)
            Value = v
        End Set
    End Property
    Public Property sh_ID As String
        Get
            Return Label
        End Get
        Set(ByVal v As String)
            Label = v
        End Set
    End Property
    Public Property sh_SamplesCount As Integer
        Get
            Return Number
        End Get
        Set(ByVal v As Integer)
            Number = v
        End Set
    End Property

End Class
