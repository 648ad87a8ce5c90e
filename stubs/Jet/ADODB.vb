' Stand-in for ADODB (Microsoft ActiveX Data Objects, COM): Connection and Recordset over an SQLite file.
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adInteger = 3
        adDate = 7
        adBoolean = 11
        adWChar = 130
        adVarWChar = 202
    End Enum

    Public Class Connection
        Friend Verbindung As SqliteConnection

        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
            ' UserID, Password and Options are ignored in this stub, unlike ADODB, which hands
            ' them to the provider.
            Verbindung = Jet.JetDatei.Oeffnen(ConnectionString)
        End Sub

        Public Sub Close()
            If Verbindung IsNot Nothing Then Verbindung.Close()
            Verbindung = Nothing
        End Sub
    End Class

    Public Class Recordset
        ''' <summary>The rows the query gave (the stand-in's own member, read by its OleDbDataAdapter.Fill).</summary>
        Public ReadOnly Property Daten As New DataTable()

        Public Sub Open(Source As Object, ActiveConnection As Object, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified,
                        Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
            Daten.Clear()
            ' CursorType and LockType are ignored here, and ActiveConnection must be a Connection,
            ' where ADODB also takes a connection string.
            Using cmd As New SqliteCommand(CStr(Source), DirectCast(ActiveConnection, Connection).Verbindung),
                  leser = cmd.ExecuteReader()
                Daten.Load(leser)
            End Using
        End Sub
    End Class

End Namespace
