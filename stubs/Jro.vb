' Stand-in for the COM class JRO.JetEngine (Jet and Replication Objects): CompactDatabase, which
' writes a compacted copy of the source database to the destination. A set file is SQLite in this
' port, so the copy is SQLite's VACUUM INTO; like Jet, it fails when the destination exists.
Namespace Global.JRO

    <System.Runtime.InteropServices.ProgId("JRO.JetEngine")>
    Public Class JetEngine
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal DestConnection As String)
            Using source As New System.Data.OleDb.OleDbConnection(SourceConnection), destination As New System.Data.OleDb.OleDbConnection(DestConnection)
                If System.IO.File.Exists(destination.DataSource) Then Throw New System.IO.IOException("Database already exists: " & destination.DataSource)
                source.Open()
                Dim command = source.CreateCommand()
                command.CommandText = "VACUUM INTO ?"
                command.Parameters.AddWithValue("?", destination.DataSource)
                command.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
