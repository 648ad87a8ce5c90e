Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Termin_und_Aufgabenplaner
Imports Infragistics.Win.UltraWinSchedule
Imports DevExpress.XtraScheduler.iCalendar
Imports DevExpress.XtraScheduler

''' <summary>
''' Form that copies the content of an old planner database into a new one. The user picks both
''' database files. The old tables are filled and bound to UltraCalendarInfo1. Each target table in
''' TerminplanerDataSetNeu is then emptied and refilled in a fixed order, so that lookups by ID find
''' rows already written.
''' </summary>
Public Class Konvertierer

    ''' <summary>
    ''' Folder for the temporary .ics files, set in Konvertierer_Load from the roaming application
    ''' data folder plus appdataPfad. Termine writes one file per appointment here, so the folder
    ''' must already exist, because a FileStream in Create mode makes no directories.
    ''' </summary>
    Public appData As String
    Public appdataPfad As String = "\-DorneRio- Software\Terminplaner\"

    ''' <summary>
    ''' Prefix of every OLE DB connection string. The path of the old or new database is appended
    ''' directly, so each path must be the complete path of the database file.
    ''' </summary>
    Public Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Public sPath As String
    Public DatenbankNeu As String = Nothing
    Public DatenbankPfad As String = Nothing
    Public Intervall As String
    Public GroupFarbe As String
    Public EStart As String
    Public EStunden As String
    ''' <summary>
    ''' The default of 30000 is overwritten in Einstellungen by the stored settings and divided by
    ''' 1000 before it is written, so the default alone would give 30.
    ''' </summary>
    Public SynTime As Integer = 30000
    Public _EinstellungenInfo As EinstellungenInfo = Nothing
    Public Worktage As String
    Public _Benutzer As String
    Public _Passwort As String
    Public Anmeldung As Boolean = False
    Public KalenderTitel As String = String.Empty

    ''' <summary>
    ''' Holds the appointment produced by the current iCalendar import. Termine resets it to Nothing
    ''' before each import and importer_AppointmentImported sets it, so it stays Nothing when an
    ''' import fails or yields nothing.
    ''' </summary>
    Public NeuApp As DevExpress.XtraScheduler.Appointment

    ''' <summary>
    ''' Knopf für die neue Datenbank
    ''' </summary>
    Private Sub ButtonneueD_Click(sender As Object, e As EventArgs) Handles ButtonneueD.Click
        ' The dialog result is not checked, so after Cancel the label takes whatever FileName the
        ' dialog still holds, possibly an empty string.
        OpenFileDialogNeu.ShowDialog()
        LabelNeu.Text = OpenFileDialogNeu.FileName
        LabelInfo.Text = ""
    End Sub

    ''' <summary>
    ''' Knopf für die alte Datenbank
    ''' </summary>
    Private Sub ButtonalteD_Click(sender As Object, e As EventArgs) Handles ButtonalteD.Click
        OpenFileDialogalt.ShowDialog()
        Labelalt.Text = OpenFileDialogalt.FileName
        LabelInfo.Text = ""
    End Sub

    ''' <summary>
    ''' Handles the text of both labels. The convert button is only ever enabled here, once both
    ''' labels hold some text; whether the files exist is checked later in ButtonKonvert_Click.
    ''' </summary>
    Private Sub LabelNeu_TextChanged(sender As Object, e As EventArgs) Handles LabelNeu.TextChanged, Labelalt.TextChanged
        If LabelNeu.Text.Length > 0 And Labelalt.Text.Length > 0 Then
            ButtonKonvert.Enabled = True
        End If
    End Sub

    Private Sub ButtonKonvert_Click(sender As Object, e As EventArgs) Handles ButtonKonvert.Click
        ' And evaluates both calls, so both paths are always checked. The conversion starts only
        ' when both files exist; otherwise the button is disabled until a label changes again.
        If prüfen(LabelNeu.Text) And prüfen(Labelalt.Text) Then
            Konvertieren()
        Else
            LabelInfo.Text = "bei der Überprüfung der Pfade und Dateien ist ein Fehler aufgetreten."
            ButtonKonvert.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Prüfen, ob die beiden Pfaden stimmen!
    ''' </summary>
    Public Function prüfen(ByVal MyFile As String) As Boolean
        ' Checks only that the file exists, not that it is a database of the expected layout.
        Return System.IO.File.Exists(MyFile)
    End Function


    ''' <summary>
    ''' Die Konvertierung beginnt hier
    ''' </summary>
    Private Sub Konvertieren()
        ' The buttons are disabled for the whole run and not enabled again; Termine closes the
        ' form at the end.
        ButtonKonvert.Enabled = False
        ButtonneueD.Enabled = False
        ButtonalteD.Enabled = False
        DatenbankNeu = LabelNeu.Text
        DatenbankPfad = Labelalt.Text
        ' Must run first: it sets the connection strings, fills the old tables and binds the
        ' calendar, and every later step reads from these.
        Datenbanken_Laden()
        ' The order of the steps below matters. Kategorien must be written before Teilnehmer looks
        ' categories up, Teilnehmer before Aufgaben and Termine look persons up, and GebuchtAls
        ' and Terminarten before Termine maps status and type keys.
        Lade("beginne mit den Einstellungen...")
        Application.DoEvents()
        'Einstellungen konvertieren
        Einstellungen()
        Application.DoEvents()
        Lade("kopiere die Adressen...")
        Application.DoEvents()
        'Adressen konvertieren
        Adressen()
        Application.DoEvents()
        Lade("kopiere die Kategorien...")
        Application.DoEvents()
        'Kategorien kopieren
        Kategorien()
        Application.DoEvents()
        Lade("kopiere die Gebucht als...")
        Application.DoEvents()
        'gebucht als kopieren
        GebuchtAls()
        Application.DoEvents()
        Lade("kopiere die Terminarten...")
        Application.DoEvents()
        'Terminarten kopieren
        Terminarten()
        Application.DoEvents()
        Lade("kopiere die Feiertage...")
        Application.DoEvents()
        'Feiertage konvertieren
        Feiertage()
        Application.DoEvents()
        Lade("kopiere die Teilnehmer...")
        Application.DoEvents()
        'Teilnehmer kopieren
        Teilnehmer()
        Application.DoEvents()
        Lade("kopiere die Aufgaben...")
        Application.DoEvents()
        'Aufgaben kopieren
        Aufgaben()
        Application.DoEvents()
        Lade("konvertiere die Termine...")
        Application.DoEvents()
        'Termine kopieren
        Termine()
        Application.DoEvents()
    End Sub

    Private Sub Lade(_Text As String)
        ' DoEvents lets the form repaint the label during the long run, since all work happens on
        ' the UI thread.
        LabelInfo.Text = _Text
        Application.DoEvents()
    End Sub

    Private Sub Einstellungen()
        Dim newEinstellungen As TerminplanerDataSetNeu.EinstellungenRow
        'Einstellungen
        EinstellungenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        ' Fill, then Delete on each row, then Update removes every existing settings row from the
        ' new database, so afterwards only the row added at the end exists.
        EinstellungenTableNeu.Fill(Me.TerminplanerDataSetNeu.Einstellungen)
        For Each zeile As TerminplanerDataSetNeu.EinstellungenRow In Me.TerminplanerDataSetNeu.Einstellungen.Rows
            zeile.Delete()
        Next
        EinstellungenTableNeu.Update(Me.TerminplanerDataSetNeu.Einstellungen)
        newEinstellungen = Me.TerminplanerDataSetNeu.Einstellungen.NewRow
        ' Reads the first settings row of the old database; an empty table throws here.
        Dim alteEinstellungen As TerminplanerDataSet.EinstellungenRow = Me.TerminplanerDataSet.Einstellungen.Rows.Item(0)
        Intervall = alteEinstellungen.intervall
        EStart = alteEinstellungen.start
        EStunden = alteEinstellungen.stunden
        ' The serialized settings come from column alledaten of the first item in
        ' EinstellungenBindingSource and are turned back into an EinstellungenInfo by
        ' ByteArrayToObject.
        Dim _Einstellungen As EinstellungenInfo = ByteArrayToObject(EinstellungenBindingSource.Item(0)("alledaten"))
        _Benutzer = _Einstellungen.Benutzer
        _Passwort = _Einstellungen.Passwort
        Worktage = _Einstellungen.Arbeitstage
        Anmeldung = _Einstellungen.Anmeldung
        KalenderTitel = _Einstellungen.Titel
        SynTime = _Einstellungen.SynTime
        newEinstellungen.intervall = Intervall
        ' Builds a time on a fixed day from the start hour. With EStart "8" and EStunden "9", the
        ' work time is 8:00 to 17:00 and the display range 7:00 to 18:00. An hour outside 0 to 23
        ' throws.
        Dim date1 As DateTime = New System.DateTime(2023, 2, 1, EStart, 0, 0)
        newEinstellungen.Arbeitstart = date1
        newEinstellungen.Arbeitende = date1.AddHours(EStunden)
        newEinstellungen.AnzeigeStart = date1.AddHours(-1)
        newEinstellungen.AnzeigeEnde = newEinstellungen.Arbeitende.AddHours(1)
        ' Worktage is read as one character per day starting on Monday, with position 6 for
        ' Sunday. The list is reordered to start on Sunday, so bit c stands for day c of that
        ' order. A string shorter than seven characters throws.
        Dim weekday As New ArrayList
        weekday.Add(Worktage.Substring(6, 1)) 'Sonntag
        weekday.Add(Worktage.Substring(0, 1))
        weekday.Add(Worktage.Substring(1, 1))
        weekday.Add(Worktage.Substring(2, 1))
        weekday.Add(Worktage.Substring(3, 1))
        weekday.Add(Worktage.Substring(4, 1))
        weekday.Add(Worktage.Substring(5, 1))
        Dim _UserWochenTage As Integer = 0
        ' A day counts as a work day when its character equals 1. Example: Worktage "1111100"
        ' gives Sunday 0, Monday to Friday 1 and Saturday 0, so bits 1 to 5 are set and weekdays
        ' becomes 2+4+8+16+32 = 62.
        For c As Integer = 0 To weekday.Count - 1
            If weekday.Item(c) = 1 Then
                _UserWochenTage = _UserWochenTage Or (1 << c)
            End If
        Next
        newEinstellungen.weekdays = _UserWochenTage
        newEinstellungen.synctime = SynTime / 1000
        newEinstellungen.kalendername = KalenderTitel
        newEinstellungen.bilderzeigen = True
        ' A fixed value, not taken from the old settings.
        newEinstellungen.UserZahl = 4
        Me.TerminplanerDataSetNeu.Einstellungen.AddEinstellungenRow(newEinstellungen)
        EinstellungenTableNeu.Update(Me.TerminplanerDataSetNeu.Einstellungen)
    End Sub

    Private Sub Adressen()
        Dim _NeueAdressen As TerminplanerDataSetNeu.AdressenRow
        Dim _DatenbankZahl As Integer
        'Adressen
        AdressenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        ' The same emptying pattern as the other steps: every row of the new Adressen table is
        ' deleted in the database before copying, so a second run does not duplicate addresses.
        AdressenTableNeu.Fill(Me.TerminplanerDataSetNeu.Adressen)
        For Each zeile As TerminplanerDataSetNeu.AdressenRow In Me.TerminplanerDataSetNeu.Adressen.Rows
            zeile.Delete()
        Next
        AdressenTableNeu.Update(Me.TerminplanerDataSetNeu.Adressen)
        ' Counter shown to the user, counting down as each address is copied.
        _DatenbankZahl = Me.TerminplanerDataSet.Adressen.Rows.Count
        For Each zeile As DataRow In Me.TerminplanerDataSet.Adressen.Rows
            Lade("Lade " & _DatenbankZahl & " Adressen....")
            Application.DoEvents()

            _NeueAdressen = Me.TerminplanerDataSetNeu.Adressen.NewRow
            ' Each column is copied only when the old value is not DBNull, so an empty field keeps
            ' the new row's default.
            If FieldValue(zeile, "Bemerkung") Then
                _NeueAdressen.Bemerkung = zeile("Bemerkung")
            End If
            If FieldValue(zeile, "Anrede") Then
                _NeueAdressen.Anrede = zeile("Anrede")
            End If
            If FieldValue(zeile, "Firma") Then
                _NeueAdressen.Firma = zeile("Firma")
            End If
            If FieldValue(zeile, "Vorname") Then
                _NeueAdressen.Vorname = zeile("Vorname")
            End If
            If FieldValue(zeile, "Nachname") Then
                _NeueAdressen.Nachname = zeile("Nachname")
            End If
            If FieldValue(zeile, "Strasse") Then
                _NeueAdressen.Strasse = zeile("Strasse")
            End If
            If FieldValue(zeile, "PLZOrt") Then
                _NeueAdressen.PLZOrt = zeile("PLZOrt")
            End If
            If FieldValue(zeile, "Ort") Then
                _NeueAdressen.Ort = zeile("Ort")
            End If
            If FieldValue(zeile, "TelefonZentrale") Then
                _NeueAdressen.TelefonZentrale = zeile("TelefonZentrale")
            End If
            If FieldValue(zeile, "TelefonDurchwahl") Then
                _NeueAdressen.TelefonDurchwahl = zeile("TelefonDurchwahl")
            End If
            If FieldValue(zeile, "Mobil") Then
                _NeueAdressen.Mobil = zeile("Mobil")
            End If
            If FieldValue(zeile, "Kontonummer") Then
                _NeueAdressen.Kontonummer = zeile("Kontonummer")
            End If
            If FieldValue(zeile, "Bank") Then
                _NeueAdressen.Bank = zeile("Bank")
            End If
            If FieldValue(zeile, "EMail") Then
                _NeueAdressen.EMail = zeile("EMail")
            End If
            If FieldValue(zeile, "Anlagedatum") Then
                _NeueAdressen.Anlagedatum = zeile("Anlagedatum")
            End If
            If FieldValue(zeile, "WWWAdresse") Then
                _NeueAdressen.WWWAdresse = zeile("WWWAdresse")
            End If
            If FieldValue(zeile, "Rubrik") Then
                _NeueAdressen.Rubrik = zeile("Rubrik")
            End If
            ' KDNR is the only column given a value when it is empty: "0".
            If FieldValue(zeile, "KDNR") Then
                _NeueAdressen.KDNR = zeile("KDNR")
            Else
                _NeueAdressen.KDNR = "0"
            End If
            Me.TerminplanerDataSetNeu.Adressen.Rows.Add(_NeueAdressen)
            _DatenbankZahl -= 1
        Next
        ' All new addresses are sent to the database in one Update after the loop.
        AdressenTableNeu.Update(Me.TerminplanerDataSetNeu.Adressen)
    End Sub

    Private Sub Aufgaben()
        Dim _NeueAufgaben As TerminplanerDataSetNeu.AufgabenRow
        Dim _DatenbankZahl As Integer

        'Aufgaben
        AufgabenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        AufgabenTableNeu.Fill(Me.TerminplanerDataSetNeu.Aufgaben)
        For Each zeile As TerminplanerDataSetNeu.AufgabenRow In Me.TerminplanerDataSetNeu.Aufgaben.Rows
            zeile.Delete()
        Next
        AufgabenTableNeu.Update(Me.TerminplanerDataSetNeu.Aufgaben)

        ' The count shown comes from the Aufgaben table, while the loop walks the notes of
        ' UltraCalendarInfo1, which Datenbanken_Laden bound to that same table.
        _DatenbankZahl = Me.TerminplanerDataSet.Aufgaben.Rows.Count

        For Each Note As Note In UltraCalendarInfo1.Notes
            Lade("Lade " & _DatenbankZahl & " Aufgaben....")
            Application.DoEvents()
            _NeueAufgaben = Me.TerminplanerDataSetNeu.Aufgaben.NewRow
            _NeueAufgaben.Datum = Note.Date
            _NeueAufgaben.Notiz = Note.Text
            ' The owner name is mapped to its ID in the new Personen table. The result is 0 when
            ' no person of that name exists, so Teilnehmer must have run first.
            _NeueAufgaben.Wer = GetPerson(Note.Owner.Name)
            ' A struck-through note counts as done. A dark green background marks task type 2;
            ' every other colour gives type 1.
            If Note.Appearance.FontData.Strikeout = Infragistics.Win.DefaultableBoolean.True Then
                _NeueAufgaben.Erledigt = True
            Else
                _NeueAufgaben.Erledigt = False
            End If
            If Note.Appearance.BackColor = Color.DarkGreen Then
                _NeueAufgaben.AufgabenTyp = 2
            Else
                _NeueAufgaben.AufgabenTyp = 1
            End If
            Me.TerminplanerDataSetNeu.Aufgaben.Rows.Add(_NeueAufgaben)
            _DatenbankZahl -= 1
        Next
        AufgabenTableNeu.Update(Me.TerminplanerDataSetNeu.Aufgaben)
    End Sub

    Private Sub Teilnehmer()
        Dim _NeuePerson As TerminplanerDataSetNeu.PersonenRow
        'Personen

        PersonenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        PersonenTableNeu.Fill(Me.TerminplanerDataSetNeu.Personen)
        For Each zeile As TerminplanerDataSetNeu.PersonenRow In Me.TerminplanerDataSetNeu.Personen.Rows
            zeile.Delete()
        Next

        PersonenTableNeu.Update(Me.TerminplanerDataSetNeu.Personen)

        ' The owners come from the calendar binding to the old Personen table. The category is
        ' looked up from the owner's EmailAddress value through GetKategorie, so Kategorien must
        ' have run first.
        For Each Own As Owner In UltraCalendarInfo1.Owners
            If Not Own.Key Is "{unassigned_owner}" Then
                _NeuePerson = Me.TerminplanerDataSetNeu.Personen.NewRow
                _NeuePerson.Kategorie = GetKategorie(Own.EmailAddress)
                _NeuePerson.Person = Own.Name
                _NeuePerson.sichtbar = Own.Visible
                ' The colour is stored as its ARGB integer.
                _NeuePerson.Farbe = Own.HeaderAppearance.BackColor.ToArgb
                _NeuePerson.gesperrt = Own.Locked
                _NeuePerson.imurlaupsplaner = Own.AppointmentActionsEnabledResolved
                _NeuePerson.GoogleSyn = (Own.Tag)
                Me.TerminplanerDataSetNeu.Personen.Rows.Add(_NeuePerson)
            End If
        Next

        PersonenTableNeu.Update(Me.TerminplanerDataSetNeu.Personen)
        ' Reloads the table from the new database, so GetPerson later compares against the persons
        ' as stored there.
        PersonenTableNeu.Fill(Me.TerminplanerDataSetNeu.Personen)
    End Sub


    Private Sub Kategorien()
        Dim _kategorieNeu As TerminplanerDataSetNeu.KategorieRow
        'Kategorien
        KategorieTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        KategorieTableNeu.Fill(Me.TerminplanerDataSetNeu.Kategorie)
        For Each zeile As TerminplanerDataSetNeu.KategorieRow In Me.TerminplanerDataSetNeu.Kategorie.Rows
            zeile.Delete()
        Next
        KategorieTableNeu.Update(Me.TerminplanerDataSetNeu.Kategorie)
        ' Only the category name is copied; the new rows get their IDs in the new database.
        For Each zeile As TerminplanerDataSet.KategorieRow In Me.TerminplanerDataSet.Kategorie.Rows
            _kategorieNeu = Me.TerminplanerDataSetNeu.Kategorie.NewRow
            _kategorieNeu.Kategorie = zeile.Kategorie
            Me.TerminplanerDataSetNeu.Kategorie.Rows.Add(_kategorieNeu)
        Next
        KategorieTableNeu.Update(Me.TerminplanerDataSetNeu.Kategorie)
        ' Reloaded so GetKategorie sees the stored rows and their IDs.
        KategorieTableNeu.Fill(Me.TerminplanerDataSetNeu.Kategorie)
    End Sub


    Private Sub GebuchtAls()
        Dim _gebuchtalsNeu As TerminplanerDataSetNeu.GebuchtalsRow
        'gebucht als
        GebuchtalsTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        GebuchtalsTableNeu.Fill(Me.TerminplanerDataSetNeu.Gebuchtals)
        For Each zeile As TerminplanerDataSetNeu.GebuchtalsRow In Me.TerminplanerDataSetNeu.Gebuchtals.Rows
            zeile.Delete()
        Next
        GebuchtalsTableNeu.Update(Me.TerminplanerDataSetNeu.Gebuchtals)
        For Each zeile As TerminplanerDataSet.GebuchtalsRow In Me.TerminplanerDataSet.Gebuchtals.Rows
            _gebuchtalsNeu = Me.TerminplanerDataSetNeu.Gebuchtals.NewRow
            _gebuchtalsNeu.gebucht = zeile.gebucht
            ' farbe is the value GetGebucht later matches against the appointment bar colours.
            _gebuchtalsNeu.farbe = zeile.farbe
            Me.TerminplanerDataSetNeu.Gebuchtals.Rows.Add(_gebuchtalsNeu)
        Next
        GebuchtalsTableNeu.Update(Me.TerminplanerDataSetNeu.Gebuchtals)
        ' Reloaded so GetGebucht in Termine finds the stored rows and their IDs.
        GebuchtalsTableNeu.Fill(Me.TerminplanerDataSetNeu.Gebuchtals)
    End Sub

    Private Sub Terminarten()
        Dim _TerminartenNeu As TerminplanerDataSetNeu.TerminartenRow
        TerminartenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        TerminartenTableNeu.Fill(Me.TerminplanerDataSetNeu.Terminarten)
        For Each zeile As TerminplanerDataSetNeu.TerminartenRow In Me.TerminplanerDataSetNeu.Terminarten.Rows
            zeile.Delete()
        Next
        TerminartenTableNeu.Update(Me.TerminplanerDataSetNeu.Terminarten)
        For Each zeile As TerminplanerDataSet.TerminartenRow In Me.TerminplanerDataSet.Terminarten.Rows
            _TerminartenNeu = Me.TerminplanerDataSetNeu.Terminarten.NewRow
            _TerminartenNeu.Art = zeile.Art
            _TerminartenNeu.Color = zeile.Color
            _TerminartenNeu.Dauer = zeile.Dauer
            Me.TerminplanerDataSetNeu.Terminarten.Rows.Add(_TerminartenNeu)
        Next
        TerminartenTableNeu.Update(Me.TerminplanerDataSetNeu.Terminarten)
        ' Reloaded so GetArten in Reste_Eintragen finds the stored rows and their IDs.
        TerminartenTableNeu.Fill(Me.TerminplanerDataSetNeu.Terminarten)
    End Sub

    Private Sub Feiertage()
        Dim _NeueFeiertage As TerminplanerDataSetNeu.FeiertageRow

        FeiertageTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        FeiertageTableNeu.Fill(Me.TerminplanerDataSetNeu.Feiertage)
        For Each zeile As TerminplanerDataSetNeu.FeiertageRow In Me.TerminplanerDataSetNeu.Feiertage.Rows
            zeile.Delete()
        Next

        FeiertageTableNeu.Update(Me.TerminplanerDataSetNeu.Feiertage)
        ' Feiertageeintragen clears the old Feiertage table and reloads it from Feiertage.xml
        ' beside the old database. Without that file the table stays empty and no holidays are
        ' copied.
        Feiertageeintragen()
        For Each zeile As TerminplanerDataSet.FeiertageRow In Me.TerminplanerDataSet.Feiertage.Rows
            _NeueFeiertage = Me.TerminplanerDataSetNeu.Feiertage.NewRow
            _NeueFeiertage.Datum = zeile.Datum
            ' The old column Was holds the name of the holiday.
            _NeueFeiertage.Feiertag = zeile.Was

            Me.TerminplanerDataSetNeu.Feiertage.Rows.Add(_NeueFeiertage)
        Next
        FeiertageTableNeu.Update(Me.TerminplanerDataSetNeu.Feiertage)
    End Sub

    Private Sub Termine()
        Dim _termineNeu As TerminplanerDataSetNeu.TermineRow
        Dim _TerminZahl As Integer

        'Termine
        TermineTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        TermineTableNeu.Fill(Me.TerminplanerDataSetNeu.Termine)
        For Each zeile As TerminplanerDataSetNeu.TermineRow In Me.TerminplanerDataSetNeu.Termine.Rows
            zeile.Delete()
        Next
        TermineTableNeu.Update(Me.TerminplanerDataSetNeu.Termine)
        ' This count is shown as progress and also names each temporary file, so each appointment
        ' gets its own file name during the run.
        _TerminZahl = Me.TerminplanerDataSet.Termine.Rows.Count

        ' jeden Termin über eine iCalendar-Datei übertragen
        For Each App As Infragistics.Win.UltraWinSchedule.Appointment In UltraCalendarInfo1.Appointments
            Lade("Konvertiere " & _TerminZahl & " Termine....")
            Application.DoEvents()

            ' Each old appointment is written as an .ics file and read back by the DevExpress
            ' importer into SchedulerDataStorage2, which carries over the fields both formats
            ' share.
            Dim Stream As New FileStream(appData & "\" & _TerminZahl & ".ics", FileMode.Create, FileAccess.Write, FileShare.None)
            UltraCalendarInfo.ExportICalendar(App, Stream)
            Stream.Close()

            ' Reset so that a failed import is not mistaken for the previous appointment.
            NeuApp = Nothing
            Try
                Dim importer = New iCalendarImporter(Me.SchedulerDataStorage2)
                ' A new importer and handler are created per appointment. The handler stores the
                ' imported appointment in NeuApp, or the last one if a file yields several.
                AddHandler importer.AppointmentImported, AddressOf importer_AppointmentImported
                importer.Import(appData & "\" & _TerminZahl & ".ics")
            Catch ex As Exception
                MessageBox.Show($"Der Termin am {App.StartDateTime} mit dem Betreff {App.Subject} kann nicht konvertiert werden, er hat einen Fehler", "Fehlerhafter Termin", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The fields that the iCalendar round trip does not carry are added only when an
            ' appointment was actually imported.
            If NeuApp IsNot Nothing Then
                Reste_Eintragen(App)
            End If
            Application.DoEvents()
            ' The temporary file is deleted in every case, also after a failed import.
            File.Delete(appData & "\" & _TerminZahl & ".ics")
            _TerminZahl -= 1
        Next

        Lade("Fertig - jetzt werden die Termine gespeichert..... ")
        Application.DoEvents()
        ' Only TerminplanerDataSetNeu.Termine is written here. The form closes after the message,
        ' so this is the last step of the run.
        TermineTableNeu.Update(Me.TerminplanerDataSetNeu.Termine)

        MessageBox.Show("Alles erledigt, Sie können nun die Datenbank im neuen Terminplaner benutzen", "FERTIG!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills NeuApp with the old appointment's data that the iCalendar file does not hold; NeuApp
    ''' must not be Nothing when this is called.
    ''' </summary>
    Private Sub Reste_Eintragen(_App As Infragistics.Win.UltraWinSchedule.Appointment)
        Dim _Info As ExtendedAppointmentInfo = Nothing
        If Not _App.Tag Is Nothing Then
            'ExtendedAppointmentInfo finden
            If _App.Tag.GetType Is GetType(ExtendedAppointmentInfo) Then
                _Info = _App.Tag
                NeuApp.CustomFields("Strasse") = _Info.Strasse
                NeuApp.CustomFields("Firma") = _Info.AName
                ' The type name is mapped to the ID of the new Terminarten row, or 0 when no row
                ' has that name.
                NeuApp.LabelKey = GetArten(_Info.ArtTermin)
                NeuApp.CustomFields("VonAngelegt") = GetPerson(_Info.PersonWer)
                NeuApp.CustomFields("Telefon") = _Info.Telefon
            End If
        End If

        NeuApp.AllDay = _App.AllDayEvent
        NeuApp.ResourceId = GetPerson(_App.Owner.Name)
        NeuApp.CustomFields("Datakey") = _App.DataKey
        ' The ARGB integer of the bar colour is passed as text and compared with the farbe column.
        ' For example, -16711936 matches only a row whose farbe reads "-16711936"; when none
        ' matches, the result is 0.
        NeuApp.StatusKey = GetGebucht(_App.BarColor.ToArgb)
        NeuApp.CustomFields("TerminTyp") = 0
        NeuApp.Subject = _App.Subject
        ' An old appointment that shows an image is taken as done; otherwise Erledigt is left
        ' unset.
        If Not _App.Appearance.Image Is Nothing Then
            NeuApp.CustomFields("Erledigt") = True
        End If
    End Sub

    ''' <summary>
    ''' Called by the importer for each imported appointment; see NeuApp.
    ''' </summary>
    Private Sub importer_AppointmentImported(sender As Object, e As AppointmentImportedEventArgs)
        NeuApp = e.Appointment
    End Sub

    ''' <summary>
    ''' Linear search in the new Kategorie table. Returns the ID of the first row with that name, or
    ''' 0 when none matches, including when the table is empty.
    ''' </summary>
    Public Function GetKategorie(Kategorie As String) As Integer
        For Each zeile As TerminplanerDataSetNeu.KategorieRow In Me.TerminplanerDataSetNeu.Kategorie.Rows
            If zeile.Kategorie = Kategorie Then
                Return zeile.ID
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Same search pattern as GetKategorie, matching on the farbe column.
    ''' </summary>
    Public Function GetGebucht(Farbe As String) As Integer
        For Each zeile As TerminplanerDataSetNeu.GebuchtalsRow In Me.TerminplanerDataSetNeu.Gebuchtals.Rows
            If zeile.farbe = Farbe Then
                Return zeile.ID
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Same search pattern, matching on the type name in Art.
    ''' </summary>
    Public Function GetArten(Art As String) As Integer
        For Each zeile As TerminplanerDataSetNeu.TerminartenRow In Me.TerminplanerDataSetNeu.Terminarten.Rows
            If zeile.Art = Art Then
                Return zeile.ID
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Same search pattern, matching on the person name.
    ''' </summary>
    Public Function GetPerson(Person As String) As Integer
        For Each zeile As TerminplanerDataSetNeu.PersonenRow In Me.TerminplanerDataSetNeu.Personen.Rows
            If zeile.Person = Person Then
                Return zeile.ID
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Alle Feiertage in den Kalender eintragen, so das sie angezeigt werden.
    ''' </summary>
    Friend Sub Feiertageeintragen()
        ' Both the calendar holidays and the old Feiertage table are cleared first, so a repeated
        ' call does not add them twice.
        UltraCalendarInfo1.Holidays.Clear()
        Me.TerminplanerDataSet.Feiertage.Clear()
        'Importverzeichnis bestimmen
        sPath = System.IO.Path.GetDirectoryName(DatenbankPfad)
        'Datei verfügbar?
        If System.IO.File.Exists(sPath & "\" & "Feiertage.xml") Then
            'Wenn ja laden
            Me.TerminplanerDataSet.Feiertage.ReadXml(sPath & "\" & "Feiertage.xml")
        End If
        'Durchlaufen
        For Each feiertag As TerminplanerDataSet.FeiertageRow In Me.TerminplanerDataSet.Feiertage.Rows
            'An Tabelle übergeben
            Dim _pHoliday As Infragistics.Win.UltraWinSchedule.Holiday
            ' The date is reduced to its date part by going through its short string form and
            ' back.
            _pHoliday = UltraCalendarInfo1.Holidays.Add(CDate(feiertag.Datum.ToShortDateString), feiertag.Was)
            _pHoliday.Appearance.BackColor = Color.FromArgb(feiertag.Farbe)
            ' Tage and Farbe from each XML row set the span and colour of the holiday.
            _pHoliday.NumberOfDays = feiertag.Tage
            _pHoliday.Name = feiertag.Was
        Next
    End Sub

    ''' <summary>
    ''' The old adapters point to DatenbankPfad and the new ones to DatenbankNeu. The Feiertage
    ''' table is not filled here; Feiertageeintragen reads it from XML.
    ''' </summary>
    Private Sub Datenbanken_Laden()
        Me.TermineTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad
        Me.EinstellungenTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad
        Me.PersonenTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad
        Me.TerminartenTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad
        Me.AufgabenTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad
        Me.KategorieTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad
        Me.GebuchtalsTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad
        Me.AdressenTableAdapter.Connection.ConnectionString = Provider & DatenbankPfad

        TermineTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        EinstellungenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        PersonenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        TerminartenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        AufgabenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        KategorieTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        GebuchtalsTableNeu.Connection.ConnectionString = Provider & DatenbankNeu
        AdressenTableNeu.Connection.ConnectionString = Provider & DatenbankNeu

        'Datentabellen laden
        Lade("Lade Termine aus alter Datenbank....")
        Application.DoEvents()
        Me.TermineTableAdapter.Fill(Me.TerminplanerDataSet.Termine)
        Lade("Lade Terminarten aus alter Datenbank....")
        Application.DoEvents()
        Me.TerminartenTableAdapter.Fill(Me.TerminplanerDataSet.Terminarten)
        Lade("Lade Personen aus alter Datenbank....")
        Application.DoEvents()
        Me.PersonenTableAdapter.Fill(Me.TerminplanerDataSet.Personen)
        Lade("Lade Kategorie aus alter Datenbank....")
        Application.DoEvents()
        Me.KategorieTableAdapter.Fill(Me.TerminplanerDataSet.Kategorie)
        Lade("Lade Gebuchtals aus alter Datenbank....")
        Application.DoEvents()
        Me.GebuchtalsTableAdapter.Fill(Me.TerminplanerDataSet.Gebuchtals)
        Lade("Lade Einstellungen aus alter Datenbank....")
        Application.DoEvents()
        Me.EinstellungenTableAdapter.Fill(Me.TerminplanerDataSet.Einstellungen)
        Lade("Lade Aufgaben aus alter Datenbank....")
        Application.DoEvents()
        Me.AufgabenTableAdapter.Fill(Me.TerminplanerDataSet.Aufgaben)
        Lade("Lade Adressen aus alter Datenbank....")
        Application.DoEvents()
        Me.AdressenTableAdapter.Fill(Me.TerminplanerDataSet.Adressen)


        ' The bindings are set after the Fill calls, so the calendar's Appointments, Owners and
        ' Notes hold the old rows that Termine, Teilnehmer and Aufgaben walk.
        UltraCalendarInfo1.DataBindingsForAppointments.SetDataBinding(Me.TerminplanerDataSet, "Termine")
        UltraCalendarInfo1.DataBindingsForAppointments.BindingContextControl = Me

        UltraCalendarInfo1.DataBindingsForOwners.SetDataBinding(Me.TerminplanerDataSet, "Personen")
        UltraCalendarInfo1.DataBindingsForOwners.BindingContextControl = Me

        UltraCalendarInfo1.DataBindingsForNotes.SetDataBinding(Me.TerminplanerDataSet, "Aufgaben")
        UltraCalendarInfo1.DataBindingsForNotes.BindingContextControl = Me

    End Sub

    Private Sub Konvertierer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' appdataPfad begins with a backslash, so it is joined without adding a separator.
        appData = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & appdataPfad
    End Sub

    ''' <summary>
    ''' Prüft, ob Datensatz gefüllt.
    ''' </summary>
    Public Function FieldValue(ByVal row As DataRow, ByVal fieldName As String) As Boolean
        ' Names shorter than three characters always count as empty; every name used in Adressen
        ' has at least three. A column name missing from the row throws.
        If fieldName.Length < 3 Then
            Return False
        End If
        If Not System.DBNull.Value.Equals(row(fieldName)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Writes the bytes into a memory stream, rewinds to the start and deserializes with
    ''' BinaryFormatter; the caller converts the result to its type. An empty or malformed array
    ''' throws.
    ''' </summary>
    Public Function ByteArrayToObject(ByVal arrBytes() As Byte) As Object
        Using memStream As New MemoryStream
            Dim binForm As New BinaryFormatter
            memStream.Write(arrBytes, 0, arrBytes.Length)
            memStream.Seek(0, SeekOrigin.Begin)
            Return binForm.Deserialize(memStream)
        End Using
    End Function

End Class
