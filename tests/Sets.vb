Imports Mono.Data.Sqlite

''' <summary>
''' Makes question-set files beside the program for the tests: copies of the blank set template
''' holding the given questions.
''' </summary>
Public Module Sets
    Public ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>One question row: type, question, three answers, the right answer's number, clip and explanation.</summary>
    Public Function Q(ByVal type As String, ByVal question As String, ByVal q1 As String, ByVal q2 As String, ByVal q3 As String, ByVal answer As String, Optional ByVal clip As Byte() = Nothing, Optional ByVal explain As String = "") As Object()
        Return New Object() {type, question, q1, q2, q3, answer, clip, explain}
    End Function

    ''' <summary>Writes name &amp; ext (".qz" or ".qnp") into the program folder and returns its path.</summary>
    Public Function Make(ByVal name As String, ByVal ext As String, ParamArray ByVal rows As Object()()) As String
        Dim path = IO.Path.Combine(Folder, name & ext)
        File.Copy(IO.Path.Combine(Folder, "blank set.qq"), path, True)
        Using c As New SqliteConnection("Data Source=" & path)
            c.Open()
            For Each r In rows
                Using cmd As New SqliteCommand("INSERT INTO questions (type, question, q1, q2, q3, answer, clip, explain) VALUES (?,?,?,?,?,?,?,?)", c)
                    For Each v In r
                        cmd.Parameters.Add(New SqliteParameter() With {.Value = If(v, DBNull.Value)})
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return path
    End Function

    ''' <summary>Removes every set file from the program folder.</summary>
    Public Sub Clear()
        For Each f In Directory.GetFiles(Folder, "*.qz").Concat(Directory.GetFiles(Folder, "*.qnp"))
            File.Delete(f)
        Next
    End Sub
End Module
