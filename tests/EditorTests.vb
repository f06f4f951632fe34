Imports Mono.Data.Sqlite

Public Class EditorTests

    Private Shared Function Ed() As Edit
        Return Global.Quiz.My.MyProject.Forms.Edit
    End Function

    ''' <summary>Opens the set file through File, Open Set.</summary>
    Private Shared Sub OpenSet(ByVal path As String)
        Ed.Show()
        Ui.Inputs.Enqueue(path)
        Ed.OpenSetToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>The first column of the query's rows, read from the set file.</summary>
    Private Shared Function Query(ByVal path As String, ByVal sql As String) As Object()
        Dim values As New List(Of Object)
        Using c As New SqliteConnection("Data Source=" & path), cmd As New SqliteCommand(sql, c)
            c.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    values.Add(r(0))
                End While
            End Using
        End Using
        Return values.ToArray()
    End Function

    <Fact>
    Public Sub AddedQuestionIsSavedAndBecomesCurrent()
        Sets.Clear()
        Dim path = Sets.Make("alpha", ".qnp", Sets.Q("Question", "Who?", "A", "B", "C", "1"))
        Ui.Run(Sub()
                   OpenSet(path)
                   Assert.Equal(1, Ed.QuestionsDataGridView.RowCount)
                   Ed.BindingNavigatorAddNewItem.PerformClick()
                   Dim seqs = Query(path, "SELECT seq FROM questions ORDER BY seq")
                   Assert.Equal(2, seqs.Length)
                   Assert.Equal(CInt(seqs(1)), CInt(CType(Ed.QuestionsBindingSource.Current, DataRowView)("seq")))
                   Assert.Equal("Question", Ed.TypeComboBox.Text)
                   Ed.Close()
               End Sub)
    End Sub

End Class
