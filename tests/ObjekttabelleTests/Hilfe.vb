' Helpers for the TabellenFelder tests: a database made from schema/Terminplaner.sql, and the form driven like a user.
Imports System.IO
Imports System.Reflection
Imports Infragistics.Win.UltraWinGrid
Imports Mono.Data.Sqlite
Imports Objekttabelle

Friend Module Hilfe

    ''' <summary>A new database from the schema with three Objekte rows and the extra field Baujahr (a number).</summary>
    Function NeueDatenbank() As String
        Dim pfad = Path.Combine(Path.GetTempPath(), "objtab_" & Guid.NewGuid().ToString("N") & ".mdb")
        Dim schema = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "schema", "Terminplaner.sql"))
        SqliteConnection.CreateFile(pfad)
        Sql(pfad, schema)
        Sql(pfad, "ALTER TABLE Objekte ADD COLUMN Baujahr INT")
        Sql(pfad, "INSERT INTO Objekte (KDID, Objekt, Mieter, letzteWartung, Baujahr) VALUES (1, 'Haus A', 'Meier', '2024-03-01', 1990), (2, 'Haus B', 'Schulz', NULL, 2001), (3, 'Halle C', 'Braun', NULL, 1975)")
        Sql(pfad, "INSERT INTO Einstellungen (intervall, start, stunden, groupfarbe) VALUES ('30', '7', '10', 'Blue')")
        Return pfad
    End Function

    Function Sql(pfad As String, befehl As String) As Object
        Using cn As New SqliteConnection("Data Source=" & pfad), cmd As New SqliteCommand(befehl, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Name and NOT NULL flag of each Objekte column in the file.</summary>
    Function DbSpalten(pfad As String) As Dictionary(Of String, Boolean)
        Dim d As New Dictionary(Of String, Boolean)
        Using cn As New SqliteConnection("Data Source=" & pfad), cmd As New SqliteCommand("PRAGMA table_info(Objekte)", cn)
            cn.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    d(CStr(r("name"))) = CLng(r("notnull")) = 1
                End While
            End Using
        End Using
        Return d
    End Function

    Function Oeffnen(pfad As String) As TabellenFelder
        Dim f As New TabellenFelder With {.aktuelleDatenbank = pfad, .WindowState = FormWindowState.Normal}
        f.Show()
        Warten(Function() f.Visible, 1000)
        Return f
    End Function

    Function Dgv(g As UltraGrid) As DataGridView
        Return g.Controls.OfType(Of DataGridView)().First()
    End Function

    Function Felder(f As TabellenFelder) As List(Of String)
        Return Dgv(f.FeldGrid).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Feldname").Value)).ToList()
    End Function

    Function Zelle(f As TabellenFelder, feld As String, spalte As String) As DataGridViewCell
        Dim g = Dgv(f.FeldGrid)
        g.CurrentCell = g.Rows(Felder(f).IndexOf(feld)).Cells(spalte)
        Return g.CurrentCell
    End Function

    ''' <summary>Clicks the button cell of a FeldGrid row (activating the row first, as a mouse click does).</summary>
    Sub Klick(f As TabellenFelder, feld As String, knopf As String)
        Dim z = Zelle(f, feld, knopf)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(z.DataGridView, {New DataGridViewCellEventArgs(z.ColumnIndex, z.RowIndex)})
    End Sub

    ''' <summary>Types into a text cell or picks a list entry by its text.</summary>
    Sub Eingeben(f As TabellenFelder, feld As String, spalte As String, text As String)
        Dim z = Zelle(f, feld, spalte)
        z.DataGridView.BeginEdit(True)
        Dim liste = TryCast(z.DataGridView.EditingControl, ComboBox)
        If liste IsNot Nothing Then
            liste.SelectedIndex = liste.FindStringExact(text)
        Else
            z.DataGridView.EditingControl.Text = text
        End If
        z.DataGridView.EndEdit()
    End Sub

    Function Vorschau(g As UltraGrid, key As String) As UltraGridColumn
        Return g.DisplayLayout.Bands(0).Columns(key)
    End Function

End Module
