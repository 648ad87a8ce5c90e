' Stand-in for System.Data.OleDb's command and parameters: Jet SQL with ? parameters, run on the SQLite file of
' its OleDbConnection. Compiled into each module that uses it, as Friend types.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Enum OleDbType
        Empty = 0
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        Currency = 6
        [Date] = 7
        BSTR = 8
        [Boolean] = 11
        [Variant] = 12
        [Decimal] = 14
        TinyInt = 16
        UnsignedTinyInt = 17
        BigInt = 20
        Guid = 72
        Binary = 128
        [Char] = 129
        WChar = 130
        Numeric = 131
        DBDate = 133
        DBTimeStamp = 135
        VarChar = 200
        LongVarChar = 201
        VarWChar = 202
        LongVarWChar = 203
        VarBinary = 204
        LongVarBinary = 205
    End Enum

    Friend Class OleDbCommand
        Inherits DbCommand
        Implements ICloneable

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        ''' <summary>
        ''' The timeout is never handed to the SQLite command in this stub, unlike OleDbCommand,
        ''' which passes it to the provider.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction

        ''' <summary>The SQLite command: the ? parameters bound in order, with Jet's -1 for True.</summary>
        Private Function Befehl() As SqliteCommand
            If _connection Is Nothing OrElse _connection.Verbindung Is Nothing Then
                Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
            End If
            Dim cmd As New SqliteCommand(CommandText, _connection.Verbindung)
            For Each p As OleDbParameter In _parameters
                ' A Value of Nothing is sent as NULL here, where OleDbCommand throws for a
                ' parameter with no value; Direction and OleDbType are ignored, so output
                ' parameters never get a value back.
                cmd.Parameters.Add(New SqliteParameter() With {.Value = If(p.Value, DBNull.Value)})
            Next
            Return cmd
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Dim anzahl As Integer
                ' With no Connection set, this line throws NullReferenceException in this stub,
                ' where OleDbCommand throws InvalidOperationException.
                If Jet.JetDatei.JetAusfuehren(_connection.Verbindung, CommandText, anzahl) Then Return anzahl
                Using cmd = Befehl()
                    Return cmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Using cmd = Befehl()
                    Return cmd.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Try
                Return Befehl().ExecuteReader(behavior)
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>
        ''' Cancel does nothing in this stub, unlike OleDbCommand, which tries to cancel the running
        ''' command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Only the text, connection and parameters are copied here, where OleDbCommand's clone
            ' also keeps CommandType, CommandTimeout, Transaction and UpdatedRowSource.
            Dim c As New OleDbCommand(CommandText, _connection)
            For Each p As OleDbParameter In _parameters
                c.Parameters.Add(DirectCast(p.Clone(), OleDbParameter))
            Next
            Return c
        End Function
    End Class

    Friend Class OleDbParameter
        Inherits DbParameter
        Implements ICloneable

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType, size As Integer, sourceColumn As String)
            ParameterName = name
            OleDbType = dataType
            Me.Size = size
            Me.SourceColumn = sourceColumn
        End Sub

        Public Sub New(parameterName As String, dbType As OleDbType, size As Integer, direction As ParameterDirection, precision As Byte, scale As Byte,
                       sourceColumn As String, sourceVersion As DataRowVersion, sourceColumnNullMapping As Boolean, value As Object)
            Me.New(parameterName, dbType, size, sourceColumn)
            Me.Direction = direction
            Me.SourceVersion = sourceVersion
            Me.SourceColumnNullMapping = sourceColumnNullMapping
            Me.Value = value
        End Sub

        Public Property OleDbType As OleDbType = OleDbType.VarWChar
        ''' <summary>
        ''' DbType and OleDbType are kept apart in this stub, while in OleDbParameter setting one
        ''' changes the other.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
        Public Property Precision As Byte
        Public Property Scale As Byte

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub

        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function
    End Class

    Friend Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly liste As New List(Of OleDbParameter)

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            liste.Add(value)
            Return value
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return liste(index)
            End Get
            Set(value As OleDbParameter)
                liste(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(name As String) As OleDbParameter
            Get
                ' A name not in the list gives index -1 and so ArgumentOutOfRangeException here,
                ' where OleDbParameterCollection throws IndexOutOfRangeException.
                Return liste(IndexOf(name))
            End Get
            Set(value As OleDbParameter)
                liste(IndexOf(name)) = value
            End Set
        End Property

        Public Overloads Overrides Function Add(value As Object) As Integer
            liste.Add(DirectCast(value, OleDbParameter))
            Return liste.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            liste.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return liste.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(liste, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return liste.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return liste.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return liste(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return liste(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return liste.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return liste.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            liste.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            liste.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            liste.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            liste.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            liste(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            liste(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return liste
            End Get
        End Property
    End Class

End Namespace
