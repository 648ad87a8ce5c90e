' Stand-in for System.Data.OleDb's connection and exception (Mono's throws NotImplementedException, and the Jet
' engine is not to be had): the connection opens the SQLite file named by "Provider=...;Data Source=<file>".
' Compiled into each module that uses it, as Friend types.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        Inherits DbConnection
        Implements ICloneable

        Friend Verbindung As SqliteConnection
        Private _connectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
            End Set
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Verbindung Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            Try
                ' Opening an open connection opens the file again and replaces the old
                ' SqliteConnection without closing it, unlike OleDbConnection, which throws
                ' InvalidOperationException.
                Verbindung = Jet.JetDatei.Oeffnen(_connectionString)
            Catch ex As Exception
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            If Verbindung IsNot Nothing Then Verbindung.Close()
            Verbindung = Nothing
        End Sub

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Jet.JetDatei.Dateiname(_connectionString)
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' The isolation level is ignored and an SQLite transaction is returned, where
            ' OleDbConnection returns an OleDbTransaction.
            Return Verbindung.BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Return New OleDbConnection(_connectionString)
        End Function
    End Class

    Friend Class OleDbException
        Inherits DbException

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
