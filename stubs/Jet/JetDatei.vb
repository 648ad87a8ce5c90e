' Stand-in helper for the Jet engine: opens the SQLite file named by a Jet connection string and translates the
' Jet SQL the modules send (SELECT * INTO t FROM [file].[t]) for SQLite.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Jet

    Public Module JetDatei

        ''' <summary>The file after "Data Source=" in a Jet connection string.</summary>
        Public Function Dateiname(verbindung As String) As String
            Dim m = Regex.Match(If(verbindung, ""), "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return If(m.Success, m.Groups(1).Value.Trim(), "")
        End Function

        ''' <summary>Opens the database file; like Jet, a missing file is an error.</summary>
        Public Function Oeffnen(verbindung As String) As SqliteConnection
            Dim datei = Dateiname(verbindung)
            If Not IO.File.Exists(datei) Then
                Throw New IO.FileNotFoundException("Die Datei '" & datei & "' konnte nicht gefunden werden.", datei)
            End If
            Dim cn As New SqliteConnection("Data Source=" & datei.Replace(";", ";;") & ";Version=3;FailIfMissing=True")
            cn.Open()
            Return cn
        End Function

        ''' <summary>
        ''' Runs a Jet statement that SQLite does not know; returns False when the statement is plain SQL for SQLite.
        ''' SELECT * INTO t FROM [file].[s] copies table s (its definition and rows) from the other file.
        ''' UPDATE t SET t.c = ... drops the table's name before the column.
        ''' </summary>
        Public Function JetAusfuehren(cn As SqliteConnection, sql As String, ByRef anzahl As Integer) As Boolean
            ' UPDATE t SET t.c = '...' (no parameters): SQLite takes the column without the table's name.
            Dim u = Regex.Match(sql, "^\s*UPDATE\s+(\w+)\s+SET\s+\1\.", RegexOptions.IgnoreCase)
            If u.Success AndAlso Not sql.Contains("?") Then
                anzahl = Ausfuehren(cn, Regex.Replace(sql, "\b" & u.Groups(1).Value & "\.", "", RegexOptions.IgnoreCase))
                Return True
            End If
            Dim m = Regex.Match(sql, "^\s*SELECT\s+\*\s+INTO\s+\[?([^\]\s]+)\]?\s+FROM\s+\[([^\]]+)\]\.\[([^\]]+)\]\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            Dim ziel = m.Groups(1).Value, quelle = m.Groups(3).Value
            ' Like Jet, a missing source file is an error (SQLite's ATTACH would create it).
            If Not IO.File.Exists(m.Groups(2).Value) Then Throw New SqliteException("Die Datei '" & m.Groups(2).Value & "' konnte nicht gefunden werden.")
            Ausfuehren(cn, "ATTACH DATABASE ? AS jetquelle", m.Groups(2).Value)
            Try
                Dim definition = CStr(Wert(cn, "SELECT sql FROM jetquelle.sqlite_master WHERE type='table' AND name=? COLLATE NOCASE", quelle))
                If definition Is Nothing Then Throw New SqliteException("Das Microsoft Jet-Datenbankmodul findet die Eingabetabelle '" & quelle & "' nicht.")
                definition = Regex.Replace(definition, "^\s*CREATE\s+TABLE\s+(""[^""]+""|\[[^\]]+\]|\S+)", "CREATE TABLE [" & ziel & "]", RegexOptions.IgnoreCase)
                Ausfuehren(cn, definition)
                anzahl = Ausfuehren(cn, "INSERT INTO [" & ziel & "] SELECT * FROM jetquelle.[" & quelle & "]")
            Finally
                Ausfuehren(cn, "DETACH DATABASE jetquelle")
            End Try
            Return True
        End Function

        Public Function Ausfuehren(cn As SqliteConnection, sql As String, ParamArray werte() As Object) As Integer
            Using cmd = Befehl(cn, sql, werte)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function Wert(cn As SqliteConnection, sql As String, ParamArray werte() As Object) As Object
            Using cmd = Befehl(cn, sql, werte)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Private Function Befehl(cn As SqliteConnection, sql As String, werte() As Object) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, cn)
            For Each w In werte
                cmd.Parameters.Add(New SqliteParameter() With {.Value = w})
            Next
            Return cmd
        End Function

    End Module

End Namespace
