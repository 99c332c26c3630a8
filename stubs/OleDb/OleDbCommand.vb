' Stand-in for OLE DB's command over SQLite (see OleDbConnection.vb). Values bind by position as
' OLE DB binds them: the n-th value added fills the n-th placeholder, "?" or "@anything".
' Access's "SELECT TOP n ..." runs as "SELECT ... LIMIT n".
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private ReadOnly _parameters As SqliteParameterCollection = New SqliteCommand().Parameters
        Private _connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String
        ''' <summary>
        ''' CommandTimeout is kept but not handed to SQLite, so no timeout applies here, unlike the
        ''' OLE DB command, which enforces it.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbTransaction As DbTransaction

        ''' <summary>
        ''' Returns SQLite's parameter collection, not an OleDbParameterCollection; only the order
        ''' and values of its entries reach the query.
        ''' </summary>
        Public Shadows ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = CType(value, OleDbConnection)
            End Set
        End Property

        ''' <summary>
        ''' Builds the SQLite command: each placeholder outside quotes becomes @pN in the order it
        ''' appears, and takes the N-th value added.
        ''' </summary>
        Private Function ToSqlite() As SqliteCommand
            Dim n As Integer = 0
            Dim sql As String = Regex.Replace(CommandText, "'(?:[^']|'')*'|@\w+|\?",
                Function(m As Match) If(m.Value.StartsWith("'"), m.Value, "@p" & Threading.Interlocked.Increment(n)))
            sql = Regex.Replace(sql, "^(\s*SELECT\s+)TOP\s+(\d+)\s+(.*?);?\s*$", "$1$3 LIMIT $2",
                RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim command As New SqliteCommand(sql, _connection.Inner)
            For i As Integer = 0 To Math.Min(n, _parameters.Count) - 1
                command.Parameters.AddWithValue("@p" & (i + 1), _parameters(i).Value)
            Next
            Return command
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteScalar()
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ToSqlite().ExecuteReader(behavior)
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqliteParameter()
        End Function

        ''' <summary>
        ''' Cancel does nothing here, where the OLE DB command tries to stop a running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing here, where the OLE DB command prepares the statement at the data
        ''' source.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub
    End Class

    ''' <summary>
    ''' Rows of a query: Read, Item by name or index, HasRows and Close. The rows are read at once
    ''' and the SQLite statement closed, so a reader the page leaves open holds no lock.
    ''' </summary>
    Public Class OleDbDataReader
        Private ReadOnly _names As New List(Of String)
        Private ReadOnly _rows As New List(Of Object())
        Private _current As Integer = -1

        Friend Sub New(reader As SqliteDataReader)
            Using reader
                For i As Integer = 0 To reader.FieldCount - 1
                    _names.Add(reader.GetName(i))
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    _rows.Add(row)
                End While
            End Using
        End Sub

        Public Function Read() As Boolean
            _current += 1
            Return _current < _rows.Count
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Dim index As Integer = _names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If index < 0 Then Throw New IndexOutOfRangeException(name)
                Return Item(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                If _current < 0 OrElse _current >= _rows.Count Then Throw New InvalidOperationException("No current row")
                Return _rows(_current)(index)
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _rows.Count > 0
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    ''' <summary>
    ''' The provider factory that SqlDataSource controls reach through the connection string's provider
    ''' name (registered in Web.config as OleDbStandIn).
    ''' </summary>
    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OleDbFactory()

        Public Overrides Function CreateConnection() As DbConnection
            Return New OleDbConnection()
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New OleDbCommand()
        End Function

        Public Overrides Function CreateParameter() As DbParameter
            Return New SqliteParameter()
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New OleDbDataAdapter()
        End Function
    End Class

    ''' <summary>
    ''' This is only the base adapter: none of the OLE DB adapter's constructors that take a select
    ''' command or its text are here.
    ''' </summary>
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter
    End Class

End Namespace
