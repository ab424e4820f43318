''' <summary>
''' Plain field holder with no validation; fields start at zero or Nothing.
''' </summary>
Public NotInheritable Class SignalParameters

    Public Title As String
    Public Scale As Short
    Public Offset As Short
    Public Gain As Short

    Public StartIndex As Integer
    Public EndIndex As Integer
    Public SampleCount As Integer
    Public Width As Integer
    Public Height As Integer
    Public LeftMargin As Integer
    Public RightMargin As Integer
    Public TopMargin As Integer
    Public BottomMargin As Integer
    Public MinValue As Integer
    Public MaxValue As Integer
    Public StepSize As Integer
    Public Threshold As Integer
    Public Interval As Integer
    Public Delay As Integer
    Public Timeout As Integer
    Public Retries As Integer
    Public Channel As Integer

End Class
