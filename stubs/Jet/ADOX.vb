' Stand-in for ADOX (Microsoft ADO Extensions for DDL, COM): the catalog's tables and columns of an SQLite file,
' with columns added and dropped by ALTER TABLE.
Imports Mono.Data.Sqlite

Namespace ADOX

    Public Enum DataTypeEnum
        adEmpty = 0
        adInteger = 3
        adDate = 7
        adBoolean = 11
        adWChar = 130
        adVarWChar = 202
    End Enum

    Public Enum ColumnAttributesEnum
        adColFixed = 1
        adColNullable = 2
    End Enum

    Public Class Catalog
        Public Property ActiveConnection As Object

        ''' <summary>A table of the file; a name not there throws, as in ADOX.</summary>
        Default Public ReadOnly Property Tables(name As String) As Table
            Get
                Dim cn = DirectCast(ActiveConnection, ADODB.Connection).Verbindung
                Dim echt = Jet.JetDatei.Wert(cn, "SELECT name FROM sqlite_master WHERE type='table' AND name=? COLLATE NOCASE", name)
                If echt Is Nothing Then Throw New ArgumentException("Das Objekt '" & name & "' wurde in der Auflistung nicht gefunden.")
                Return New Table(cn, CStr(echt))
            End Get
        End Property
    End Class

    Public Class Table
        Public ReadOnly Property Name As String
        Public ReadOnly Property Columns As Columns

        Friend Sub New(cn As SqliteConnection, name As String)
            Me.Name = name
            Columns = New Columns(cn, name)
        End Sub
    End Class

    Public Class Columns
        Private ReadOnly cn As SqliteConnection
        Private ReadOnly tabelle As String

        Friend Sub New(cn As SqliteConnection, tabelle As String)
            Me.cn = cn
            Me.tabelle = tabelle
        End Sub

        ''' <summary>A column of the table, its name ignoring case; a name not there throws.</summary>
        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Using cmd As New SqliteCommand("PRAGMA table_info([" & tabelle & "])", cn), leser = cmd.ExecuteReader()
                    While leser.Read()
                        If String.Equals(CStr(leser("name")), name, StringComparison.OrdinalIgnoreCase) Then
                            Return New Column() With {.Name = CStr(leser("name"))}
                        End If
                    End While
                End Using
                Throw New ArgumentException("Das Objekt '" & name & "' wurde in der Auflistung nicht gefunden.")
            End Get
        End Property

        ''' <summary>ALTER TABLE ADD COLUMN with the Jet type of the column (Type is ignored when a Column is given).</summary>
        Public Sub Append(Item As Object, Optional Type As DataTypeEnum = DataTypeEnum.adVarWChar, Optional DefinedSize As Integer = 0)
            Dim spalte = TryCast(Item, Column)
            If spalte Is Nothing Then spalte = New Column() With {.Name = CStr(Item), .Type = Type, .DefinedSize = DefinedSize, .Attributes = ColumnAttributesEnum.adColNullable}
            Dim typ As String
            Select Case spalte.Type
                Case DataTypeEnum.adWChar, DataTypeEnum.adVarWChar : typ = "TEXT(" & If(spalte.DefinedSize > 0, spalte.DefinedSize, 255) & ")"
                Case DataTypeEnum.adDate : typ = "DATETIME"
                Case DataTypeEnum.adBoolean : typ = "BIT"
                Case DataTypeEnum.adInteger : typ = "INT"
                Case Else : Throw New ArgumentException("Der Typ ist ungültig.")
            End Select
            ' A column that may not be empty gets its type's empty value in the rows already there (Jet: No / 0).
            If (spalte.Attributes And ColumnAttributesEnum.adColNullable) = 0 Then
                typ &= If(spalte.Type = DataTypeEnum.adWChar OrElse spalte.Type = DataTypeEnum.adVarWChar, " NOT NULL DEFAULT ''", " NOT NULL DEFAULT 0")
            End If
            Jet.JetDatei.Ausfuehren(cn, "ALTER TABLE [" & tabelle & "] ADD COLUMN [" & spalte.Name & "] " & typ)
        End Sub

        Public Sub Delete(Item As Object)
            Jet.JetDatei.Ausfuehren(cn, "ALTER TABLE [" & tabelle & "] DROP COLUMN [" & Me(CStr(Item)).Name & "]")
        End Sub
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
        Public Property DefinedSize As Integer
        Public Property Attributes As ColumnAttributesEnum
    End Class

End Namespace
