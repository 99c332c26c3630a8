' Stand-in for the Access database's OLE DB provider (Mono's System.Data.OleDb is not implemented):
' the OleDb types the site calls, handing the SQL on to SQLite through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New()
            Inner = New SqliteConnection()
        End Sub

        ''' <summary>
        ''' The connection string goes to SQLite as it stands, so it must be one SQLite reads, not
        ''' the Access provider's Provider=... form.
        ''' </summary>
        Public Sub New(connectionString As String)
            Inner = New SqliteConnection(connectionString)
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return Inner.ConnectionString
            End Get
            Set(value As String)
                Inner.ConnectionString = value
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides Sub Open()
            Inner.Open()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
