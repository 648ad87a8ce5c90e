Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinSchedule
Imports Konverter
Imports Mono.Data.Sqlite

' The converter as its user runs it: old and new database picked (the labels the file dialogs fill), "Konvertieren".
' The old database is made from schema/Terminplaner.sql, its blobs in the calendar stand-in's all-properties form.
Public Class KonvertiererTests
    Implements IDisposable

    ''' <summary>
    ''' All test files live in one GUID-named temp folder, removed in Dispose.
    ''' </summary>
    Private ReadOnly ordner As String = Path.Combine(Path.GetTempPath(), "konv" & Guid.NewGuid().ToString("N"))
    Private ReadOnly alt As String = Path.Combine(ordner, "Terminplaner.dornerio")
    Private ReadOnly neu As String = Path.Combine(ordner, "Terminplaner.ri11")
    Private form As Konvertierer

    Public Sub New()
        ' appData (für die .ics-Dateien) liegt unter dem Konfigurationsordner
        Directory.CreateDirectory(Path.Combine(ordner, "cfg"))
        ' Redirects ApplicationData on Unix into the test folder.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(ordner, "cfg"))
        ' Both databases are rebuilt from their schemas for each test instance.
        Schema(alt, "Terminplaner.sql")
        Schema(neu, "TerminplanerNeu.sql")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        Directory.Delete(ordner, True)
        ' On Unix a backslash is an ordinary character, so this names a file beside the folder,
        ' not inside it. Directory.Delete therefore leaves it behind.
        File.Delete(ordner & "\Feiertage.xml")
    End Sub

    Private Shared Sub Schema(datei As String, name As String)
        ' Walks up from the base directory until a schema folder holding the named file is found.
        Dim wurzel = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(wurzel, "schema", name))
            ' The trailing slash is trimmed first; otherwise GetDirectoryName would only strip the
            ' slash and the loop would stay on the same folder.
            wurzel = Path.GetDirectoryName(wurzel.TrimEnd("/"c))
        End While
        Sql(datei, File.ReadAllText(Path.Combine(wurzel, "schema", name)))
    End Sub

    ''' <summary>
    ''' Each value becomes one positional parameter, matched to the ? marks in order.
    ''' </summary>
    Private Shared Sub Sql(datei As String, text As String, ParamArray werte() As Object)
        Using cn As New SqliteConnection("Data Source=" & datei), cmd As New SqliteCommand(text, cn)
            cn.Open()
            For Each w In werte
                cmd.Parameters.Add(New SqliteParameter() With {.Value = w})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Queries always read the new database.
    ''' </summary>
    Private Function Abfrage(text As String) As DataTable
        Dim t As New DataTable
        Using cn As New SqliteConnection("Data Source=" & neu), da As New SqliteDataAdapter(text, cn)
            da.Fill(t)
        End Using
        Return t
    End Function

    ' The rows of a one-column query, joined by ";".
    Private Function Werte(text As String) As String
        ' Each row's first column is converted with CStr and the results are joined.
        Return String.Join(";", Abfrage(text).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
    End Function

    ''' <summary>
    ''' Serialises with BinaryFormatter; the result fills the alledaten column.
    ''' </summary>
    Private Shared Function Blob(o As Object) As Byte()
        Dim ms As New MemoryStream
        Call New BinaryFormatter().Serialize(ms, o)
        Return ms.ToArray()
    End Function

    ''' <summary>
    ''' Arbeitstage, SynTime and Titel travel inside the blob, while intervall is fixed at '15'. The
    ''' expected result "15|62|60|Praxis|1|4" shows SynTime 60000 arriving as synctime 60.
    ''' </summary>
    Private Sub Einstellungen(arbeitstage As String, start As String, stunden As String)
        Dim info As New Termin_und_Aufgabenplaner.EinstellungenInfo With {.Arbeitstage = arbeitstage, .SynTime = 60000, .Titel = "Praxis", .Benutzer = "anna"}
        Sql(alt, "INSERT INTO Einstellungen (intervall, start, stunden, groupfarbe, alledaten) VALUES ('15', ?, ?, '', ?)", start, stunden, Blob(info))
    End Sub

    ' Picks both files and presses the button; returns the message boxes' texts.
    Private Function Konvertieren(altPfad As String) As List(Of String)
        ' The paths go straight into the labels the file dialogs would fill.
        form = New Konvertierer()
        form.Show()
        form.Labelalt.Text = altPfad
        form.LabelNeu.Text = neu
        Return Formhilfe.Meldungen(Sub() form.ButtonKonvert.PerformClick())
    End Function

    <Fact>
    Public Sub Konvertieren_fuellt_die_neue_Datenbank()
        Einstellungen("1111100", "8", "9")
        Sql(alt, "INSERT INTO Adressen (Firma, Nachname, Anlagedatum, KDNR) VALUES ('Muster GmbH', 'Meier', '2020-03-04 00:00:00', '4711')")
        Sql(alt, "INSERT INTO Adressen (Vorname, Nachname) VALUES ('Eva', 'Schulz')")
        Sql(alt, "INSERT INTO Kategorie (Kategorie) VALUES ('Familie'), ('Arbeit')")
        Sql(alt, "INSERT INTO Gebuchtals (gebucht, farbe) VALUES ('frei', ?), ('belegt', ?)", Color.Green.ToArgb(), Color.Red.ToArgb())
        Sql(alt, "INSERT INTO Terminarten (Art, Color, Dauer) VALUES ('Besprechung', ?, 30), ('Kundenbesuch', ?, 60)", Color.Blue.ToArgb(), Color.Orange.ToArgb())
        ' Only the listed property paths are stored. The first person (Locked, actions off, Tag
        ' True, yellow header) must become gesperrt 1, imurlaupsplaner 0, GoogleSyn 1 and Farbe
        ' yellow. The second gives 0, 1, 0.
        Dim anna As New Owner("P1", "Anna") With {.Locked = True, .AppointmentActionsEnabled = DefaultableBoolean.False, .Tag = True}
        anna.HeaderAppearance.BackColor = Color.Yellow
        Dim bernd As New Owner("P2", "Bernd") With {.Tag = False}
        Dim pfade = {"HeaderAppearance.BackColor", "Locked", "AppointmentActionsEnabled", "Tag"}
        Sql(alt, "INSERT INTO Personen (Key, Person, ""E-Mail"", sichtbar, Allander) VALUES ('P1', 'Anna', 'Arbeit', 1, ?), ('P2', 'Bernd', 'Familie', 0, ?)",
            CalendarDataBinding.AllPropertiesBytes(anna, pfade), CalendarDataBinding.AllPropertiesBytes(bernd, pfade))
        ' Strikeout True marks a task done: it becomes Erledigt 1 and AufgabenTyp 2, while the
        ' open one gives 0 and 1.
        Dim erledigt As New Note()
        erledigt.Appearance.FontData.Strikeout = DefaultableBoolean.True
        erledigt.Appearance.BackColor = Color.DarkGreen
        Dim offen As New Note()
        offen.Appearance.BackColor = Color.Yellow
        pfade = {"Appearance.FontData.Strikeout", "Appearance.BackColor"}
        Sql(alt, "INSERT INTO Aufgaben (Date, Notiz, Owner, Alles) VALUES ('2024-05-02 00:00:00', 'Bericht schreiben', 'P1', ?), ('2024-05-03 00:00:00', 'Anrufen', 'P2', ?)",
            CalendarDataBinding.AllPropertiesBytes(erledigt, pfade), CalendarDataBinding.AllPropertiesBytes(offen, pfade))
        ' Builds the NumByte blob from bar colour, location, tag and image only.
        Dim termin = Function(farbe As Color, ort As String, etikett As Object, bild As Image)
                         Dim a As New Appointment(Date.Now, Date.Now) With {.BarColor = farbe, .Location = ort, .Tag = etikett}
                         a.Appearance.Image = bild
                         Return CalendarDataBinding.AllPropertiesBytes(a, "BarColor", "Location", "Tag", "Appearance.Image")
                     End Function
        Dim woche As New AppointmentRecurrence With {.PatternFrequency = RecurrencePatternFrequency.Weekly, .PatternDaysOfWeek = RecurrencePatternDaysOfWeek.Monday}
        Dim info As New GoogleSyn.ExtendedAppointmentInfo With {.ArtTermin = "Kundenbesuch", .PersonWer = "Anna", .Strasse = "Hauptstr. 1", .AName = "Muster GmbH", .Telefon = "0221 123"}
        ' Alarmint 15 with AlarmUni 0 must become TimeBeforeStart "00:15:00" in ReminderInfo.
        Const einfuegen = "INSERT INTO Termine (Uhrzeitvon, Uhrzeitbis, Was, Info, AlleTage, Datakey, Wer, RecByte, Alarm, Alarmint, AlarmUni, NumByte) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, 15, 0, ?)"
        ' TerminStatus follows BarColor: green matches 'frei' in Gebuchtals, red matches 'belegt'.
        ' Wer keys P1 and P2 become the new person IDs.
        Sql(alt, einfuegen, #2024-05-01#, #2024-05-02#, "Betriebsausflug", Nothing, True, #2024-04-01 10:00#, "P1", Nothing, False, termin(Color.Green, Nothing, Nothing, Nothing))
        Sql(alt, einfuegen, #2024-05-06 09:00#, #2024-05-06 10:00#, "Teamrunde", "Wochenplanung", False, #2024-04-01 11:00#, "P2",
            CalendarDataBinding.AllPropertiesBytes(woche, "PatternFrequency", "PatternDaysOfWeek"), True, termin(Color.Red, Nothing, Nothing, Nothing))
        ' The ExtendedAppointmentInfo tag supplies Terminart (Kundenbesuch's ID), vonAngelegt (the
        ' first person's ID), street, company and phone. The location goes to Ort.
        Sql(alt, einfuegen, #2024-05-07 14:00#, #2024-05-07 15:30#, "Kundentermin", Nothing, False, #2024-04-01 12:00#, "P2", Nothing, False, termin(Color.Red, "Köln", info, New Bitmap(4, 4)))
        ' Unter Mono prüft File.Exists den Namen mit "\", ReadXml liest ihn als URI mit "/": die Datei unter beiden Namen.
        Dim feiertage = "<TerminplanerDataSet xmlns=""http://tempuri.org/TerminplanerDataSet.xsd"">" &
            "<Feiertage><Datum>2024-12-25T00:00:00</Datum><Was>1. Weihnachtstag</Was><Farbe>-65536</Farbe><Tage>1</Tage></Feiertage>" &
            "<Feiertage><Datum>2024-10-03T00:00:00</Datum><Was>Tag der Einheit</Was><Farbe>-65536</Farbe><Tage>1</Tage></Feiertage></TerminplanerDataSet>"
        File.WriteAllText(ordner & "\Feiertage.xml", feiertage)
        File.WriteAllText(Path.Combine(ordner, "Feiertage.xml"), feiertage)
        ' The expected categories leave out this pre-existing row, so the conversion replaces the
        ' table's contents.
        Sql(neu, "INSERT INTO Kategorie (Kategorie) VALUES ('vorher')")

        Dim texte = Konvertieren(alt)

        Assert.Equal({"Alles erledigt, Sie können nun die Datenbank im neuen Terminplaner benutzen"}, texte.ToArray())
        ' A successful run disposes the form.
        Assert.True(form.IsDisposed)
        Dim e = Abfrage("SELECT * FROM Einstellungen").Rows
        Assert.Equal(1, e.Count)
        ' Times sit on one fixed base day. Start 8 with 9 hours gives work from 08:00 to 17:00,
        ' and the display runs one hour wider on each side: 07:00 to 18:00.
        Assert.Equal({#2023-02-01 08:00#, #2023-02-01 17:00#, #2023-02-01 07:00#, #2023-02-01 18:00#}, {e(0)("Arbeitstart"), e(0)("Arbeitende"), e(0)("AnzeigeStart"), e(0)("AnzeigeEnde")}.Select(Function(o) CDate(o)))
        Assert.Equal("15|62|60|Praxis|1|4", Werte("SELECT intervall||'|'||weekdays||'|'||synctime||'|'||kalendername||'|'||bilderzeigen||'|'||UserZahl FROM Einstellungen"))
        ' A missing KDNR is stored as 0.
        Assert.Equal("Meier 4711;Schulz 0", Werte("SELECT Nachname||' '||KDNR FROM Adressen ORDER BY Nachname"))
        Assert.Equal("Arbeit;Familie", Werte("SELECT Kategorie FROM Kategorie ORDER BY 1"))
        Assert.Equal($"belegt {Color.Red.ToArgb()};frei {Color.Green.ToArgb()}", Werte("SELECT gebucht||' '||farbe FROM Gebuchtals ORDER BY 1"))
        Assert.Equal($"Besprechung {Color.Blue.ToArgb()} 30;Kundenbesuch {Color.Orange.ToArgb()} 60", Werte("SELECT Art||' '||Color||' '||Dauer FROM Terminarten ORDER BY 1"))
        Assert.Equal("Tag der Einheit;1. Weihnachtstag", Werte("SELECT Feiertag FROM Feiertage ORDER BY Datum"))
        Dim annaId = Werte("SELECT ID FROM Personen WHERE Person = 'Anna'"), berndId = Werte("SELECT ID FROM Personen WHERE Person = 'Bernd'")
        Dim arbeit = Werte("SELECT ID FROM Kategorie WHERE Kategorie = 'Arbeit'"), familie = Werte("SELECT ID FROM Kategorie WHERE Kategorie = 'Familie'")
        Assert.Equal($"Anna {arbeit} 1 {Color.Yellow.ToArgb()} 1 0 1;Bernd {familie} 0 0 0 1 0",
                     Werte("SELECT Person||' '||Kategorie||' '||sichtbar||' '||Farbe||' '||gesperrt||' '||imurlaupsplaner||' '||GoogleSyn FROM Personen ORDER BY Person"))
        Assert.Equal($"Anrufen {berndId} 0 1;Bericht schreiben {annaId} 1 2", Werte("SELECT Notiz||' '||Wer||' '||Erledigt||' '||AufgabenTyp FROM Aufgaben ORDER BY Notiz"))
        Dim frei = Werte("SELECT ID FROM Gebuchtals WHERE gebucht = 'frei'"), belegt = Werte("SELECT ID FROM Gebuchtals WHERE gebucht = 'belegt'")
        Dim besuch = Werte("SELECT ID FROM Terminarten WHERE Art = 'Kundenbesuch'")
        ' The last column is Erledigt, or EventType where Erledigt is NULL.
        Assert.Equal($"Betriebsausflug|1|{annaId}|{frei}|||0|||||0;" &
                     $"Kundentermin|0|{berndId}|{belegt}|{besuch}|{annaId}|0|Hauptstr. 1|Muster GmbH|0221 123|Köln|1;" &
                     $"Teamrunde|0|{berndId}|{belegt}|||0|||||1",
                     Werte("SELECT Betreff||'|'||AlleTage||'|'||Wer||'|'||TerminStatus||'|'||ifnull(Terminart,'')||'|'||ifnull(vonAngelegt,'')||'|'||TerminTyp||'|'||" &
                           "ifnull(Strasse,'')||'|'||ifnull(Firma,'')||'|'||ifnull(Telefon,'')||'|'||ifnull(Ort,'')||'|'||ifnull(Erledigt,EventType) FROM Termine ORDER BY Betreff"))
        Dim team = Abfrage("SELECT * FROM Termine WHERE Betreff = 'Teamrunde'").Rows(0)
        Assert.Equal({"Wochenplanung", "FREQ=WEEKLY;BYDAY=MO", "1"}, {team("Info"), team("RecurrenceInfo"), team("EventType")}.Select(Function(o) CStr(o)))
        Assert.Contains("TimeBeforeStart=""00:15:00""", CStr(team("ReminderInfo")))
        Assert.Equal({#2024-05-06 09:00#, #2024-05-06 10:00#, #2024-04-01 11:00#}, {team("Uhrzeitvon"), team("Uhrzeitbis"), team("Datakey")}.Select(Function(o) CDate(o)))
        ' An unknown appointment type gives 0.
        Assert.Equal(0, form.GetArten("gibt es nicht"))
    End Sub

    <Fact>
    Public Sub Ein_fehlender_Pfad_sperrt_den_Knopf_bis_neu_gewaehlt()
        Einstellungen("1111100", "8", "9")

        ' With the old file missing, no message appears, LabelInfo reports the error, the button
        ' is disabled and nothing is written.
        Dim texte = Konvertieren(Path.Combine(ordner, "fehlt.dornerio"))

        Assert.Empty(texte)
        Assert.Equal("bei der Überprüfung der Pfade und Dateien ist ein Fehler aufgetreten.", form.LabelInfo.Text)
        Assert.False(form.ButtonKonvert.Enabled)
        Assert.Equal("0", Werte("SELECT count(*) FROM Einstellungen"))

        ' The old file picked again, after the new one: the button is free once more.
        form.Labelalt.Text = alt
        Assert.True(form.ButtonKonvert.Enabled)
        Assert.Single(Formhilfe.Meldungen(Sub() form.ButtonKonvert.PerformClick()))
        Assert.Equal("1", Werte("SELECT count(*) FROM Einstellungen"))
    End Sub

    ' Arbeitstage (Mo..So) become the weekday mask Sunday = bit 0 ... Saturday = bit 6; hours in German notation.
    <Theory>
    <InlineData("1111100", "8", "9", 62, "2023-02-01 17:00")>
    <InlineData("1000001", "7", "10,5", 3, "2023-02-01 17:30")>
    <InlineData("0000011", "0", "1", 65, "2023-02-01 01:00")>
    Public Sub Arbeitstage_und_Zeiten(arbeitstage As String, start As String, stunden As String, maske As Integer, ende As String)
        ' Each weekday string sets one bit per day. "1111100" (Monday to Friday) gives 2+4+8+16+32
        ' = 62. "1000001" (Monday and Sunday) gives 2+1 = 3. "0000011" (Saturday and Sunday) gives
        ' 64+1 = 65. Start 7 with 10,5 hours ends at 17:30.
        Einstellungen(arbeitstage, start, stunden)

        Konvertieren(alt)

        Dim e = Abfrage("SELECT weekdays, Arbeitstart, Arbeitende, AnzeigeEnde FROM Einstellungen").Rows(0)
        Assert.Equal(maske, CInt(e(0)))
        Assert.Equal(New Date(2023, 2, 1, CInt(start), 0, 0), CDate(e(1)))
        Assert.Equal(CDate(ende), CDate(e(2)))
        Assert.Equal(CDate(ende).AddHours(1), CDate(e(3)))
    End Sub

    <Theory>
    <InlineData("KDNR", "4711", True)>
    <InlineData("KDNR", Nothing, False)>
    <InlineData("ID", "5", False)>
    Public Sub FieldValue_nur_bei_Wert_und_langem_Namen(feld As String, wert As String, erwartet As Boolean)
        Dim t As New DataTable
        t.Columns.Add(feld)
        Dim r = t.Rows.Add(If(wert, CObj(DBNull.Value)))

        ' KDNR with a value gives True, KDNR with DBNull gives False, and ID with a value gives
        ' False.
        Assert.Equal(erwartet, New Konvertierer().FieldValue(r, feld))
    End Sub

End Class
