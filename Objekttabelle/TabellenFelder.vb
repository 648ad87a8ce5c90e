' Lets the user inspect and change the column set of the Objekte table in a Jet database and how
' those columns appear in three bound grids. TabellenLaden reads Objekte through ADO into
' TerminplanerDataSet, binds it to TabelleObjekte, TabelleTermin and UltraGridObj1, and restores
' their saved layouts from Einstellungen rows. The load handler then turns each TabelleObjekte
' column into a row of the Felder table shown in FeldGrid. Edits in FeldGrid are written into the
' grid layouts, which SpeichernLayout serializes back into Einstellungen, while adding or deleting
' a field changes the database schema through ADOX and then reloads everything. aktuelleDatenbank
' must hold the database path before the form loads, and neueROW switches FeldGrid between edit
' mode and new-field mode.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO


Public Class TabellenFelder
    ''' <summary>
    ''' Database path appended to Provider for every connection this form opens, so it must be set
    ''' before Load runs.
    ''' </summary>
    Public aktuelleDatenbank As String
    ''' <summary>
    ''' Jet OLE DB prefix; the full connection string is this text followed directly by
    ''' aktuelleDatenbank.
    ''' </summary>
    Public Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    ''' <summary>
    ''' True from FeldGrid_BeforeRowInsert until Feldangelegt; InitializeRow and BeforeRowActivate
    ''' behave differently while it is set.
    ''' </summary>
    Public neueROW As Boolean = False

    ''' <summary>
    ''' TabellenLaden runs first so the grids already have their bound columns and restored layouts
    ''' when the headers are read below.
    ''' </summary>
    Private Sub TabellenFelder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TabellenLaden()
        Me.LabelMeldung.Text = "Rot markierte Felder sind nicht zu ändern, da diese für die Funktion der Software nötig sind!"
        ' Two header lines let a caption of the form "line1" & vbCrLf & "line2" show both parts,
        ' which is how FeldGrid_CellChange writes captions.
        Me.TabelleObjekte.DisplayLayout.Bands(0).ColHeaderLines = 2
        Me.TabelleTermin.DisplayLayout.Bands(0).ColHeaderLines = 2
        Me.UltraGridObj1.DisplayLayout.Bands(0).ColHeaderLines = 2
        Me.FeldGrid.DisplayLayout.Bands(0).ColHeaderLines = 2
        ' Every column of TabelleObjekte becomes one row of the Felder table, so FeldGrid mirrors
        ' that grid's current layout.
        Dim spaltenObjekt1 As Infragistics.Win.UltraWinGrid.ColumnEnumerator = Me.TabelleObjekte.DisplayLayout.Bands(0).Columns.GetEnumerator()
        While spaltenObjekt1.MoveNext()
            Dim spalte As Infragistics.Win.UltraWinGrid.UltraGridColumn = spaltenObjekt1.Current
            'Feldquellen erstellen
            If spalte.Key <> "ID" AndAlso spalte.Key <> "KDID" Then

                Dim row As System.Data.DataRow
                row = DataSet1.Tables("Felder").NewRow
                row("Feldname") = spalte.Key
                ' The .NET column type is turned into one of the FeldTyp names; a type gibTyp does
                ' not know leaves the cell Nothing.
                row("FeldTyp") = gibTyp(spalte.DataType.ToString)
                Dim Feldbeschriftung As String
                Dim Beschriftungen() As String = Nothing
                Feldbeschriftung = spalte.Header.Caption
                ' Splits the caption on both CR and LF and drops empty pieces, so "Nächste" &
                ' vbCrLf & "Wartung" yields two entries rather than three.
                Beschriftungen = Feldbeschriftung.Split(vbCrLf.ToCharArray, System.StringSplitOptions.RemoveEmptyEntries)
                row(Me.Beschriftung1) = Trim(Beschriftungen(0))
                If Beschriftungen.Count > 1 Then
                    row(Me.Beschriftung2) = Trim(Beschriftungen(1))
                End If
                ' Stores the current cell alignment of the column as it stands after the layout
                ' was restored.
                row("Textausrichtung") = spalte.CellAppearance.TextHAlign
                If Me.TabelleObjekte.DisplayLayout.Bands(0).Columns(spalte.Key).Hidden Then
                    row("anzeigen") = False
                Else
                    row("anzeigen") = True
                End If
                ' The lookup in TabelleTermin is wrapped because a key missing from that band
                ' throws; the exception is swallowed and anzeigen1 is left unset for that row.
                Try
                    If Me.TabelleTermin.DisplayLayout.Bands(0).Columns(spalte.Key).Hidden Then
                        row("anzeigen1") = False
                    Else
                        row("anzeigen1") = True
                    End If
                Catch ex As Exception

                End Try


                ' The listed columns get edit = False, which makes InitializeRow paint them red,
                ' refuses their deletion and keeps their visibility cells locked after "aktiv".
                If spalte.Key = "Bemerkung" Then
                    row("edit") = False
                ElseIf spalte.Key = "letzteWartung" Then
                    row("edit") = False
                ElseIf spalte.Key = "nächsteWartung" Then
                    row("edit") = False
                ElseIf spalte.Key = "Objekt" Then
                    row("edit") = False
                ElseIf spalte.Key = "Mieter" Then
                    row("edit") = False
                ElseIf spalte.Key = "Etage" Then
                    row("edit") = False
                ElseIf spalte.Key = "Kontakt" Then
                    row("edit") = False
                ElseIf spalte.Key = "Gerätetyp" Then
                    row("edit") = False
                ElseIf spalte.Key = "Monteur" Then
                    row("edit") = False
                Else
                    row("edit") = True
                End If


                DataSet1.Tables("Felder").Rows.Add(row)
            End If
        End While
    End Sub

    ''' <summary>
    ''' Shared by Load, Feld_Löschen and Feldangelegt; the latter two clear the Objekte table first
    ''' so the refill starts from an empty table.
    ''' </summary>
    Private Sub TabellenLaden()
        'Objekte in das Datenset laden
        Me.EinstellungenTableAdapter.Connection.ConnectionString = Provider & aktuelleDatenbank
        ' Settings rows are filled first because the layout loop at the end of this method reads
        ' them.
        Me.EinstellungenTableAdapter.Fill(Me.TerminplanerDataSet.Einstellungen)
        Dim adocn As ADODB.Connection
        Dim adors As ADODB.Recordset
        Dim adoDA As OleDbDataAdapter
        adocn = New ADODB.Connection
        adocn.Open(Provider & aktuelleDatenbank)
        adors = New ADODB.Recordset
        ' The ADO recordset is copied into the DataSet by OleDbDataAdapter.Fill, which accepts an
        ' ADODB recordset; it is not kept open afterwards.
        adors.Open("Select * from Objekte", adocn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        adoDA = New OleDbDataAdapter
        adoDA.Fill(TerminplanerDataSet, adors, "Objekte")
        adors = Nothing
        ' The connection is only needed for the copy, so it is closed as soon as the data is in
        ' TerminplanerDataSet.
        adocn.Close()
        'Tabellen mit Daten füllen
        Me.TabelleObjekte.DataSource = Me.TerminplanerDataSet.Tables.Item("Objekte")
        Me.TabelleTermin.DataSource = Me.TerminplanerDataSet.Tables.Item("Objekte")
        Me.UltraGridObj1.DataSource = Me.TerminplanerDataSet.Tables.Item("Objekte")
        ' ID and KDID are removed from the DataTable after binding; since a refill adds missing
        ' columns back, this removal is repeated on every call.
        TerminplanerDataSet.Tables.Item("Objekte").Columns.Remove("ID")
        TerminplanerDataSet.Tables.Item("Objekte").Columns.Remove("KDID")

        'Layouts zu den Objekt- und Terminplanertabelle zuweisen.
        For Each row As TerminplanerDataSet.EinstellungenRow In Me.TerminplanerDataSet.Einstellungen.Rows
            ' Each settings row is matched by its start key; alledaten holds the serialized layout
            ' bytes for the grid named by that key.
            If row.start = "ObjTabelle" Then
                Dim stream As New MemoryStream(row.alledaten)
                Me.TabelleObjekte.DisplayLayout.Load(stream, Infragistics.Win.UltraWinGrid.PropertyCategories.All)
            End If
            If row.start = "ObjTabelle1" Then
                Dim stream1 As New MemoryStream(row.alledaten)
                Me.UltraGridObj1.DisplayLayout.Load(stream1, Infragistics.Win.UltraWinGrid.PropertyCategories.All)
            End If
            If row.start = "WartTabelle" Then
                Dim stream As New MemoryStream(row.alledaten)
                Me.TabelleTermin.DisplayLayout.Load(stream, Infragistics.Win.UltraWinGrid.PropertyCategories.All)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Translates a .NET type name into the FeldTyp name shown in FeldGrid, e.g. "System.Int32"
    ''' gives "Zahlenfeld"; any other type, such as "System.Double", gives Nothing.
    ''' </summary>
    Private Function gibTyp(ByVal x As String) As String
        Dim y As String = Nothing
        If x = "System.String" Then y = "Textfeld"
        If x = "System.DateTime" Then y = "Datum"
        If x = "System.Boolean" Then y = "Ja/Nein"
        If x = "System.Int32" Then y = "Zahlenfeld"
        Return y
    End Function

    ''' <summary>
    ''' Maps an entry of the FeldTyp value list to its ADO data type. An unknown name gives adEmpty.
    ''' </summary>
    Private Function SetTyp(ByVal x As String) As ADODB.DataTypeEnum
        Dim y As ADODB.DataTypeEnum = ADODB.DataTypeEnum.adEmpty
        ' These four names are the reverse of gibTyp, so a type read at load time maps back to an
        ' ADO type when a new field is saved.
        If x = "Textfeld" Then y = ADODB.DataTypeEnum.adWChar
        If x = "Datum" Then y = ADODB.DataTypeEnum.adDate
        If x = "Ja/Nein" Then y = ADODB.DataTypeEnum.adBoolean
        If x = "Zahlenfeld" Then y = ADODB.DataTypeEnum.adInteger
        Return y
    End Function

    ''' <summary>
    ''' In edit mode, rows whose edit value is False get their name, type and visibility cells
    ''' painted red; in new-field mode the row only gets the text of its save button.
    ''' </summary>
    Private Sub FeldGrid_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles FeldGrid.InitializeRow
        If Me.neueROW = False Then
            If e.Row.GetCellValue("edit") = False Then
                e.Row.Cells("Feldname").Appearance.BackColor = Color.Red
                e.Row.Cells("FeldTyp").Appearance.BackColor = Color.Red
                e.Row.Cells("anzeigen").Appearance.BackColor = Color.Red
                e.Row.Cells("anzeigen1").Appearance.BackColor = Color.Red
            End If
        Else
            e.Row.Cells("speichern").Value = "Speichern"
        End If
    End Sub
    ''' <summary>
    ''' Dispatches on the key of the button column that was clicked; all branches act on
    ''' FeldGrid.ActiveRow.
    ''' </summary>
    Private Sub FeldGrid_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles FeldGrid.ClickCellButton

        Select Case e.Cell.Column.Key
            ' Unlocks caption and alignment columns for editing while name and type stay disabled;
            ' activation is set per column, so it holds until Cellensperren locks them again.
            Case "aktiv"
                Me.FeldGrid.ActiveRow.Selected = True
                Me.FeldGrid.DisplayLayout.Bands(0).Columns("Feldname").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                Me.FeldGrid.DisplayLayout.Bands(0).Columns("Feldtyp").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                Me.FeldGrid.DisplayLayout.Bands(0).Columns("Beschriftung1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                Me.FeldGrid.DisplayLayout.Bands(0).Columns("Beschriftung2").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                ' Visibility columns are unlocked only for rows whose edit flag is True, so
                ' required fields stay visible in both grids.
                If Me.FeldGrid.ActiveRow.Cells("edit").Value = True Then
                    Me.FeldGrid.DisplayLayout.Bands(0).Columns("anzeigen").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                    Me.FeldGrid.DisplayLayout.Bands(0).Columns("anzeigen1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                End If
                Me.FeldGrid.DisplayLayout.Bands(0).Columns("Textausrichtung").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            Case "löschen"
                Me.FeldGrid.ActiveRow.Selected = True
                ' Only editable fields can be deleted; the confirmation defaults to No (Button2),
                ' and Feld_Löschen runs only on Yes.
                If Me.FeldGrid.ActiveRow.Cells("edit").Value = True Then
                    Dim meldung As New Infragistics.Win.UltraMessageBox.UltraMessageBoxInfo
                    meldung.Caption = "Löschen von Tabellenfelder"
                    meldung.Buttons = MessageBoxButtons.YesNo
                    meldung.Header = "ACHTUNG! Dies ist wichtig!!"
                    meldung.TextFormatted = " <span style='font-weight:bold;'> Wenn Sie dieses Feld löschen <br /> gehen alle darin enthaltenen Daten verloren! <br /> Wollen Sie dieses Feld wirklich löschen? </span>"
                    meldung.Icon = MessageBoxIcon.Question
                    meldung.ButtonAlignment = Infragistics.Win.HAlign.Center
                    meldung.DefaultButton = MessageBoxDefaultButton.Button2
                    meldung.Style = Infragistics.Win.UltraMessageBox.MessageBoxStyle.Vista
                    meldung.FooterAppearance.Image = My.Resources.Resources.ComAddInsDialog
                    meldung.FooterFormatted = "Wenn Sie dieses Feld noch nicht benutzt haben, <br /> können Sie es ohne Bedenken löschen."
                    If UltraMessageBoxManager1.ShowMessageBox(meldung) = Windows.Forms.DialogResult.Yes Then Feld_Löschen()
                Else
                    Dim meldung As New Infragistics.Win.UltraMessageBox.UltraMessageBoxInfo
                    meldung.Caption = "Löschen von Tabellenfelder"
                    meldung.Buttons = MessageBoxButtons.OK
                    meldung.Header = "ACHTUNG! Dies ist wichtig!!"
                    meldung.TextFormatted = " <span style='font-weight:bold;'> Dieses Feld kann nicht gelöscht werden, <br /> es ist für die Funktion der Software nötig! </span>"
                    meldung.Icon = MessageBoxIcon.Information
                    meldung.ButtonAlignment = Infragistics.Win.HAlign.Center
                    meldung.DefaultButton = MessageBoxDefaultButton.Button1
                    meldung.Style = Infragistics.Win.UltraMessageBox.MessageBoxStyle.Vista
                    meldung.FooterAppearance.Image = My.Resources.Resources.ComAddInsDialog
                    meldung.FooterFormatted = "<span>Sie können das Feld aber umbenennen!</span>"
                    UltraMessageBoxManager1.ShowMessageBox(meldung)
                End If
            ' Locks the editing columns again and persists the current grid layouts, which carry
            ' the caption, visibility and alignment edits.
            Case "OK"
                Cellensperren()
                SpeichernLayout()
            Case "speichern"
                Dim neuerName As String = Me.FeldGrid.ActiveRow.Cells("Feldname").Value
                ' The type chosen in the row is mapped through SetTyp; a value it does not know
                ' gives adEmpty.
                Dim typ As ADODB.DataTypeEnum = SetTyp(Me.FeldGrid.ActiveRow.Cells("Feldtyp").Value)
                Dim adocn As ADODB.Connection
                adocn = New ADODB.Connection
                adocn.Open(Provider & aktuelleDatenbank)
                'objekte
                Try
                    ' The column is created only if the name is not yet in Objekte;
                    ' ADO_CreateField is called with a defined size of 100 for every type.
                    If ADO_FieldExists(adocn, "Objekte", neuerName) = False Then
                        If ADO_CreateField(adocn, "Objekte", neuerName, typ, 100) Then
                            ' Removes the red marking that FeldGrid_AfterRowInsert put on the
                            ' cells the user had to fill in.
                            Me.FeldGrid.ActiveRow.Cells("Beschriftung1").Appearance.BackColor = Color.Empty
                            Me.FeldGrid.ActiveRow.Cells("Beschriftung2").Appearance.BackColor = Color.Empty
                            Me.FeldGrid.ActiveRow.Cells("anzeigen").Appearance.BackColor = Color.Empty
                            Me.FeldGrid.ActiveRow.Cells("anzeigen1").Appearance.BackColor = Color.Empty
                            Me.FeldGrid.ActiveRow.Cells("Textausrichtung").Appearance.BackColor = Color.Empty
                            ' Leaves new-field mode and reloads Objekte so the new database column
                            ' appears in the grids.
                            Feldangelegt()
                        End If
                    Else
                        System.Windows.Forms.MessageBox.Show("Der von Ihnen eingegebene Feldname ist bereits vorhanden!", "Feldname bereits vorhanden!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Finally
                    'Verbindung schließen.
                    adocn.Close()
                End Try

        End Select
    End Sub

    ''' <summary>
    ''' Removes the field in the active row from the database, from FeldGrid's source table and from
    ''' the grid layouts, then reloads the data.
    ''' </summary>
    Private Sub Feld_Löschen()
        Dim spaltenName As String = Me.FeldGrid.ActiveRow.Cells("Feldname").Text
        Dim adocn As ADODB.Connection
        Dim adocat As ADOX.Catalog
        adocn = New ADODB.Connection
        adocn.Open(Provider & aktuelleDatenbank)
        ' The ADOX delete runs only when the column exists, so a field that was never saved to the
        ' database is removed from the grids alone.
        If ADO_FieldExists(adocn, "Objekte", spaltenName) = True Then
            adocat = New ADOX.Catalog
            adocat.ActiveConnection = adocn
            adocat.Tables("Objekte").Columns.Delete(spaltenName)
        End If
        adocn.Close()

        For Each r As System.Data.DataRow In DataSet1.Tables(0).Rows
            ' Only the first Felder row with that name is deleted, and the loop exits right after,
            ' so enumeration does not continue over the changed collection.
            If r("Feldname") = spaltenName Then r.Delete() : Exit For
        Next

        ' The DataTable column is removed before SpeichernLayout so the stored layouts no longer
        ' contain the deleted field when TabellenLaden restores them.
        Me.TerminplanerDataSet.Tables("Objekte").Columns.Remove(spaltenName)
        SpeichernLayout()
        Me.TerminplanerDataSet.Tables("Objekte").Clear()
        TabellenLaden()
    End Sub


    ''' <summary>
    ''' Serializes all three grid layouts and writes them into the Einstellungen rows keyed
    ''' ObjTabelle, ObjTabelle1 and WartTabelle, creating any key that is missing.
    ''' </summary>
    Private Sub SpeichernLayout()
        Dim stromTermin As New MemoryStream
        Me.TabelleTermin.DisplayLayout.Save(stromTermin, Infragistics.Win.UltraWinGrid.PropertyCategories.All)
        Dim layoutTermin() As Byte = stromTermin.ToArray()

        Dim stromObjekte As New MemoryStream
        Me.TabelleObjekte.DisplayLayout.Save(stromObjekte, Infragistics.Win.UltraWinGrid.PropertyCategories.All)
        Dim layoutObjekte() As Byte = stromObjekte.ToArray()

        ' CellClickAction is reset to Default before saving, so the stored UltraGridObj1 layout
        ' always carries that setting.
        Me.UltraGridObj1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Default
        Dim stromObjekte1 As New MemoryStream
        Me.UltraGridObj1.DisplayLayout.Save(stromObjekte1, Infragistics.Win.UltraWinGrid.PropertyCategories.All)
        Dim layoutObjekte1() As Byte = stromObjekte1.ToArray()

        Dim objTabelleVorhanden As Boolean = False
        Dim objTabelle1Vorhanden As Boolean = False
        Dim wartTabelleVorhanden As Boolean = False
        ' Existing settings rows are overwritten in memory; the flags record which of the three
        ' keys were found.
        For Each row As TerminplanerDataSet.EinstellungenRow In Me.TerminplanerDataSet.Einstellungen.Rows
            If row.start = "ObjTabelle" Then
                row.alledaten = layoutObjekte
                objTabelleVorhanden = True
            End If
            If row.start = "ObjTabelle1" Then
                row.alledaten = layoutObjekte1
                objTabelle1Vorhanden = True
            End If
            If row.start = "WartTabelle" Then
                row.alledaten = layoutTermin
                wartTabelleVorhanden = True
            End If
        Next
        ' Missing keys are inserted directly through the adapter with the layout in the last
        ' argument, which writes them to the database at once.
        If objTabelleVorhanden = False Then Me.EinstellungenTableAdapter.Insert("", "ObjTabelle", "", "", layoutObjekte)
        If objTabelle1Vorhanden = False Then Me.EinstellungenTableAdapter.Insert("", "ObjTabelle1", "", "", layoutObjekte1)
        If wartTabelleVorhanden = False Then Me.EinstellungenTableAdapter.Insert("", "WartTabelle", "", "", layoutTermin)

        ' Update saves the changed rows, and the following Fill reloads the table so rows just
        ' inserted are found by the next call instead of being inserted again.
        Me.EinstellungenTableAdapter.Update(Me.TerminplanerDataSet.Einstellungen)
        Me.EinstellungenTableAdapter.Fill(Me.TerminplanerDataSet.Einstellungen)
    End Sub

    ''' <summary>
    ''' Applies an edit in FeldGrid to the column of TabelleObjekte and TabelleTermin whose key
    ''' equals the Feldname text of the active row.
    ''' </summary>
    Private Sub FeldGrid_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles FeldGrid.CellChange
        Dim spalte As String = e.Cell.Column.Key
        Dim feld1 As String = Me.FeldGrid.ActiveRow.Cells("Feldname").Text
        Dim bool As Boolean
        ' Cell text "False" sets bool to True and text "true" sets it to False; any other text
        ' leaves it at False, and bool is used as the Hidden value below.
        If Me.FeldGrid.ActiveRow.Cells(spalte).Text = "False" Then
            bool = True
        ElseIf Me.FeldGrid.ActiveRow.Cells(spalte).Text = "true" Then
            bool = False
        End If
        Dim ausrichtung As Infragistics.Win.HAlign
        Select Case e.Cell.Column.Key
            Case "Beschriftung1"
                ' Both caption lines are joined with vbCrLf, e.g. "Nächste" and "Wartung" give
                ' "Nächste" & vbCrLf & "Wartung", the same form the load handler splits;
                ' UltraGridObj1 is not changed here.
                Me.TabelleObjekte.DisplayLayout.Bands(0).Columns(feld1).Header.Caption = _
                    (Me.FeldGrid.ActiveRow.Cells("Beschriftung1").Text & vbCrLf _
                    & Me.FeldGrid.ActiveRow.Cells("Beschriftung2").Text)
                Me.TabelleTermin.DisplayLayout.Bands(0).Columns(feld1).Header.Caption = _
                    (Me.FeldGrid.ActiveRow.Cells("Beschriftung1").Text & vbCrLf _
                    & Me.FeldGrid.ActiveRow.Cells("Beschriftung2").Text)
            Case "Beschriftung2"
                Me.TabelleObjekte.DisplayLayout.Bands(0).Columns(feld1).Header.Caption = _
                    (Me.FeldGrid.ActiveRow.Cells("Beschriftung1").Text & vbCrLf _
                    & Me.FeldGrid.ActiveRow.Cells("Beschriftung2").Text)
                Me.TabelleTermin.DisplayLayout.Bands(0).Columns(feld1).Header.Caption = _
                    (Me.FeldGrid.ActiveRow.Cells("Beschriftung1").Text & vbCrLf _
                    & Me.FeldGrid.ActiveRow.Cells("Beschriftung2").Text)
            ' anzeigen controls visibility in TabelleObjekte and anzeigen1 in TabelleTermin.
            Case "anzeigen"
                Me.TabelleObjekte.DisplayLayout.Bands(0).Columns(feld1).Hidden = bool
            Case "anzeigen1"
                Me.TabelleTermin.DisplayLayout.Bands(0).Columns(feld1).Hidden = bool
            Case "textausrichtung"
                ' "Mitte", "Links" and "Rechts" map to Center, Left and Right, and the result is
                ' applied to both cells and headers in both grids.
                If Me.FeldGrid.ActiveRow.Cells("Textausrichtung").Text = "Mitte" Then ausrichtung = Infragistics.Win.HAlign.Center
                If Me.FeldGrid.ActiveRow.Cells("Textausrichtung").Text = "Links" Then ausrichtung = Infragistics.Win.HAlign.Left
                If Me.FeldGrid.ActiveRow.Cells("Textausrichtung").Text = "Rechts" Then ausrichtung = Infragistics.Win.HAlign.Right
                Me.TabelleObjekte.DisplayLayout.Bands(0).Columns(feld1).CellAppearance.TextHAlign = ausrichtung
                Me.TabelleTermin.DisplayLayout.Bands(0).Columns(feld1).CellAppearance.TextHAlign = ausrichtung
                Me.TabelleObjekte.DisplayLayout.Bands(0).Columns(feld1).Header.Appearance.TextHAlign = ausrichtung
                Me.TabelleTermin.DisplayLayout.Bands(0).Columns(feld1).Header.Appearance.TextHAlign = ausrichtung
            ' Changing the type reveals the save button column, whose click creates the database
            ' field.
            Case "FeldTyp"
                Me.FeldGrid.DisplayLayout.Bands(0).Columns("speichern").Hidden = False
        End Select

    End Sub

    ''' <summary>
    ''' Disables the columns that "aktiv" unlocks; Feldname and Feldtyp are left as they are.
    ''' </summary>
    Private Sub Cellensperren()
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("Beschriftung1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("Beschriftung2").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("anzeigen").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("anzeigen1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("Textausrichtung").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
    End Sub
    Private Sub FeldGrid_BeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles FeldGrid.BeforeRowActivate
        ' Outside new-field mode every row change locks the columns again, so an unlock through
        ' "aktiv" lasts only for the row it was made on.
        If Me.neueROW = False Then Cellensperren()
    End Sub

    Private Sub TabelleObjekte_AfterColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles TabelleObjekte.AfterColPosChanged
        ' Column moves are persisted at once, in the same way as the "OK" button does.
        SpeichernLayout()
    End Sub

    Private Sub TabelleTermin_AfterColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterColPosChangedEventArgs) Handles TabelleTermin.AfterColPosChanged
        SpeichernLayout()
    End Sub

    ''' <summary>
    ''' Finds a column by reading its Name through an ADOX catalog with errors suppressed; the
    ''' result is True only when no error was raised.
    ''' </summary>
    Public Function ADO_FieldExists(ByVal pcnn As ADODB.Connection, ByVal psTable As String, ByVal psField As String) As Boolean
        Dim adofld As String
        Dim adocat As ADOX.Catalog
        adocat = New ADOX.Catalog
        On Error Resume Next
        adocat.ActiveConnection = pcnn
        adofld = adocat.Tables(psTable).Columns(psField).Name
        ' Any failure gives False, including a missing table or a connection error, not only a
        ' missing column.
        ADO_FieldExists = (Err.Number = 0)
        If Not adocat Is Nothing Then adocat = Nothing
    End Function
    ''' <summary>
    ''' Adds a column with the given name, ADO type and defined size to a table through ADOX on an
    ''' open connection.
    ''' </summary>
    Public Function ADO_CreateField(pcnn As ADODB.Connection, _
    psTable As String, _
    psFieldName As String, _
    plFieldType As ADODB.DataTypeEnum, _
    plFieldSize As Integer) _
    As Boolean
        Dim adotbl As ADOX.Table
        Dim adocat As ADOX.Catalog
        Dim adocol As ADOX.Column
        adocat = New ADOX.Catalog
        adocat.ActiveConnection = pcnn
        adotbl = adocat.Tables(psTable)
        adocol = New ADOX.Column
        ' Boolean columns are appended without the nullable attribute, while every other type is
        ' marked adColNullable.
        If plFieldType = ADODB.DataTypeEnum.adBoolean Then
            With adocol
                .Name = psFieldName
                .Type = plFieldType
                .DefinedSize = plFieldSize
            End With
        Else
            With adocol
                .Name = psFieldName
                .Type = plFieldType
                .DefinedSize = plFieldSize
                .Attributes = ADOX.ColumnAttributesEnum.adColNullable
            End With
        End If

        adotbl.Columns.Append(adocol, ADOX.DataTypeEnum.adVarWChar)
        ' The result is True on every path that completes; a failing append raises an exception
        ' instead, which the caller's Finally passes on after closing the connection.
        Return True
    End Function

    ''' <summary>
    ''' Ends new-field mode: clears and reloads Objekte, shows the row buttons again and hides the
    ''' save button.
    ''' </summary>
    Private Sub Feldangelegt()
        Me.neueROW = False
        Me.TerminplanerDataSet.Tables("Objekte").Clear()
        TabellenLaden()
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("aktiv").Hidden = False
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("löschen").Hidden = False
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("OK").Hidden = False
        Me.FeldGrid.DisplayLayout.Bands(0).Columns("speichern").Hidden = True
    End Sub

    ''' <summary>
    ''' Enters new-field mode and hides the row actions, which only make sense for fields that
    ''' already exist in the database.
    ''' </summary>
    Private Sub FeldGrid_BeforeRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowInsertEventArgs) Handles FeldGrid.BeforeRowInsert
        Me.neueROW = True
        e.Band.Columns("aktiv").Hidden = True
        e.Band.Columns("löschen").Hidden = True
        e.Band.Columns("OK").Hidden = True
    End Sub

    Private Sub FeldGrid_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles FeldGrid.AfterRowInsert
        ' A new row starts as "neues Feld" with edit True, so it can later be deleted and its
        ' visibility changed; red marks the cells still to be filled in.
        e.Row.Cells("Feldname").Value = "neues Feld"
        e.Row.Cells("edit").Value = True
        e.Row.Cells("Beschriftung1").Appearance.BackColor = Color.Red
        e.Row.Cells("Beschriftung2").Appearance.BackColor = Color.Red
        e.Row.Cells("anzeigen").Appearance.BackColor = Color.Red
        e.Row.Cells("anzeigen1").Appearance.BackColor = Color.Red
        e.Row.Cells("Textausrichtung").Appearance.BackColor = Color.Red
    End Sub

    Private Sub TabellenFelder_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Every close of the form sets the dialog result to OK, however the form is closed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
