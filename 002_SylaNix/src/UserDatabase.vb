Imports System.Collections.Generic
Imports System.Data
Imports System.Data.OleDb
Imports LumiSoft.Net.Mime
Imports System.IO

''' <summary>
''' Keeps user accounts and per-user settings in a local OLE DB database, and mirrors user records
''' as messages in mail folders reached through ImapHelper. Each database method takes a fresh
''' connection from GetConnection, runs its command and closes the connection; an OleDbException is
''' shown in a message box and becomes a False or Nothing result. Login checks a default user first,
''' then the local table, and falls back to the serialized record stored in the mail folder, which
''' is then written back locally through InsertUser or UpdateUser. Settings live in AppGlobals
''' fields and are copied to or from a settings table keyed by user ID, while SyncUserRecords pulls
''' every mailbox record into the local table.
''' </summary>
Module UserDatabase

    ''' <summary>
    ''' Shared table that BindListBox refills with Clear then Load on every call; GetCachedTable
    ''' hands out this same instance, so a holder sees every later reload.
    ''' </summary>
    Dim _xUsers As New DataTable
    Public Function GetCachedTable() As DataTable
        Return _xUsers
    End Function

    Friend Function GetConnection() As OleDbConnection
        ' The connection string is two looked-up fragments around the application's startup
        ' folder, followed by the product name; each call returns a new, unopened connection that
        ' the caller opens and closes.
        Return New OleDbConnection(StringLookup.LookupString(-1790732834) & Application.StartupPath & StringLookup.LookupString(-1790730604) & AppGlobals._productName)
    End Function

    ''' <summary>
    ''' ReferencePicture is passed ByRef but is only handed to the UserRecord constructor; the
    ''' result is whatever InsertUser returns.
    ''' </summary>
    Public Function RegisterUser(ByVal Username As String, ByVal Passwd As String, ByRef ReferencePicture As PictureBox, ByVal SignName As String, ByVal Administrator As Boolean, ByVal Administrative As Boolean) As Boolean
        Dim lRecord As UserRecord = New UserRecord(Username, Passwd, ReferencePicture, SignName, Administrator, Administrative)
        Return InsertUser(lRecord)
    End Function

    ''' <summary>
    ''' OLE DB parameters bind by position, not by name, so the order of the Add calls below must
    ''' match the order of the placeholders in the looked-up SQL.
    ''' </summary>
    Public Function InsertUser(ByVal xui As UserRecord) As Boolean
        Dim lDB As OleDbConnection
        Dim lComm As OleDbCommand
        Dim lSQL As String
        Try
            lDB = GetConnection()
            lSQL = StringLookup.LookupString(-1790763742)
            ' With no image, two fragments are cut from the SQL text so that the image column and
            ' its placeholder drop out; the image parameter is skipped below under the same
            ' condition, keeping the placeholder and parameter counts equal.
            If xui.ImageData Is Nothing Then lSQL = lSQL.Replace(StringLookup.LookupString(-1790763908), String.Empty).Replace(StringLookup.LookupString(-1790763934), String.Empty)
            lComm = New OleDbCommand(lSQL, lDB)
            With lComm
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790763949), OleDbType.VarChar, 100)).Value = xui.Username
                ' The password is stored encrypted through ConfigReader.Encrypt with an empty
                ' second argument; FindUser reverses it with Decrypt and the same empty argument.
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790763953), OleDbType.VarChar, 50)).Value = ConfigReader.Encrypt(xui.Passwd, String.Empty)
                ' The LongVarBinary size is set to the image's byte count, so the whole array is
                ' sent.
                If xui.ImageData IsNot Nothing Then .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790763975), OleDbType.LongVarBinary, xui.ImageData.Length)).Value = xui.ImageData
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790763986), OleDbType.VarChar, 100)).Value = xui.SignName
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790764002), OleDbType.Boolean)).Value = xui.Administrator
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790764029), OleDbType.Boolean)).Value = xui.Administrative
            End With
            ' The connection is opened only once the command and its parameters are fully built,
            ' which keeps it open for as short a time as possible.
            lDB.Open()
            lComm.ExecuteNonQuery()
            lDB.Close()
            Return True
        Catch ex As OleDbException
            ' The connection is closed before the message is shown, and False tells the caller
            ' that nothing was written.
            lDB.Close()
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The row to change is picked by username, which is written into the SQL text with single
    ''' quotes doubled, while every other value goes in as a parameter.
    ''' </summary>
    Public Function UpdateUser(ByVal xui As UserRecord, ByVal ShouldSavePhoto As Boolean) As Boolean
        Dim lDB As OleDbConnection
        Dim lComm As OleDbCommand
        Dim lSQL As String
        Try
            lDB = GetConnection()
            lSQL = StringLookup.LookupString(-1790770221)
            Dim iFlg As Integer
            ' iFlg is 1 only when the caller wants the photo saved and an image exists; for
            ' example, ShouldSavePhoto True with ImageData Nothing gives 0, and the stored photo
            ' is then left as it is.
            If Not ShouldSavePhoto OrElse xui.ImageData Is Nothing Then iFlg = 0 Else iFlg = 1
            ' Text is assembled as base, optional image fragment, remaining assignments, then the
            ' WHERE part with the escaped username; a name such as O'Neil is embedded as O''Neil.
            lSQL = lSQL + IIf(iFlg = 1, StringLookup.LookupString(-1790770260), String.Empty) + StringLookup.LookupString(-1790770295) + StringLookup.LookupString(-1790770383) + Replace(xui.Username, "'", "''") + StringLookup.LookupString(-1790770406)
            ' Same trimming as in InsertUser when there is no image, so that no image placeholder
            ' is left over.
            If xui.ImageData Is Nothing Then lSQL = lSQL.Replace(StringLookup.LookupString(-1790763908), String.Empty).Replace(StringLookup.LookupString(-1790763934), String.Empty)
            lComm = New OleDbCommand(lSQL, lDB)
            With lComm
                ' Parameter order is password, then the optional image, sign name and the two
                ' flags; it has to follow the placeholder order of the assembled text.
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790763953), OleDbType.VarChar, 50)).Value = ConfigReader.Encrypt(xui.Passwd, String.Empty)
                ' This is the same condition that sets iFlg to 1, so the image parameter exists
                ' exactly when the image fragment was appended.
                If ShouldSavePhoto AndAlso xui.ImageData IsNot Nothing Then _
                    .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790763975), OleDbType.LongVarBinary, xui.ImageData.Length)).Value = xui.ImageData
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790763986), OleDbType.VarChar, 100)).Value = xui.SignName
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790764002), OleDbType.Boolean)).Value = xui.Administrator
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790764029), OleDbType.Boolean)).Value = xui.Administrative
            End With
            lDB.Open()
            lComm.ExecuteNonQuery()
            lDB.Close()
            Return True
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return False
        End Try
    End Function

    Public Function HasUserRecord(ByVal xui As UserRecord) As Boolean
        ' Matches on the username column, the same looked-up column name that DeleteUser uses.
        Return RowExists(StringLookup.LookupString(-1790721043), xui.Username)
    End Function

    ''' <summary>
    ''' PropertyName goes into the query as a bare column name, and only PropertyValue has its
    ''' quotes doubled. The result is True when the query returns at least one row.
    ''' </summary>
    Public Function RowExists(ByVal PropertyName As String, ByVal PropertyValue As String) As Boolean
        Dim iDidExist As Boolean = False
        Try
            Dim iDatabase As OleDbConnection = GetConnection()
            Dim iCommand As OleDbCommand = New OleDbCommand(StringLookup.LookupString(-1790770416) & PropertyName & StringLookup.LookupString(-1790770439) & Replace(PropertyValue, "'", "''") & StringLookup.LookupString(-1790734021), iDatabase)
            iDatabase.Open()
            Dim RES As OleDbDataReader = iCommand.ExecuteReader
            ' HasRows tests for a match without reading any row.
            If RES.HasRows Then
                iDidExist = True
            End If
            iDatabase.Close()
            Return iDidExist
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return iDidExist
        End Try
    End Function

    Public Function DeleteUser(ByVal xui As UserRecord) As Boolean
        DeleteRows(StringLookup.LookupString(-1790721043), xui.Username)
        ' The result comes from querying again after the delete: True when no row with that
        ' username remains, which includes the case where there was none to begin with.
        Return Not RowExists(StringLookup.LookupString(-1790721043), xui.Username)
    End Function

    ''' <summary>
    ''' Builds its command with the same WHERE pattern as RowExists; DeleteUser confirms the outcome
    ''' through RowExists rather than relying on this function's return value.
    ''' </summary>
    Public Function DeleteRows(ByVal PropertyName As String, ByVal PropertyValue As String) As Boolean
        Dim iDidExist As Boolean = False
        Try
            Dim iDatabase As OleDbConnection = GetConnection()
            Dim iCommand As OleDbCommand = New OleDbCommand(StringLookup.LookupString(-1790770463) & PropertyName & StringLookup.LookupString(-1790770439) & Replace(PropertyValue, "'", "''") & StringLookup.LookupString(-1790734021), iDatabase)
            iDatabase.Open()
            Dim RES As OleDbDataReader = iCommand.ExecuteReader
            iDatabase.Close()
            Return iDidExist
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return iDidExist
        End Try
    End Function

    ''' <summary>
    ''' IN_WhereField is placed into the query text as given. IN_Where is raw condition text that is
    ''' appended without escaping, so callers must pass it ready to use.
    ''' </summary>
    Public Sub BindListBox(ByVal IN_WhereField As String, ByRef iListBox As ListBox, ByVal IN_Where As String)
        Dim iDB As OleDbConnection
        Dim iSQL As String
        Dim iCmmnd As OleDbCommand
        Dim iDR As OleDbDataReader
        iDB = GetConnection()
        Try
            iDB.Open()
            iSQL = StringLookup.LookupString(-1790732355) & IN_WhereField & StringLookup.LookupString(-1790770475)

            ' The condition is only added when IN_Where differs from the looked-up value, so
            ' passing that value gives every row.
            If IN_Where <> StringLookup.LookupString(-1790732298) Then
                iSQL = iSQL & StringLookup.LookupString(-1790770494) & IN_Where & StringLookup.LookupString(-1790734021)
            End If

            iCmmnd = New OleDbCommand(iSQL, iDB)
            iDR = iCmmnd.ExecuteReader
            ' Clearing first stops rows from an earlier call from piling up; Load then reads the
            ' reader to its end.
            _xUsers.Clear()
            _xUsers.Load(iDR)
            ' A new BindingSource is made on each call and wraps the shared table; the list box
            ' shows the looked-up column.
            Dim iBS As New BindingSource
            iBS.DataSource = _xUsers
            With iListBox
                .DataSource = iBS
                .DisplayMember = StringLookup.LookupString(-1790732407)
            End With
            iDB.Close()
        Catch DB_Ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & DB_Ex.ErrorCode & StringLookup.LookupString(-1790730481) & DB_Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row matches or when the query fails, so callers have to test the
    ''' result. Only the first matching row is read.
    ''' </summary>
    Public Function FindUser(ByVal WherePropertyName As String, ByVal PropertyValue As String) As UserRecord
        Dim ret As UserRecord = Nothing
        Dim DB As OleDbConnection = GetConnection()
        Try
            DB.Open()
            Dim CMND As OleDbCommand = New OleDbCommand(StringLookup.LookupString(-1790732355) & WherePropertyName & StringLookup.LookupString(-1790770505) & Replace(PropertyValue, "'", "''") & StringLookup.LookupString(-1790734021), DB)
            Dim dr As OleDbDataReader = CMND.ExecuteReader
            If dr.HasRows Then
                ret = New UserRecord
                dr.Read()
                ret.ID = dr(StringLookup.LookupString(-1790715500))
                ret.Username = dr(StringLookup.LookupString(-1790732407))
                ret.SignName = dr(StringLookup.LookupString(-1790721578))
                ' The stored password is decrypted, so the returned record holds the same form
                ' that LoginUser compares with the typed password.
                ret.Passwd = ConfigReader.Decrypt(dr(StringLookup.LookupString(-1790731623)), String.Empty)
                ' The image column can be DB null, as InsertUser leaves it out when there is no
                ' image, and that case maps to Nothing.
                If Not IsDBNull(dr(StringLookup.LookupString(-1790714494))) Then
                    ret.ImageData = dr(StringLookup.LookupString(-1790714494))
                Else
                    ret.ImageData = Nothing
                End If
                ret.Administrator = dr(StringLookup.LookupString(-1790731200))
                ret.Administrative = dr(StringLookup.LookupString(-1790714309))
            End If
            DB.Close()
            Return ret
        Catch DB_Ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & DB_Ex.ErrorCode & StringLookup.LookupString(-1790730481) & DB_Ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Takes an open connection owned by the caller. A query on the table that succeeds counts as
    ''' the table existing, and an OleDbException counts as it not existing; no message is shown.
    ''' </summary>
    Private Function TableExists(ByVal DB As OleDbConnection, ByVal TableName As String) As Boolean
        Dim iCMND As OleDbCommand
        Try
            If DB Is Nothing Then Return False
            iCMND = New OleDbCommand(StringLookup.LookupString(-1790770530) & TableName, DB)
            Dim iDR As OleDbDataReader = iCMND.ExecuteReader
            ' The reader is closed so the caller can run further commands on the same connection.
            iDR.Close()
            Return True
        Catch ex As OleDbException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The table name sits between two looked-up fragments, and the second fragment defines the
    ''' columns. Needs an open connection and returns False, without a message, when the connection
    ''' is Nothing or the command fails.
    ''' </summary>
    Private Function CreateTable(ByVal DB As OleDbConnection, ByVal Table As String) As Boolean
        Dim iCMND As OleDbCommand = New OleDbCommand()
        If DB Is Nothing Then Return False
        Try
            Dim SQL As String = StringLookup.LookupString(-1790770557) & Table & StringLookup.LookupString(-1790770569)
            iCMND = New OleDbCommand(SQL, DB)
            iCMND.ExecuteNonQuery()
            Return True
        Catch ex As OleDbException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the settings row for userId into AppGlobals. Returns True only when the table exists
    ''' and a row is found. Str puts a leading space before non-negative numbers, so Str(7) gives "
    ''' 7" in the SQL text.
    ''' </summary>
    Public Function LoadUserSettings(ByVal userId As Long) As Boolean
        Dim IsLogin As Boolean = False
        Dim DB As OleDbConnection = GetConnection()
        Try
            DB.Open()
            If TableExists(DB, StringLookup.LookupString(-1790770679)) Then
                Dim CMND As OleDbCommand = New OleDbCommand(StringLookup.LookupString(-1790770695) & Str(userId) & StringLookup.LookupString(-1790733909), DB)
                Dim RES As OleDbDataReader = CMND.ExecuteReader
                If RES.HasRows Then
                    RES.Read()
                    AppGlobals._filterMode = RES(StringLookup.LookupString(-1790770731))
                    ' Values outside 0 to 3 fall back to 0; a stored 5 becomes 0, while 2 stays 2.
                    If AppGlobals._filterMode < 0 Or AppGlobals._filterMode > 3 Then AppGlobals._filterMode = 0
                    AppGlobals._denoiseModel = RES(StringLookup.LookupString(-1790770760))
                    If AppGlobals._denoiseModel < 0 Or AppGlobals._denoiseModel > 3 Then AppGlobals._denoiseModel = 0
                    AppGlobals._isEnabled = RES(StringLookup.LookupString(-1790770775))
                    ' The two Boolean flags are taken as stored, with no range check.
                    AppGlobals._isLocked = RES(StringLookup.LookupString(-1790770787))
                    IsLogin = True
                End If
            End If
            DB.Close()
            Return IsLogin
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' PropertyValue is embedded as given, without quoting or escaping; the only caller here passes
    ''' the numeric ID formatted by Str.
    ''' </summary>
    Private Function SettingsRowExists(ByVal WherePropertyName As String, ByVal PropertyValue As String) As Boolean
        Dim iDidExist As Boolean = False
        Try
            Dim iDatabase As OleDbConnection = GetConnection()
            Dim iCommand As OleDbCommand = New OleDbCommand(StringLookup.LookupString(-1790770815) & WherePropertyName & StringLookup.LookupString(-1790770840) & PropertyValue & StringLookup.LookupString(-1790733909), iDatabase)
            iDatabase.Open()
            Dim RES As OleDbDataReader = iCommand.ExecuteReader
            If RES.HasRows Then
                iDidExist = True
            End If
            iDatabase.Close()
            Return iDidExist
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return iDidExist
        End Try
    End Function

    ''' <summary>
    ''' Makes sure the settings table exists, calling CreateTable only when TableExists is False,
    ''' then updates or inserts the row for xui.ID. Apart from the ID, the values saved come from
    ''' AppGlobals, not from xui.
    ''' </summary>
    Public Function SaveUserRecord(ByVal xui As UserRecord) As Boolean
        Dim DB As OleDbConnection = GetConnection()
        DB.Open()
        If Not TableExists(DB, StringLookup.LookupString(-1790770679)) AndAlso Not CreateTable(DB, StringLookup.LookupString(-1790770679)) Then DB.Close() : Return False
        ' Closed before the row check because SettingsRowExists opens its own connection.
        DB.Close()
        Dim iFoundBefore As Boolean
        iFoundBefore = SettingsRowExists(StringLookup.LookupString(-1790770679), Str(xui.ID))
        If iFoundBefore Then Return UpdateSettings(xui)
        Return InsertSettings(xui)
    End Function

    ''' <summary>
    ''' The ID is written into the text through Str, and the four values are parameters in the order
    ''' filter mode, denoise model, enabled, locked, taken from AppGlobals.
    ''' </summary>
    Private Function UpdateSettings(ByVal xui As UserRecord) As Boolean
        Dim iDB As OleDbConnection
        Dim iSQL As String
        Dim iCmnd As OleDbCommand
        Try
            iDB = GetConnection()
            iSQL = StringLookup.LookupString(-1790770851) & Str(xui.ID) & StringLookup.LookupString(-1790771004)
            iCmnd = New OleDbCommand(iSQL, iDB)
            With iCmnd
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771011), OleDbType.Integer)).Value = AppGlobals._filterMode
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771039), OleDbType.Integer)).Value = AppGlobals._denoiseModel
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771049), OleDbType.Boolean)).Value = AppGlobals._isEnabled
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771080), OleDbType.Boolean)).Value = AppGlobals._isLocked
            End With
            iDB.Open()
            iCmnd.ExecuteNonQuery()
            iDB.Close()
            Return True
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Five parameters, ID first and then the same four AppGlobals values as UpdateSettings; the
    ''' order must match the placeholders of the looked-up insert text.
    ''' </summary>
    Public Function InsertSettings(ByVal xui As UserRecord) As Boolean
        Dim iDB As OleDbConnection
        Dim iSQL As String
        Dim iCmnd As OleDbCommand
        Try
            iDB = GetConnection()
            iSQL = StringLookup.LookupString(-1790771091)
            iCmnd = New OleDbCommand(iSQL, iDB)
            With iCmnd
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790769216), OleDbType.Integer)).Value = xui.ID
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771011), OleDbType.Integer)).Value = AppGlobals._filterMode
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771039), OleDbType.Integer)).Value = AppGlobals._denoiseModel
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771049), OleDbType.Boolean)).Value = AppGlobals._isEnabled
                .Parameters.Add(New OleDbParameter(StringLookup.LookupString(-1790771080), OleDbType.Boolean)).Value = AppGlobals._isLocked
            End With
            iDB.Open()
            iCmnd.ExecuteNonQuery()
            iDB.Close()
            Return True
        Catch ex As OleDbException
            iDB.Close()
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the column names by loading a looked-up query's result into a DataTable, then searches
    ''' those columns for each requested name in turn, with the flag reset for every name.
    ''' </summary>
    Private Function CheckColumns(ByVal Columns As List(Of String)) As Boolean
        Dim iAnswer As Boolean = False
        Try
            Dim iDB As OleDbConnection = GetConnection()
            iDB.Open()
            Dim iCMND As OleDbCommand = New OleDbCommand(StringLookup.LookupString(-1790769218), iDB)
            Dim dr As OleDbDataReader = iCMND.ExecuteReader
            Dim dt As DataTable = New DataTable()
            dt.Clear()
            dt.Load(dr)
            Dim clmns As DataColumnCollection = dt.Columns
            For i As Integer = 0 To Columns.Count - 1
                Dim iCurrentDCEx As Boolean = False
                For Each ClmnName As DataColumn In clmns
                    If ClmnName.ColumnName = Columns(i) Then iCurrentDCEx = True : Exit For
                Next
            Next
            iDB.Close()
            Return iAnswer
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens its own connection, delegates to the four-argument overload and closes the connection;
    ''' the result is assigned to the function name so that Close still runs before returning.
    ''' </summary>
    Private Function UpdateColumn(ByVal Table As String, ByVal Column As String, ByVal Value As String) As Boolean
        Dim iDB As OleDbConnection
        iDB = GetConnection()
        iDB.Open()
        UpdateColumn = UpdateColumn(Table, Column, Value, iDB)
        iDB.Close()
    End Function

    ''' <summary>
    ''' Table, column and value are joined into the text raw, and Value is not quoted, so string
    ''' values must already carry their own quotes. Returns True when at least one row was changed;
    ''' zero rows gives False. The connection must already be open.
    ''' </summary>
    Private Function UpdateColumn(ByVal Table As String, ByVal Column As String, ByVal Value As String, ByVal iDB As OleDbConnection) As Boolean
        Dim iCMND As OleDbCommand
        Dim RES As Integer
        iCMND = New OleDbCommand(StringLookup.LookupString(-1790734156) & Table & StringLookup.LookupString(-1790769249) & Column & StringLookup.LookupString(-1790737674) & Value, iDB)
        RES = iCMND.ExecuteNonQuery
        Return RES <> 0
    End Function

    ''' <summary>
    ''' Loads the table's rows into a DataTable only to read its column schema, then looks for an
    ''' exact name match.
    ''' </summary>
    Private Function ColumnExists(ByVal TableName As String, ByVal ColumnName As String) As Boolean
        Dim iDidExist As Boolean = False
        Try
            Dim iDB As OleDbConnection = GetConnection()
            iDB.Open()
            Dim iCMND As OleDbCommand = New OleDbCommand(StringLookup.LookupString(-1790732355) & TableName & StringLookup.LookupString(-1790770475), iDB)
            Dim RES As OleDbDataReader = iCMND.ExecuteReader
            Dim dt As DataTable = New DataTable()
            dt.Clear()
            dt.Load(RES)
            Dim clmns As DataColumnCollection = dt.Columns
            For Each ClmnName As DataColumn In clmns
                If ClmnName.ColumnName = ColumnName Then iDidExist = True : Exit For
            Next
            dt = Nothing
            iDB.Close()
            Return iDidExist
        Catch ex As OleDbException
            MessageBox.Show(StringLookup.LookupString(-1790770187) & Environment.NewLine & Environment.NewLine & StringLookup.LookupString(-1790733489) & ex.ErrorCode & StringLookup.LookupString(-1790730481) & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks in three steps: the default user from AppGlobals, the local table via FindUser, and
    ''' then the mailbox record through LoadUserRecord.
    ''' </summary>
    Public Function LoginUser(ByVal PropertyName As String, ByVal Username As String, ByVal Password As String) As UserRecord
        Dim _xui As UserRecord = AppGlobals.CreateDefaultUser()
        ' A default user whose name and password both match is returned at once after
        ' SetError(True), with no database access.
        If _xui IsNot Nothing AndAlso _xui.Username = Username AndAlso _xui.Passwd = Password Then AppGlobals.SetError(True) : Return _xui
        _xui = Nothing
        _xui = FindUser(PropertyName, Username)
        ' The mailbox is consulted when there is no local record or its password differs, so a
        ' password changed elsewhere is picked up and stored.
        If _xui Is Nothing OrElse _xui.Passwd <> Password Then
            ' A wait form is shown over the main form during the remote lookup and closed once it
            ' ends.
            My.Forms.WaitForm.Show(My.Forms.FrmMain)
            My.Forms.WaitForm.setMessage(StringLookup.LookupString(-1790714864))
            ' Without a current system there is no remote lookup, and _xui keeps the local record
            ' or Nothing.
            If AppGlobals.GetCurrentSystem() IsNot Nothing Then _xui = LoadUserRecord(Username, True)
            ' A user already stored here with another password is updated, not inserted again.
            If _xui IsNot Nothing Then
                If HasUserRecord(_xui) Then UpdateUser(_xui, True) Else InsertUser(_xui)
            End If
            My.Forms.WaitForm.Close()
        End If
        ' Example: local password "a", mailbox password "b", typed "b". The local check fails, the
        ' mailbox record is loaded and written locally, and here it passes and is returned.
        If _xui Is Nothing Then
            MsgBox(StringLookup.LookupString(-1790769277), MsgBoxStyle.Information, StringLookup.LookupString(-1790714510))
        ElseIf _xui.Passwd <> Password Then
            MsgBox(StringLookup.LookupString(-1790769300), MsgBoxStyle.Critical, StringLookup.LookupString(-1790714510))
            _xui = Nothing
        End If
        Return _xui
    End Function

    ''' <summary>
    ''' Runs its check only while HasError is False; otherwise it returns True at once. The current
    ''' user is reloaded from the mailbox without the photo, and its password is compared with the
    ''' one held in AppGlobals.
    ''' </summary>
    Public Function EnsureLoggedIn(ByVal ShowHintEachFailure As Boolean) As Boolean
        Dim success As Boolean = False
        If Not AppGlobals.HasError() Then
            Dim _xui As UserRecord = LoadUserRecord(AppGlobals._currentUserRecord.Username, False)
            If _xui IsNot Nothing Then
                ' On a mismatch with ShowHintEachFailure False, a message is shown, the mailbox
                ' record is stored locally and the application restarts; with True nothing is
                ' shown and the result stays False.
                If _xui.Passwd <> AppGlobals._currentUserRecord.Passwd Then
                    If Not ShowHintEachFailure Then
                        MsgBox(StringLookup.LookupString(-1790769322), MsgBoxStyle.Critical, StringLookup.LookupString(-1790714510))
                        UpdateUser(_xui, False)
                        Application.Restart()
                    End If
                Else
                    ' The mailbox copy was loaded without the photo, so the image already held for
                    ' the current user is carried over.
                    If _xui.ImageData Is Nothing Then _xui.ImageData = AppGlobals._currentUserRecord.ImageData
                    AppGlobals._currentUserRecord = _xui
                    AppGlobals.SetError(True)
                    success = True
                End If
                ' Runs in both branches and writes the mailbox record locally, leaving the stored
                ' photo as it is.
                UpdateUser(_xui, False)
            End If
        Else
            success = True
        End If
        Return success
    End Function

    ''' <summary>
    ''' Looks up by the username column; on success the record becomes AppGlobals._currentUserRecord
    ''' and the signature image file is written.
    ''' </summary>
    Public Function TryLogin(ByVal Username As String, ByVal Password As String) As Boolean
        Dim _xui As UserRecord
        Dim success As Boolean = False
        _xui = LoginUser(StringLookup.LookupString(-1790721043), Username, Password)
        If _xui IsNot Nothing Then
            success = True
            AppGlobals._currentUserRecord = _xui
        End If
        If success Then
            SaveAvatarFile()
        End If
        Return success
    End Function

    Public Sub SaveAvatarFile()
        ' The signature is a file inside the temp folder, which is made first.
        Dim avatarFile As String = AppGlobals._tempFolder & "Signature.bmp"
        ' Any earlier file is deleted first, so an image from a previous user is not left behind.
        ' _tempFolder is joined without a separator, so it has to end with one.
        If File.Exists(avatarFile) Then
            File.Delete(avatarFile)
        End If
        If AppGlobals._currentUserRecord.ImageData IsNot Nothing Then
            ' Images of 100 bytes or fewer are not written, and _outputPath then keeps its
            ' previous value.
            If AppGlobals._currentUserRecord.ImageData.Length > 100 Then
                Directory.CreateDirectory(AppGlobals._tempFolder)
                AppGlobals._outputPath = avatarFile
                Dim bmp As Bitmap = SystemHelpers.ConvertBytesToBitmap(AppGlobals._currentUserRecord.ImageData)
                bmp.Save(AppGlobals._outputPath, System.Drawing.Imaging.ImageFormat.Bmp)
                ' Disposing releases the bitmap once the file is saved.
                bmp.Dispose()
            End If
        Else
            ' No image means an empty output path.
            AppGlobals._outputPath = String.Empty
        End If
    End Sub

#Region "المستخدمين المتصلين"

    Public Function FindMessageId(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal subject As String) As Integer
        ' Callers read -1 as no match, and LoadUserRecord treats any value below 1 as not found.
        Return ImapHelper.FindMessageUidBySubject(pSender, folderName, subject)
    End Function

    ''' <summary>
    ''' Removes the mailbox message whose subject is the username in the looked-up folder; returns
    ''' False when no such message is found.
    ''' </summary>
    Public Function DeleteUserRecord(ByVal Username As String) As Boolean
        Dim success As Boolean = False
        Dim lMessageID As Integer = 0
        lMessageID = FindMessageId(AppGlobals.GetCurrentSystem(), StringLookup.LookupString(-1790721519), Username)
        If lMessageID <> -1 Then
            success = ImapHelper.DeleteMessageList(CStr(lMessageID), StringLookup.LookupString(-1790721519))
        End If
        Return success
    End Function

    Public Function StoreUserRecord(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal xui As UserRecord, ByVal SavePhotoToo As Boolean) As Boolean
        Dim lUserAsByteArray() As Byte
        Dim iDidSuccess As Boolean = False
        Dim formatter As Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim stream As System.IO.MemoryStream
        formatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        stream = New System.IO.MemoryStream()
        ' The record is serialized with BinaryFormatter, and the bytes are appended as a message
        ' whose subject is the username.
        formatter.Serialize(stream, xui)
        lUserAsByteArray = stream.GetBuffer
        stream.Close()
        iDidSuccess = ImapHelper.AppendBinaryMessage(pSender, folderName, xui.Username, lUserAsByteArray)
        If iDidSuccess Then
            ' The photo goes as a separate message in another looked-up folder, only after the
            ' record append succeeded, and only when asked and an image exists; the result then
            ' reflects the photo append.
            If SavePhotoToo AndAlso xui.ImageData IsNot Nothing Then
                iDidSuccess = StoreUserBlob(pSender, StringLookup.LookupString(-1790769366), xui)
            End If
        End If
        Return iDidSuccess
    End Function

    Public Function StoreUserBlob(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal xui As UserRecord) As Boolean
        ' The raw image bytes are appended with the username as subject, the same subject
        ' LoadUserRecordFrom searches for in the photo folder.
        Return ImapHelper.AppendBinaryMessage(pSender, folderName, xui.Username, xui.ImageData)
    End Function

    ''' <summary>
    ''' Searches the current system's looked-up user folder; returns Nothing when the message id is
    ''' below 1.
    ''' </summary>
    Public Function LoadUserRecord(ByVal Username As String, ByVal WithPhotoIfThere As Boolean) As UserRecord
        Dim xui As UserRecord = Nothing
        Dim MSGID As Integer = 0
        MSGID = FindMessageId(AppGlobals.GetCurrentSystem(), StringLookup.LookupString(-1790721519), Username)
        If MSGID >= 1 Then
            xui = LoadUserRecordFrom(AppGlobals.GetCurrentSystem(), StringLookup.LookupString(-1790721519), CStr(MSGID), WithPhotoIfThere)
        End If
        Return xui
    End Function

    ''' <summary>
    ''' The message body is Base64 text of the serialized record; it is decoded and deserialized
    ''' with TypeNameBinder set as the binder. Returns Nothing when the body cannot be fetched.
    ''' </summary>
    Public Function LoadUserRecordFrom(ByVal pSender As MenuItemInfo, ByVal folderName As String, ByVal uid As String, ByVal WithPhotoIfThere As Boolean) As UserRecord
        Dim lUserByteArray() As Byte
        Dim stream As System.IO.MemoryStream

        Dim xui As UserRecord = Nothing
        Dim formatter As Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim UserAsString As String
        UserAsString = ImapHelper.FetchBodyText(pSender, folderName, uid)
        If UserAsString Is Nothing Then Return Nothing
        lUserByteArray = Convert.FromBase64String(UserAsString)
        stream = New System.IO.MemoryStream(lUserByteArray)
        stream.Position = 0
        formatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        formatter.Binder = New SystemHelpers.TypeNameBinder
        xui = formatter.Deserialize(stream)
        stream.Close()
        If WithPhotoIfThere Then
            Dim MSGID As Integer = 0
            ' The photo folder is folderName plus a looked-up suffix; the search here uses the
            ' current system, while the fetch below uses pSender.
            MSGID = FindMessageId(AppGlobals.GetCurrentSystem(), folderName & StringLookup.LookupString(-1790719796), xui.Username)
            If MSGID >= 1 Then
                UserAsString = ImapHelper.FetchBodyText(pSender, folderName & StringLookup.LookupString(-1790719796), CStr(MSGID))

                ' The photo body is Base64 of the raw image bytes and replaces ImageData only when
                ' it is found.
                If UserAsString IsNot Nothing Then xui.ImageData = Convert.FromBase64String(UserAsString)
            End If
        End If
        Return xui
    End Function

#End Region

    ''' <summary>
    ''' Stops when AppGlobals._users is Nothing or the mailbox holds no records; each non-null
    ''' record is updated or inserted locally by username, with the photo column left alone on
    ''' update.
    ''' </summary>
    Public Sub SyncUserRecords()
        If AppGlobals._users Is Nothing Then Exit Sub
        Dim records As List(Of UserRecord) = ReadUserRecords()
        If records.Count = 0 Then Exit Sub
        For i As Integer = 0 To records.Count - 1
            If records(i) Is Nothing Then Continue For
            If HasUserRecord(records(i)) Then
                UpdateUser(records(i), False)
            Else
                InsertUser(records(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each message body is decoded and deserialized the same way as in LoadUserRecordFrom, but
    ''' without fetching photos; null messages are skipped, and an empty list is returned when there
    ''' are no messages.
    ''' </summary>
    Public Function ReadUserRecords() As List(Of UserRecord)
        Dim users As New List(Of UserRecord)
        Dim messages As List(Of Mime) = ImapHelper.GetMessages(AppGlobals.GetCurrentSystem(), StringLookup.LookupString(-1790721519))

        If messages.Count = 0 Then Return users

        For i As Integer = 0 To messages.Count - 1
            If messages(i) Is Nothing Then Continue For
            Dim lUser As UserRecord = Nothing
            Dim lUserByteArray() As Byte = Convert.FromBase64String(messages(i).BodyText)
            Dim stream As New System.IO.MemoryStream(lUserByteArray)
            stream.Position = 0
            Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            formatter.Binder = New SystemHelpers.TypeNameBinder
            lUser = formatter.Deserialize(stream)
            stream.Close()
            users.Add(lUser)
        Next
        Return users
    End Function

End Module
