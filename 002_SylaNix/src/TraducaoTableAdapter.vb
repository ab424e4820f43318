' The table adapter of TraducaoDataSet's Traducao table over OleDb, in the program's own
' database (UserDatabase's connection). It stands outside the root namespace, where FormTable names it.
Namespace Global

    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.ComponentModel.ToolboxItem(True)> _
    Public Class TraducaoTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' Stays Nothing until InitAdapter runs, and is read only through the Adapter property.
        ''' </summary>
        Private _adapter As Global.System.Data.OleDb.OleDbDataAdapter

        ''' <summary>
        ''' True by default, so each Fill empties the table first.
        ''' </summary>
        Private _clearBeforeFill As Boolean = True

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        ' Made on first use, so that the form holding the adapter builds without a database.
        Private ReadOnly Property Adapter() As Global.System.Data.OleDb.OleDbDataAdapter
            Get
                If (Me._adapter Is Nothing) Then Me.InitAdapter()
                Return Me._adapter
            End Get
        End Property

        Private Sub InitAdapter()
            ' The select, insert, update and delete commands all share this one connection.
            Dim connection As Global.System.Data.OleDb.OleDbConnection = Global.SylaNix.UserDatabase.GetConnection()
            ' ID is selected along with the two terms, so that Update and Delete can find each row
            ' by its key.
            Me._adapter = New Global.System.Data.OleDb.OleDbDataAdapter("SELECT ID, OldTerm, NewTerm FROM Traducao", connection)
            Me._adapter.InsertCommand = Command("INSERT INTO Traducao (OldTerm, NewTerm) VALUES (?, ?)", connection, "OldTerm", "NewTerm")
            ' OleDb binds parameters by position, not by name, so the column names must be passed
            ' in the order of the question marks: OldTerm, NewTerm, then ID.
            Me._adapter.UpdateCommand = Command("UPDATE Traducao SET OldTerm = ?, NewTerm = ? WHERE ID = ?", connection, "OldTerm", "NewTerm", "ID")
            Me._adapter.DeleteCommand = Command("DELETE FROM Traducao WHERE ID = ?", connection, "ID")
        End Sub

        ' Each ? takes the row's value of the column in the same place; ID, the key, its original value.
        Private Shared Function Command(ByVal sql As String, ByVal connection As Global.System.Data.OleDb.OleDbConnection, ByVal ParamArray columns() As String) As Global.System.Data.OleDb.OleDbCommand
            Dim cmd As New Global.System.Data.OleDb.OleDbCommand(sql, connection)
            For Each column As String In columns
                ' ID takes its Original value, so the WHERE clause still finds the stored row
                ' after the key column changes in memory.
                cmd.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter(column, Nothing) With {.SourceColumn = column, .SourceVersion = If(column = "ID", Global.System.Data.DataRowVersion.Original, Global.System.Data.DataRowVersion.Current)})
            Next
            Return cmd
        End Function

        Public Overridable Function Fill(ByVal dataTable As Global.SylaNix.TraducaoDataSet.TranslationDataTable) As Integer
            ' When ClearBeforeFill is False, the rows already in the table stay, and the fetched
            ' rows are added to them.
            If (Me.ClearBeforeFill = True) Then dataTable.Clear()
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function GetData() As Global.SylaNix.TraducaoDataSet.TranslationDataTable
            ' GetData always fills a new table, so ClearBeforeFill has no effect here.
            Dim dataTable As New Global.SylaNix.TraducaoDataSet.TranslationDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        Public Overridable Function Update(ByVal dataTable As Global.SylaNix.TraducaoDataSet.TranslationDataTable) As Integer
            ' Each row runs the insert, update or delete command that matches its RowState, and
            ' the result is the number of rows changed.
            Return Me.Adapter.Update(dataTable)
        End Function

    End Class

End Namespace
