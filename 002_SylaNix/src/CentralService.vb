''' <summary>
''' The central service's tables (centres, patient export list, sent outbox records) over OleDb,
''' in UserDatabase's manner: each call opens the connection, runs one command and closes it.
''' Table names come from the callers; values go in as parameters.
''' </summary>
Public Class CentralService
    Implements IDisposable

    Private ReadOnly _db As OleDb.OleDbConnection

    ''' <summary>The OleDb connection string the callers build (AppGlobals._connectionString).</summary>
    Public Sub New(ByVal connectionString As String)
        _db = New OleDb.OleDbConnection(connectionString)
    End Sub

    Private Function Command(ByVal sql As String, ByVal values() As Object) As OleDb.OleDbCommand
        Dim cmd As New OleDb.OleDbCommand(sql, _db)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        Return cmd
    End Function

    ' The database error box UserDatabase shows.
    Private Shared Sub ShowError(ByVal ex As OleDb.OleDbException)
        MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
    End Sub

    Private Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Try
            _db.Open()
            Return Command(sql, values).ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            ShowError(ex)
            Return 0
        Finally
            _db.Close()
        End Try
    End Function

    Private Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim rows As New DataTable
        Try
            Call New OleDb.OleDbDataAdapter(Command(sql, values)).Fill(rows)
        Catch ex As OleDb.OleDbException
            ShowError(ex)
        End Try
        Return rows
    End Function

    ''' <summary>The key's row of the service's table as text (0: its id, 1: the site name); Nothing when there is none.</summary>
    Public Shared Function LookupCenter(ByVal serviceName As String, ByVal key As String) As String()
        Using service As New CentralService(AppGlobals._connectionString)
            Dim rows As DataTable = service.Query("SELECT * FROM [" & serviceName & "] WHERE [Key] = ?", key)
            If rows.Rows.Count = 0 Then Return Nothing
            Return rows.Rows(0).ItemArray.Select(Function(v) Convert.ToString(v)).ToArray()
        End Using
    End Function

    Public Sub insertIntoPatientExportTable(ByVal table As String, ByVal key As String, ByVal userName As String, Optional ByVal pending As Boolean = False)
        Execute("INSERT INTO [" & table & "] ([Key], [UserName], [ExportDate], [Pending]) VALUES (?, ?, ?, ?)", key, userName, Now, pending)
    End Sub

    ''' <summary>Reads the key's export list back: False when it holds no row for the key.</summary>
    Public Function regeneratePatientExportList(ByVal table As String, ByVal key As String) As Boolean
        Return Query("SELECT * FROM [" & table & "] WHERE [Key] = ?", key).Rows.Count > 0
    End Function

    Public Sub MarkSent(ByVal table As String, ByVal creator As String, ByVal fileName As String)
        Execute("UPDATE [" & table & "] SET [Sent] = ? WHERE [Creator] = ? AND [FileName] = ?", True, creator, fileName)
    End Sub

    Public Sub RemoveRecord(ByVal table As String, ByVal creator As String)
        Execute("DELETE FROM [" & table & "] WHERE [Creator] = ?", creator)
    End Sub

    Public Sub Close()
        _db.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _db.Dispose()
    End Sub

End Class
