''' <summary>
''' One saved report in the outbox, waiting to be e-mailed. FileName is the report in the outbox
''' folder, ecgFileName the ECG file it was made from.
''' </summary>
Public NotInheritable Class PendingJob

    Public Ecg As DocumentInfo
    Public FileName As String
    Public emailTo As String
    Public sender As String
    Public RecordId As Double
    Public AlternateId As Double
    Public Value As Double
    Public ecgFileName As String
    Public Note As String

    Public Sub New(ByVal document As DocumentInfo, ByVal reportFile As String, ByVal mailTo As String, ByVal mailText As String, ByVal key As String, ByVal dataFile As String, ByVal report As String)
        Ecg = document
        FileName = reportFile
        emailTo = mailTo
        sender = mailText
        RecordId = CDbl(key)
        ecgFileName = dataFile
        Note = report
    End Sub

    Public ReadOnly Property ecgDataFile As DocumentInfo
        Get
            Return Ecg
        End Get
    End Property
    Public ReadOnly Property reportText As String
        Get
            Return Note
        End Get
    End Property
    Public ReadOnly Property ecgFile As String
        Get
            Return FileName
        End Get
    End Property
    ' The central-service record the job was made for.
    Public ReadOnly Property creator As Double
        Get
            Return RecordId
        End Get
    End Property

End Class
