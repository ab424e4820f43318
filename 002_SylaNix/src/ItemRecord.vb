' Stores a list of name/value records in an XML file through a DataSet holding one table with two
' string columns. SaveItems has WriteSingleItem replace the file with a one-row table from
' CreateTable, reads it back, appends the other records and writes everything again. LoadItems
' reads the same table and column names back into records, in row order.
Imports System.Data

Public NotInheritable Class ItemRecord

    Public Name As String
    Public Value As String

    ''' <summary>
    ''' Returns Nothing rather than an empty list when the file is missing, lacks the expected
    ''' table, has no rows, or fails to read; only the failure case also shows the exception text in
    ''' a message box.
    ''' </summary>
    Public Shared Function LoadItems(ByVal path As String) As List(Of ItemRecord)

        Try
            If Not SystemHelpers.FileExists(path) Then Return Nothing
            Dim items As New List(Of ItemRecord)

            Dim dbx As New DataSet

            dbx.ReadXml(path)

            If dbx.Tables(StringLookup.LookupString(-1790713282)) Is Nothing Then Return Nothing

            Dim i As Integer
            For i = 0 To dbx.Tables(StringLookup.LookupString(-1790713282)).Rows.Count - 1

                Dim item As New ItemRecord

                ' A missing cell is DBNull, which reads as an empty string.
                item.Name = dbx.Tables(StringLookup.LookupString(-1790713282)).Rows.Item(i).Item(StringLookup.LookupString(-1790732407)).ToString
                item.Value = dbx.Tables(StringLookup.LookupString(-1790713282)).Rows.Item(i).Item(StringLookup.LookupString(-1790727988)).ToString

                items.Add(item)
            Next

            If items.Count = 0 Then Return Nothing

            LoadItems = items
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, StringLookup.LookupString(-1790713291))
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns False for a Nothing list or on any exception, showing a message box for the latter;
    ''' an empty list also fails, because items(0) throws. Example: three records give a file with
    ''' items(0) first and items(1) and items(2) appended after it.
    ''' </summary>
    Public Shared Function SaveItems(ByVal path As String, ByRef items As List(Of ItemRecord)) As Boolean

        Dim db As New DataSet
        Dim table As DataTable
        Dim row As DataRow
        Dim i As Integer

        Try

            If items Is Nothing Then Return False

            WriteSingleItem(path, items(0))

            ' Reloading the file gives a table to append the remaining records to.
            db.ReadXml(path)

            table = db.Tables(StringLookup.LookupString(-1790713282))

            For i = 1 To items.Count - 1
                Dim item As ItemRecord = items.Item(i)

                row = table.NewRow
                row.Item(StringLookup.LookupString(-1790732407)) = item.Name
                row.Item(StringLookup.LookupString(-1790727988)) = item.Value
                table.Rows.Add(row)
            Next

            db.AcceptChanges()
            db.WriteXml(path)
            Return True

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Information, StringLookup.LookupString(-1790713329))
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the file with a new single-row table. Exceptions are not caught here, so a
    ''' failure during SaveItems reaches that method's handler.
    ''' </summary>
    Public Shared Sub WriteSingleItem(ByVal path As String, ByRef item As ItemRecord)

        Dim db As New DataSet(StringLookup.LookupString(-1790713376))
        Dim table As DataTable = CreateTable()
        Dim row As DataRow

        row = table.NewRow
        row.Item(StringLookup.LookupString(-1790732407)) = item.Name
        row.Item(StringLookup.LookupString(-1790727988)) = item.Value
        table.Rows.Add(row)
        db.Tables.Add(table)

        db.WriteXml(path)

    End Sub
    ''' <summary>
    ''' Both columns take the default String type, and LoadItems and SaveItems look up the same
    ''' table and column names.
    ''' </summary>
    Private Shared Function CreateTable() As DataTable

        Dim table As New DataTable(StringLookup.LookupString(-1790713282))
        Dim num As New DataColumn(StringLookup.LookupString(-1790732407))
        Dim desc As New DataColumn(StringLookup.LookupString(-1790727988))
        table.Columns.Add(num)
        table.Columns.Add(desc)
        CreateTable = table

    End Function

End Class
