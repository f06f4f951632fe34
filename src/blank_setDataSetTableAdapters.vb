Namespace blank_setDataSetTableAdapters

    ''' <summary>
    ''' Reads and writes the questions table of the open set file.
    ''' </summary>
    Partial Public Class questionsTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' Each adapter makes its own connection from the setting when it is constructed. Setting
        ''' Connection points both Fill and Update at another file.
        ''' </summary>
        Public Property Connection As New OleDb.OleDbConnection(My.Settings.blank_setConnectionString)
        ''' <summary>
        ''' When False, a fill adds the rows it reads to those the table already holds.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        Public Function Fill(ByVal dataTable As blank_setDataSet.questionsDataTable) As Integer
            Return TableFile.Fill(Connection, dataTable, ClearBeforeFill, "SELECT seq, type, question, q1, q2, q3, answer, clip, explain FROM questions")
        End Function

        Public Function Update(ByVal dataTable As blank_setDataSet.questionsDataTable) As Integer
            Return TableFile.Update(Connection, dataTable)
        End Function

        ''' <summary>Fills with the rows whose question, answers or explanation are Like the terms.</summary>
        Public Function FilterAll(ByVal dataTable As blank_setDataSet.questionsDataTable, ByVal question As String, ByVal q1 As String, ByVal q2 As String, ByVal q3 As String, ByVal explain As String) As Integer
            ' OleDb binds the ? marks by position, so the five terms match question, q1, q2, q3
            ' and explain in that order. No wildcards are added here, so the caller must put them
            ' into each term.
            Return TableFile.Fill(Connection, dataTable, ClearBeforeFill, "SELECT seq, type, question, q1, q2, q3, answer, clip, explain FROM questions " &
                                  "WHERE question LIKE ? OR q1 LIKE ? OR q2 LIKE ? OR q3 LIKE ? OR explain LIKE ?", question, q1, q2, q3, explain)
        End Function
    End Class

    ''' <summary>
    ''' Reads and writes the authortable (set properties) of the open set file.
    ''' </summary>
    Partial Public Class authortableTableAdapter
        Inherits System.ComponentModel.Component

        Public Property Connection As New OleDb.OleDbConnection(My.Settings.blank_setConnectionString)
        Public Property ClearBeforeFill As Boolean = True

        Public Function Fill(ByVal dataTable As blank_setDataSet.authortableDataTable) As Integer
            Return TableFile.Fill(Connection, dataTable, ClearBeforeFill, "SELECT author, datecreated, notes, seq FROM authortable")
        End Function

        Public Function Update(ByVal dataTable As blank_setDataSet.authortableDataTable) As Integer
            Return TableFile.Update(Connection, dataTable)
        End Function
    End Class

    ''' <summary>
    ''' What both adapters do: fill a table from a query, and write its added, changed and deleted
    ''' rows back to the table of the same name, keyed by seq. An added row takes the seq the file
    ''' gives it.
    ''' </summary>
    Friend Module TableFile

        ''' <summary>
        ''' Values are bound in the order given, one for each ? in sql. The name passed to
        ''' AddWithValue plays no part. The data adapter opens and closes a closed connection
        ''' itself, and the result is the number of rows it added.
        ''' </summary>
        Function Fill(ByVal connection As OleDb.OleDbConnection, ByVal dataTable As DataTable, ByVal clear As Boolean, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            If clear Then dataTable.Clear()
            Dim command As New OleDb.OleDbCommand(sql, connection)
            For Each v In values
                command.Parameters.AddWithValue("?", v)
            Next
            Return New OleDb.OleDbDataAdapter(command).Fill(dataTable)
        End Function

        Function Update(ByVal connection As OleDb.OleDbConnection, ByVal dataTable As DataTable) As Integer
            ' The row-state filter keeps only deleted, changed and added rows. With none of these,
            ' the early return leaves the connection untouched.
            Dim rows() As DataRow = dataTable.Select("", "", DataViewRowState.Deleted Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Added)
            If rows.Length = 0 Then Return 0
            ' Every column but seq is written under its own name, so the DataTable's columns must
            ' match those of the file's table of the same name. seq serves only as the key.
            Dim fields = dataTable.Columns.Cast(Of DataColumn).Where(Function(c) c.ColumnName <> "seq").Select(Function(c) c.ColumnName).ToArray()
            ' True only when this call opens the connection, so a connection the caller left open
            ' stays open afterwards.
            Dim opened As Boolean = connection.State <> ConnectionState.Open
            If opened Then connection.Open()
            Try
                For Each row In rows
                    Dim command = connection.CreateCommand()
                    If row.RowState = DataRowState.Deleted Then
                        ' The current values of a deleted row can no longer be read, so the only
                        ' parameter bound is its original seq, below.
                        command.CommandText = "DELETE FROM " & dataTable.TableName & " WHERE seq = ?"
                    Else
                        If row.RowState = DataRowState.Added Then
                            command.CommandText = "INSERT INTO " & dataTable.TableName & " (" & String.Join(", ", fields) & ") VALUES (" & String.Join(", ", fields.Select(Function(f) "?")) & ")"
                        Else
                            command.CommandText = "UPDATE " & dataTable.TableName & " SET " & String.Join(", ", fields.Select(Function(f) f & " = ?")) & " WHERE seq = ?"
                        End If
                        For Each f In fields
                            command.Parameters.AddWithValue("?", row(f))
                        Next
                    End If
                    ' The key is the seq the row was read with, so an UPDATE still finds the
                    ' stored row even if seq was changed. An added row has no original version and
                    ' gets no key.
                    If row.RowState <> DataRowState.Added Then command.Parameters.AddWithValue("?", row("seq", DataRowVersion.Original))
                    command.ExecuteNonQuery()
                    If row.RowState = DataRowState.Added Then
                        ' Runs on the same connection right after the INSERT to read the seq the
                        ' file gave the new row. The old parameters are cleared because this query
                        ' has none.
                        command.CommandText = "SELECT last_insert_rowid()"
                        command.Parameters.Clear()
                        row("seq") = command.ExecuteScalar()
                    End If
                    ' Accepted right after its own command, so if a later command throws, the rows
                    ' already written stay accepted and the rest keep their changes for another
                    ' Update.
                    row.AcceptChanges()
                Next
            Finally
                If opened Then connection.Close()
            End Try
            ' Counts the rows sent, not the rows the commands affected.
            Return rows.Length
        End Function

    End Module

End Namespace
