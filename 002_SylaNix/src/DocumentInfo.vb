''' <summary>
''' One loaded ECG. ReportParser, EcgXmlImporter and the screens each name its members their own
''' way; every other name below is the same member under a caller's name.
''' </summary>
Public NotInheritable Class DocumentInfo

    Public Channels As New List(Of ChannelEntry)
    Public ExtraChannels As New List(Of ChannelEntry)
    Public Leads As New List(Of LeadData)
    Public Parameters As New SignalParameters
    Public ChannelSamples()() As Short
    Public ExtraSamples()() As Short
    Public ChannelLabels() As String
    Public patientName As String
    Public patientBirth As String
    Public patientSex As String
    Public FirstDetail As String
    Public SecondDetail As String
    Public PatientId As String = String.Empty
    Public PatientWeight As Integer
    Public PatientHeight As Integer
    Public ecgFileName As String = String.Empty

    Public Sub New()
        ' Twelve leads: the parsers fill rows they find here, and the plotter reads row 0 even
        ' when nothing is loaded.
        ReDim ChannelSamples(11)
        ReDim ExtraSamples(11)
        ReDim ChannelLabels(11)
    End Sub

    Public ReadOnly Property Signals As Short()()
        Get
            Return ChannelSamples
        End Get
    End Property
    Public ReadOnly Property Data As Short()()
        Get
            Return ChannelSamples
        End Get
    End Property
    Public ReadOnly Property wichtigeCh As Short()()
        Get
            Return ChannelSamples
        End Get
    End Property
    Public ReadOnly Property wichtigeSh As Short()()
        Get
            Return ExtraSamples
        End Get
    End Property
    Public ReadOnly Property LeadNames As String()
        Get
            Return ChannelLabels
        End Get
    End Property
    Public Property strWichtigeCh As String()
        Get
            Return ChannelLabels
        End Get
        Set(ByVal v As String())
            ChannelLabels = v
        End Set
    End Property
    Public Property wichtig_ch As List(Of ChannelEntry)
        Get
            Return Channels
        End Get
        Set(ByVal v As List(Of ChannelEntry))
            Channels = v
        End Set
    End Property
    Public Property wichtig_sh As List(Of ChannelEntry)
        Get
            Return ExtraChannels
        End Get
        Set(ByVal v As List(Of ChannelEntry))
            ExtraChannels = v
        End Set
    End Property
    Public ReadOnly Property ex_codes As List(Of LeadData)
        Get
            Return Leads
        End Get
    End Property
    Public ReadOnly Property Annotations As List(Of LeadData)
        Get
            Return Leads
        End Get
    End Property
    Public Property Info As SignalParameters
        Get
            Return Parameters
        End Get
        Set(ByVal v As SignalParameters)
            Parameters = v
        End Set
    End Property
    Public ReadOnly Property Header As SignalParameters
        Get
            Return Parameters
        End Get
    End Property
    ' ReportParser joins the two name parts as EcgXmlImporter does for patientName.
    Public Property Name As String
        Get
            Return patientName
        End Get
        Set(ByVal v As String)
            patientName = v
        End Set
    End Property
    Public ReadOnly Property ecgName As String
        Get
            Return patientName
        End Get
    End Property
    Public ReadOnly Property Sex As String
        Get
            Return patientSex
        End Get
    End Property
    Public ReadOnly Property ID As String
        Get
            Return PatientId
        End Get
    End Property

    ''' <summary>
    ''' Whole years from the birth date to the record date, both read as yyyyMMdd; 0 when either is
    ''' missing.
    ''' </summary>
    Public ReadOnly Property Age As Integer
        Get
            Dim birth, recorded As Date
            If Parameters Is Nothing OrElse Not Date.TryParseExact(Left(patientBirth, 8), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, birth) _
                OrElse Not Date.TryParseExact(Left(Parameters.StartTime, 8), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, recorded) Then Return 0
            Age = recorded.Year - birth.Year
            If recorded.AddYears(-Age) < birth Then Age -= 1
        End Get
    End Property

    ''' <summary>
    ''' The report's base name, laid out as PrintCurrentReport names its PDF and as the outbox list
    ''' reads it back: name, file name and the start time with '^' for ':'.
    ''' </summary>
    Public Function GenerateFileName() As String
        Dim stamp As String = Parameters.timeStamp
        If stamp IsNot Nothing AndAlso stamp.Length >= 12 Then
            stamp = stamp.Substring(0, 4) & StringLookup.LookupString(-1790722624) & stamp.Substring(4, 2) & StringLookup.LookupString(-1790722624) & _
                    stamp.Substring(6, 2) & StringLookup.LookupString(-1790737674) & stamp.Substring(8, 2) & StringLookup.LookupString(-1790736967) & stamp.Substring(10, 2)
        End If
        Return Trim(ecgName) & StringLookup.LookupString(-1790715078) & Trim(ecgFileName) & StringLookup.LookupString(-1790715078) & Trim(stamp).Replace(":"c, "^"c)
    End Function

    Public Function getPdfFileName() As String
        Return GenerateFileName() & StringLookup.LookupString(-1790728175)
    End Function

End Class
