''' <summary>
''' Plain field holder with no validation; fields start at zero or Nothing.
''' </summary>
Public NotInheritable Class SignalParameters

    ''' <summary>
    ''' StartTime is the single store behind RecordDate, DateTimeText and timeStamp, so assigning it
    ''' changes all three at once.
    ''' </summary>
    Public StartTime As String
    Public Scale As Short
    Public Offset As Short
    ''' <summary>
    ''' HeartRate is a Short, so it holds at most 32767, and it is read back as HR_E with the same
    ''' Short type.
    ''' </summary>
    Public HeartRate As Short

    Public RRInterval As Integer
    Public EndIndex As Integer
    Public SampleCount As Integer
    Public Width As Integer
    Public Height As Integer
    Public LeftMargin As Integer
    Public RightMargin As Integer
    Public TopMargin As Integer
    Public BottomMargin As Integer
    ''' <summary>
    ''' QT and QTc are read back unchanged as QTi and QT_QTc.
    ''' </summary>
    Public QT As Integer
    Public QTc As Integer
    Public StepSize As Integer
    Public Threshold As Integer
    Public Interval As Integer
    Public Delay As Integer
    Public Timeout As Integer
    ''' <summary>
    ''' Frequency is read-only, so a sample rate can only be set here.
    ''' </summary>
    Public SampleRate As Integer
    ''' <summary>
    ''' Channel and Resolution share this one field, so writing either one overwrites the other.
    ''' </summary>
    Public Channel As Integer

    ' Values the screens show that no parser fills.
    Public HighPass As Integer
    Public HighPassMax As Integer
    Public LowPass As Integer
    Public Notch As Integer
    ''' <summary>
    ''' NotchText starts as an empty string rather than Nothing, unlike StartTime.
    ''' </summary>
    Public NotchText As String = String.Empty
    Public QTd As Integer
    Public HR_D As Integer
    Public RR_D As Integer
    Public RR_E As Integer

    ' The screens read the parsers' fields under these names.
    Public ReadOnly Property Frequency As Integer
        Get
            Return SampleRate
        End Get
    End Property
    Public Property Resolution As Integer
        Get
            Return Channel
        End Get
        Set(ByVal v As Integer)
            Channel = v
        End Set
    End Property
    Public ReadOnly Property RecordDate As String
        Get
            Return StartTime
        End Get
    End Property
    Public ReadOnly Property DateTimeText As String
        Get
            Return StartTime
        End Get
    End Property
    Public ReadOnly Property timeStamp As String
        Get
            Return StartTime
        End Get
    End Property
    Public ReadOnly Property RR As Integer
        Get
            Return RRInterval
        End Get
    End Property
    Public ReadOnly Property QTi As Integer
        Get
            Return QT
        End Get
    End Property
    Public ReadOnly Property QT_QTc As Integer
        Get
            Return QTc
        End Get
    End Property
    ''' <summary>
    ''' HR_E is a Short, unlike the Integer HR_D beside it.
    ''' </summary>
    Public ReadOnly Property HR_E As Short
        Get
            Return HeartRate
        End Get
    End Property

End Class
