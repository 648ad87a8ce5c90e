' Tests of the dialog TabellenFelder on a database made from schema/Terminplaner.sql.
Imports Infragistics.Win
Imports Objekttabelle

Public Class TabellenFelderTests

    ''' <summary>
    ''' The nine schema columns expected at the head of the field list, in this order; Baujahr,
    ''' added by NeueDatenbank, must follow them.
    ''' </summary>
    Private Shared ReadOnly Pflicht As String() = {"Objekt", "Mieter", "Etage", "Kontakt", "Gerätetyp", "Monteur", "letzteWartung", "nächsteWartung", "Bemerkung"}

    <Fact>
    Public Sub Felder_mit_Typ_Pflichtfelder_rot()
        Dim f = Oeffnen(NeueDatenbank())
        Try
            Assert.Equal(Pflicht.Concat({"Baujahr"}), Felder(f))
            ' ToDictionary throws on a repeated Feldname, so this also checks that each field is
            ' listed once.
            Dim zeilen = f.DataSet1.Tables("Felder").Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("Feldname")))
            Assert.Equal("Textfeld", zeilen("Objekt")("FeldTyp"))
            Assert.Equal("Datum", zeilen("letzteWartung")("FeldTyp"))
            Assert.Equal("Zahlenfeld", zeilen("Baujahr")("FeldTyp"))
            ' Zelle sets CurrentCell, which makes that row the ActiveRow of FeldGrid; a required
            ' field shows a red anzeigen cell, while Baujahr has no back color set.
            Zelle(f, "Objekt", "Feldname")
            Assert.Equal(Color.Red, f.FeldGrid.ActiveRow.Cells("anzeigen").Appearance.BackColor)
            Zelle(f, "Baujahr", "Feldname")
            Assert.True(f.FeldGrid.ActiveRow.Cells("Feldname").Appearance.BackColor.IsEmpty)
            ' The three Objekte rows inserted by NeueDatenbank, each shown once.
            Assert.Equal(3, Dgv(f.TabelleObjekte).Rows.Count)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Beschriftung_Sichtbarkeit_Ausrichtung_gespeichert_und_wieder_geladen()
        Dim db = NeueDatenbank()
        Dim f = Oeffnen(db)
        Try
            ' aktiv must be clicked first, because the row's setting cells stay locked until then.
            Klick(f, "Baujahr", "aktiv")
            Eingeben(f, "Baujahr", "Beschriftung1", "Bau")
            Eingeben(f, "Baujahr", "Beschriftung2", "jahr")
            ' After this click the stored values are anzeigen True and anzeigen1 False, and the
            ' TabelleTermin preview hides the column.
            Klick(f, "Baujahr", "anzeigen1")
            Eingeben(f, "Baujahr", "textausrichtung", "Rechts")
            ' The previews change at once.
            Assert.Equal("Bau" & vbCrLf & "jahr", Vorschau(f.TabelleObjekte, "Baujahr").Header.Caption)
            Assert.True(Vorschau(f.TabelleTermin, "Baujahr").Hidden)
            Assert.Equal(HAlign.Right, Vorschau(f.TabelleObjekte, "Baujahr").CellAppearance.TextHAlign)
            ' OK writes the layouts to Einstellungen before the form closes.
            Klick(f, "Baujahr", "OK")
        Finally
            f.Close()
        End Try
        ' Three layout rows, keyed ObjTabelle, ObjTabelle1 and WartTabelle; the settings row from
        ' NeueDatenbank has no alledaten and is not counted.
        Assert.Equal(3L, Sql(db, "SELECT COUNT(*) FROM Einstellungen WHERE start IN ('ObjTabelle', 'ObjTabelle1', 'WartTabelle') AND alledaten IS NOT NULL"))
        f = Oeffnen(db)
        Try
            Assert.Equal("Bau" & vbCrLf & "jahr", Vorschau(f.TabelleTermin, "Baujahr").Header.Caption)
            Assert.True(Vorschau(f.TabelleTermin, "Baujahr").Hidden)
            Assert.False(Vorschau(f.TabelleObjekte, "Baujahr").Hidden)
            ' After reloading, the alignment shows on the header appearance of TabelleTermin.
            Assert.Equal(HAlign.Right, Vorschau(f.TabelleTermin, "Baujahr").Header.Appearance.TextHAlign)
            Dim zeile = f.DataSet1.Tables("Felder").Select("Feldname = 'Baujahr'")(0)
            ' The flags are compared through ToString, so the stored values must read "True" and
            ' "False".
            Assert.Equal({"Bau", "jahr", "Right", "True", "False"}, {zeile("Beschriftung1"), zeile("Beschriftung2"), zeile("textausrichtung"), zeile("anzeigen").ToString(), zeile("anzeigen1").ToString()})
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Feld_anlegen_und_doppelter_Name()
        Dim db = NeueDatenbank()
        Dim f = Oeffnen(db)
        Try
            ' The first button in the panel inside FeldGrid appends a row named "neues Feld".
            f.FeldGrid.Controls.OfType(Of FlowLayoutPanel)().First().Controls.OfType(Of Button)().First().PerformClick()
            Assert.Equal("neues Feld", Felder(f).Last())
            Eingeben(f, "neues Feld", "Feldname", "Farbe")
            Eingeben(f, "Farbe", "FeldTyp", "Textfeld")
            ' The speichern column is visible while an unsaved field exists, and hidden again once
            ' it is saved.
            Assert.False(f.FeldGrid.DisplayLayout.Bands(0).Columns("speichern").Hidden)
            Klick(f, "Farbe", "speichern")
            Assert.True(DbSpalten(db).ContainsKey("Farbe"))
            ' Each row once in the previews, with the new column.
            Assert.Equal(3, Dgv(f.TabelleObjekte).Rows.Count)
            Assert.True(Vorschau(f.TabelleTermin, "Farbe") IsNot Nothing)
            Assert.True(f.FeldGrid.DisplayLayout.Bands(0).Columns("speichern").Hidden)

            f.FeldGrid.Controls.OfType(Of FlowLayoutPanel)().First().Controls.OfType(Of Button)().First().PerformClick()
            ' "farbe" differs from the saved "Farbe" only in case, and must still be refused with
            ' exactly one message.
            Eingeben(f, "neues Feld", "Feldname", "farbe")
            Eingeben(f, "farbe", "FeldTyp", "Datum")
            Dim texte = Meldungen(Sub() Klick(f, "farbe", "speichern"))
            Assert.Equal({"Der von Ihnen eingegebene Feldname ist bereits vorhanden!"}, texte)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Feld_loeschen_und_Pflichtfeld_nicht_loeschbar()
        Dim db = NeueDatenbank()
        Dim f = Oeffnen(db)
        Try
            ' Yes answers the confirmation, and the column then leaves the file, the field list
            ' and the preview.
            Dim texte = Meldungen(Sub() Klick(f, "Baujahr", "löschen"), DialogResult.Yes)
            Assert.Contains("Wollen Sie dieses Feld wirklich löschen?", texte.Single())
            Assert.False(DbSpalten(db).ContainsKey("Baujahr"))
            Assert.DoesNotContain("Baujahr", Felder(f))
            Assert.False(f.TabelleObjekte.DisplayLayout.Bands(0).Columns.Exists("Baujahr"))

            ' A required field is refused with one message and no confirmation, and its column
            ' stays.
            texte = Meldungen(Sub() Klick(f, "Objekt", "löschen"))
            Assert.Contains("Dieses Feld kann nicht gelöscht werden", texte.Single())
            Assert.True(DbSpalten(db).ContainsKey("Objekt"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Loeschen_mit_Nein_behaelt_das_Feld()
        Dim db = NeueDatenbank()
        Dim f = Oeffnen(db)
        Try
            ' No at the confirmation must leave both the column and the list entry.
            Meldungen(Sub() Klick(f, "Baujahr", "löschen"), DialogResult.No)
            Assert.True(DbSpalten(db).ContainsKey("Baujahr"))
            Assert.Contains("Baujahr", Felder(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Aktiv_gibt_Sichtbarkeit_nur_bei_Nicht_Pflichtfeldern_frei()
        Dim f = Oeffnen(NeueDatenbank())
        Try
            Dim spalten = f.FeldGrid.DisplayLayout.Bands(0).Columns
            ' On a required field, aktiv unlocks the captions but keeps anzeigen disabled; Baujahr
            ' unlocks anzeigen too.
            Klick(f, "Objekt", "aktiv")
            Assert.Equal(UltraWinGrid.Activation.AllowEdit, spalten("Beschriftung1").CellActivation)
            Assert.Equal(UltraWinGrid.Activation.Disabled, spalten("anzeigen").CellActivation)
            Klick(f, "Baujahr", "aktiv")
            Assert.Equal(UltraWinGrid.Activation.AllowEdit, spalten("anzeigen").CellActivation)
            ' Moving to another row locks again.
            Zelle(f, "Mieter", "Feldname")
            ' CellActivation is set on the column, so moving the current cell to another row locks
            ' every setting column again.
            Assert.Equal(UltraWinGrid.Activation.Disabled, spalten("Beschriftung1").CellActivation)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Speichern_fuegt_einmal_ein_und_aktualisiert_dann()
        Dim db = NeueDatenbank()
        Dim f = Oeffnen(db)
        Try
            ' The first OK inserts the layout rows; the second must update them.
            Klick(f, "Baujahr", "OK")
            Dim vorher = CType(Sql(db, "SELECT alledaten FROM Einstellungen WHERE start = 'ObjTabelle'"), Byte())
            Klick(f, "Baujahr", "aktiv")
            Eingeben(f, "Baujahr", "Beschriftung1", "Jahr")
            Klick(f, "Baujahr", "OK")
            ' Four rows means the settings row plus three layout rows, so nothing was inserted
            ' twice.
            Assert.Equal(4L, Sql(db, "SELECT COUNT(*) FROM Einstellungen"))
            Assert.NotEqual(vorher, CType(Sql(db, "SELECT alledaten FROM Einstellungen WHERE start = 'ObjTabelle'"), Byte()))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Spalte_ziehen_verschiebt_sie_und_speichert_die_Layouts()
        Dim db = NeueDatenbank()
        Dim platz As Integer
        Dim f = Oeffnen(db)
        Try
            ' The header of Baujahr pressed, then released over the header of Objekt, as a mouse does it.
            Dim tabelle = Dgv(f.TabelleObjekte)
            ' Calls the protected OnMouseDown or OnMouseUp at the centre of a column header; row
            ' index -1 picks the header rectangle.
            Dim maus = Sub(art As String, spalte As String)
                           Dim r = tabelle.GetCellDisplayRectangle(tabelle.Columns(spalte).Index, -1, False)
                           GetType(Control).GetMethod("OnMouse" & art, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tabelle, {New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)})
                       End Sub
            platz = Vorschau(f.TabelleObjekte, "Objekt").Header.VisiblePosition
            maus("Down", "Baujahr")
            maus("Up", "Objekt")
            ' Baujahr takes the old place of Objekt, and Objekt moves one to the right.
            Assert.Equal(platz, Vorschau(f.TabelleObjekte, "Baujahr").Header.VisiblePosition)
            Assert.Equal(platz + 1, Vorschau(f.TabelleObjekte, "Objekt").Header.VisiblePosition)
            ' Polled with Warten rather than checked once; the three layout rows must all carry
            ' data.
            Assert.True(Warten(Function() CLng(Sql(db, "SELECT COUNT(*) FROM Einstellungen WHERE alledaten IS NOT NULL")) = 3))
        Finally
            f.Close()
        End Try
        f = Oeffnen(db)
        Try
            ' The reopened form must show the dragged order loaded from the file.
            Assert.Equal(platz, Vorschau(f.TabelleObjekte, "Baujahr").Header.VisiblePosition)
            Assert.Equal(platz + 1, Vorschau(f.TabelleObjekte, "Objekt").Header.VisiblePosition)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each case gives the field type text, the ADO type code SetTyp must return as a string, and
    ''' whether the created column is NOT NULL.
    ''' </summary>
    <Theory>
    <InlineData("Textfeld", 130, False)>
    <InlineData("Datum", 7, False)>
    <InlineData("Ja/Nein", 11, True)>
    <InlineData("Zahlenfeld", 3, False)>
    Public Sub Feldtyp_hin_und_zurueck_und_nur_JaNein_nicht_leer(typ As String, ado As Integer, nichtLeer As Boolean)
        Dim db = NeueDatenbank()
        Dim f = Oeffnen(db)
        Try
            Dim setTyp = GetType(TabellenFelder).GetMethod("SetTyp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Assert.Equal(ado.ToString(), setTyp.Invoke(f, {typ}))
            Dim cn As New ADODB.Connection
            cn.Open(f.Provider & db)
            ' Creates the column with size 100 over an ADO connection opened from f.Provider and
            ' the file path.
            Assert.True(f.ADO_CreateField(cn, "Objekte", "Neu", CType(ado, ADODB.DataTypeEnum), 100))
            cn.Close()
        Finally
            f.Close()
        End Try
        ' Checked after closing; only Ja/Nein gives a NOT NULL column.
        Assert.Equal(nichtLeer, DbSpalten(db)("Neu"))
        f = Oeffnen(db)
        Try
            ' On reopening, the column's type must map back to the same FeldTyp text.
            Assert.Equal(typ, f.DataSet1.Tables("Felder").Select("Feldname = 'Neu'")(0)("FeldTyp"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FieldExists_ohne_Gross_Kleinschreibung_und_falsch_bei_Fehlendem()
        Dim db = NeueDatenbank()
        ' The form is never shown, only used for its ADO helpers, and is disposed in Finally.
        Dim f As New TabellenFelder
        Dim cn As New ADODB.Connection
        cn.Open(f.Provider & db)
        Try
            ' Lowercase "baujahr" still finds Baujahr, so the lookup ignores case.
            Assert.True(f.ADO_FieldExists(cn, "Objekte", "baujahr"))
            Assert.False(f.ADO_FieldExists(cn, "Objekte", "Farbe"))
            ' A missing table gives False instead of an exception.
            Assert.False(f.ADO_FieldExists(cn, "Gibtsnicht", "Objekt"))
        Finally
            cn.Close()
            f.Dispose()
        End Try
    End Sub

End Class
