' Stand-in for the Jet OLE DB provider (System.Data.OleDb): the classes the program calls, handing
' on to SQLite through Mono.Data.Sqlite, so a set file is an SQLite database in this port.
Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' This class derives from Component alone, unlike OleDbConnection, which derives from
    ''' DbConnection, so it cannot stand in where a DbConnection or IDbConnection is expected.
    ''' </summary>
    Public Class OleDbConnection
        Inherits System.ComponentModel.Component

        Friend Inner As New Mono.Data.Sqlite.SqliteConnection
        Private _connectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' Keeps the Jet string; the SQLite connection gets its Data Source, with |DataDirectory|
        ''' as the program's folder and \ turned into /.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = value
                Dim file As String = ""
                For Each part As String In value.Split(";"c)
                    Dim kv() As String = part.Split(New Char() {"="c}, 2)
                    If kv.Length = 2 AndAlso kv(0).Trim.ToLower = "data source" Then file = kv(1).Trim
                Next
                DataSource = file.Replace("|DataDirectory|", AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)).Replace("\", "/")
                Inner.ConnectionString = "Data Source=" & DataSource & ";FailIfMissing=True"
            End Set
        End Property

        ''' <summary>The file that the connection string names, resolved as above.</summary>
        Public Property DataSource As String = ""

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbCommand
        Inherits System.ComponentModel.Component

        Friend Inner As New Mono.Data.Sqlite.SqliteCommand
        Private _connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection(Me)

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Property CommandText() As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Property Connection() As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
                Inner.Connection = If(value Is Nothing, Nothing, value.Inner)
            End Set
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Inner.ExecuteScalar()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' Parameters bind by position: Mono.Data.Sqlite fills "?" in order only when its parameters
    ''' have no name, so they are added unnamed.
    ''' </summary>
    Public Class OleDbParameterCollection
        Private ReadOnly _command As OleDbCommand

        Friend Sub New(ByVal command As OleDbCommand)
            _command = command
        End Sub

        ''' <summary>
        ''' The name is dropped and a SqliteParameter is returned, so the parameter's ParameterName
        ''' stays empty, unlike OleDb, whose AddWithValue keeps the name on the OleDbParameter it
        ''' returns.
        ''' </summary>
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As Mono.Data.Sqlite.SqliteParameter
            Dim p As New Mono.Data.Sqlite.SqliteParameter()
            p.Value = If(value Is Nothing, DBNull.Value, value)
            _command.Inner.Parameters.Add(p)
            Return p
        End Function

        Public Sub Clear()
            _command.Inner.Parameters.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' This reader implements only IDisposable, unlike OleDbDataReader, which derives from
    ''' DbDataReader, so it cannot be passed where an IDataReader is expected.
    ''' </summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly _inner As Mono.Data.Sqlite.SqliteDataReader

        Friend Sub New(ByVal inner As Mono.Data.Sqlite.SqliteDataReader)
            _inner = inner
        End Sub

        Public Function Read() As Boolean
            Return _inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return _inner.GetValue(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return _inner(name)
            End Get
        End Property

        Public Sub Close()
            _inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _inner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits System.ComponentModel.Component

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using adapter As New Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.Inner)
                Return adapter.Fill(dataTable)
            End Using
        End Function
    End Class

End Namespace
