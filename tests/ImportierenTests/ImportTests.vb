' Tests of the Import dialog (Importieren), driven as the host and a user drive it: from the Outlook
' stand-in's folder file, and from an old database and the export C:\Temp\exTermine.xml in the working directory.
Imports System.IO
Imports System.Reflection
Imports Importieren
Imports Infragistics.Win.UltraWinSchedule

Public Class ImportTests
    Implements IDisposable

    ''' <summary>
    ''' The import reads this fixed absolute path. Vorbereiten writes it, AusAlterVersion expects it
    ''' to be deleted after a full import, and ExportFehlt deletes it to force the abort.
    ''' </summary>
    Private Const Export As String = "C:\Temp\exTermine.xml"
    ''' <summary>
    ''' A fresh folder per test instance, named with a GUID, so runs never share alt.rir, neu.mdb or
    ''' outlook-test.txt. It becomes the working directory, so those relative names resolve inside
    ''' it.
    ''' </summary>
    Private ReadOnly ordner As String = Path.Combine(Path.GetTempPath(), "import-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Captured at construction, before the constructor changes the working directory, so Dispose
    ''' can put it back.
    ''' </summary>
    Private ReadOnly vorher As String = Environment.CurrentDirectory
    ''' <summary>
    ''' Every dialog opened by Oeffnen gets this calendar. Outlook imports add their appointments
    ''' here, which is why the Outlook tests read kalender.Appointments afterwards.
    ''' </summary>
    Private ReadOnly kalender As New UltraCalendarInfo()
    ''' <summary>
    ''' An ordered log of the three shared Import events. AusAlterVersion compares it whole, so both
    ''' the order and the exact text of each entry matter.
    ''' </summary>
    Private ReadOnly ereignisse As New List(Of String)
    ''' <summary>
    ''' Appointments passed to _terminSave, in the order they were saved. Index 0 and 1 follow the
    ''' order of the Termine elements in ExportXml.
    ''' </summary>
    Private ReadOnly gespeichert As New List(Of Appointment)

    Public Sub New()
        Directory.CreateDirectory(ordner)
        ' Must run before any dialog opens, because the database names and the export test files
        ' are given relative to the working directory.
        Environment.CurrentDirectory = ordner
        ' The owners' insertion order is the order of UltraComboWer's items. So the index passed
        ' to AusOutlook picks the owner: 0 gives key "anna", 1 gives "bernd".
        kalender.Owners.Add("anna", "Anna Berg").WorkingHourTimeSlotAppearance.BackColor = Color.LightBlue
        kalender.Owners.Add("bernd", "Bernd Kraus").WorkingHourTimeSlotAppearance.BackColor = Color.Orange
        ' The events are Shared on Import, so handlers outlive the instance. Dispose removes them;
        ' otherwise later tests would also log into this instance's lists.
        AddHandler Import.neuLaden, AddressOf NeuLaden
        AddHandler Import._einstellungen, AddressOf Einstellungen
        AddHandler Import._terminSave, AddressOf TerminSave
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Import.neuLaden, AddressOf NeuLaden
        RemoveHandler Import._einstellungen, AddressOf Einstellungen
        RemoveHandler Import._terminSave, AddressOf TerminSave
        ' The directory is restored before the folder is deleted, so following tests do not run
        ' inside a removed directory.
        Environment.CurrentDirectory = vorher
        Directory.Delete(ordner, True)
    End Sub

    Private Sub NeuLaden(was As String)
        ereignisse.Add("neuLaden " & was)
    End Sub

    Private Sub Einstellungen(intervall As String, start As String, stunden As String, groupfarbe As String, wochentage As String)
        ereignisse.Add(String.Join(" ", "_einstellungen", intervall, start, stunden, groupfarbe, wochentage))
    End Sub

    Private Sub TerminSave(termin As Appointment, zeile As DataRow)
        ereignisse.Add("_terminSave " & termin.Subject)
        gespeichert.Add(termin)
    End Sub

    Private Function Oeffnen() As Import
        ' Each dialog gets an empty DataSet and the relative name of the new database, which
        ' Vorbereiten creates as neu.mdb in the working folder.
        Dim f As New Import(kalender, New DataSet(), "neu.mdb")
        f.Show()
        Return f
    End Function

    ' ---------- from Outlook ----------

    Private Const DreiTermine As String = "Name=Kalender
[Termin]
Subject=Betriebsausflug
Start=2027-01-15 00:00
End=2027-01-16 00:00
AllDayEvent=True
Location=Bodensee
Body=ganztägig
[Termin]
Subject=Teambesprechung
Start=2027-01-11 09:00
End=2027-01-11 10:30
IsRecurring=True
RecurrenceType=olRecursWeekly
Interval=2
DayOfWeekMask=olMonday
NoEndDate=False
PatternEndDate=2027-06-28 09:00
[Termin]
Subject=Zahnarzt
Start=2027-01-20 14:00
End=2027-01-20 14:45
ReminderSet=True
ReminderMinutesBeforeStart=15"

    ''' <summary>"aus Outlook importieren", "...", the owner, "Import starten"; returns the message boxes' texts.</summary>
    Private Function AusOutlook(ordnerDatei As String, besitzer As Integer) As List(Of String)
        ' The text's first line Name=Kalender is what LabelAuswahl must show after the "..."
        ' button. Each [Termin] block becomes one appointment, in file order.
        File.WriteAllText("outlook-test.txt", ordnerDatei)
        Using f = Oeffnen()
            f.UltraButtonOutlook.PerformClick()
            ' The owner list is filled as soon as the Outlook button is pressed, before any folder
            ' is chosen.
            Assert.Equal({"Anna Berg", "Bernd Kraus"}, f.UltraComboWer.Items.Select(Function(i) i.ToString()))
            f.ButtonAuswahl.PerformClick()
            Assert.Equal("Kalender", f.LabelAuswahl.Text)
            ' An index into the owner list, not a key. Every imported appointment must carry the
            ' chosen owner's key.
            f.UltraComboWer.SelectedIndex = besitzer
            ' Returning inside Using disposes the dialog only after the message texts have been
            ' collected.
            Return Meldungen(Sub() f.UltraButtonStart.PerformClick())
        End Using
    End Function

    <Fact>
    Public Sub AusOutlook()
        ' Exactly one message for the three blocks, with the second owner (index 1) chosen.
        Assert.Equal({"Alle Termine wurden importiert!"}, AusOutlook(DreiTermine, 1))

        Assert.Equal(3, kalender.Appointments.Count)
        ' Appointment order follows the block order in DreiTermine.
        Dim ganztags = kalender.Appointments(0), serie = kalender.Appointments(1), zahnarzt = kalender.Appointments(2)
        For Each t As Appointment In kalender.Appointments
            Assert.Equal("bernd", t.OwnerKey)
        Next
        Assert.True(ganztags.AllDayEvent)
        Assert.Equal(#1/15/2027#, ganztags.StartDateTime)
        ' An all-day end at midnight of the next day is taken over unchanged.
        Assert.Equal(#1/16/2027#, ganztags.EndDateTime)
        Assert.Equal("Bodensee", ganztags.Location)
        Assert.Equal("ganztägig", ganztags.Description)
        Assert.Null(ganztags.Recurrence)
        ' The block has no ReminderSet line, so the reminder stays disabled.
        Assert.False(ganztags.Reminder.Enabled)

        Assert.Equal(#1/11/2027 9:00:00 AM#, serie.StartDateTime)
        Assert.Equal(#1/11/2027 10:30:00 AM#, serie.EndDateTime)
        Assert.False(serie.AllDayEvent)
        With serie.Recurrence
            Assert.Equal(RecurrencePatternFrequency.Weekly, .PatternFrequency)
            Assert.Equal(2, .PatternInterval)
            Assert.Equal(RecurrencePatternDaysOfWeek.Monday, .PatternDaysOfWeek)
            Assert.Equal(RecurrenceRangeLimit.LimitByDate, .RangeLimit)
            ' The range starts on the date part of Start, while the time of day (09:00) goes into
            ' OccurrenceStartTime.
            Assert.Equal(#1/11/2027#, .RangeStartDate)
            Assert.Equal(#6/28/2027#, .RangeEndDate)
            Assert.Equal(New TimeSpan(9, 0, 0), .OccurrenceStartTime.TimeOfDay)
            ' With no Duration line, the duration comes from Start to End: 09:00 to 10:30 gives 90
            ' minutes.
            Assert.Equal(TimeSpan.FromMinutes(90), .OccurrenceDuration)
        End With

        Assert.True(zahnarzt.Reminder.Enabled)
        ' ReminderMinutesBeforeStart=15 becomes DisplayInterval 15.
        Assert.Equal(15, zahnarzt.Reminder.DisplayInterval)
        Assert.Null(zahnarzt.Recurrence)
    End Sub

    ' Yearly and the nth-weekday types are mapped by name, the other types by number; no end date keeps NoLimit, an end date gives
    ' LimitByDate; a positive occurrence count is copied and leaves the range limit alone; Duration is minutes.
    <Theory>
    <InlineData("olRecursYearly", "NoEndDate=True", 0, RecurrencePatternFrequency.Yearly, RecurrenceRangeLimit.NoLimit)>
    <InlineData("olRecursDaily", "NoEndDate=True", 10, RecurrencePatternFrequency.Daily, RecurrenceRangeLimit.NoLimit)>
    <InlineData("olRecursMonthly", "NoEndDate=False", 0, RecurrencePatternFrequency.Monthly, RecurrenceRangeLimit.LimitByDate)>
    <InlineData("olRecursMonthNth", "NoEndDate=True", 0, RecurrencePatternFrequency.Monthly, RecurrenceRangeLimit.NoLimit)>
    <InlineData("olRecursYearNth", "NoEndDate=True", 0, RecurrencePatternFrequency.Yearly, RecurrenceRangeLimit.NoLimit)>
    Public Sub OutlookWiederholung(typ As String, ende As String, vorkommen As Integer,
                                   frequenz As RecurrencePatternFrequency, grenze As RecurrenceRangeLimit)
        ' Interval=0 is written, yet PatternInterval 1 is expected. The Occurrences value and then
        ' the NoEndDate line are appended per case, and index 0 selects the first owner.
        AusOutlook("Name=Kalender
[Termin]
Subject=Serie
Start=2027-03-05 08:00
End=2027-03-05 09:00
IsRecurring=True
RecurrenceType=" & typ & "
Interval=0
DayOfMonth=5
MonthOfYear=3
PatternEndDate=2027-12-31
Duration=45
Occurrences=" & vorkommen & vbLf & ende, 0)

        Dim r = kalender.Appointments(0).Recurrence
        Assert.Equal("anna", kalender.Appointments(0).OwnerKey)
        Assert.Equal(frequenz, r.PatternFrequency)
        Assert.Equal(1, r.PatternInterval)
        Assert.Equal(5, r.PatternDayOfMonth)
        Assert.Equal(3, r.PatternMonthOfYear)
        Assert.Equal(grenze, r.RangeLimit)
        ' Without a range limit, RangeEndDate keeps the Date default that VB's Nothing produces
        ' here.
        Assert.Equal(If(grenze = RecurrenceRangeLimit.LimitByDate, #12/31/2027#, Nothing), r.RangeEndDate)
        Assert.Equal(vorkommen, r.RangeMaxOccurrences)
        ' Duration=45 wins over the 60 minutes between Start and End.
        Assert.Equal(TimeSpan.FromMinutes(45), r.OccurrenceDuration)
    End Sub

    <Fact>
    Public Sub Start_ohne_Kalenderordner_tut_nichts()
        ' The "..." button is never pressed, so no folder is chosen. Start then shows no message,
        ' the dialog stays open and no appointment is added.
        Using f = Oeffnen()
            f.UltraButtonOutlook.PerformClick()
            Assert.Empty(Meldungen(Sub() f.UltraButtonStart.PerformClick()))
            Assert.True(f.Visible)
        End Using
        Assert.Equal(0, kalender.Appointments.Count)
    End Sub

    ' ---------- from an older version ----------

    Private Const ExportXml As String = "<?xml version=""1.0"" standalone=""yes""?>
<TerminplanerDataSet>
  <Termine>
    <StartTime>2027-02-01T10:00:00</StartTime><EndTime>2027-02-01T11:00:00</EndTime>
    <Subject>Wartung Haus A</Subject><Location>Ulm</Location><AllDay>false</AllDay><OwnerKey>anna</OwnerKey>
    <Reminder>false</Reminder><BarColor>-16776961</BarColor><Backcolor>-256</Backcolor><Bordercolor>-16777216</Bordercolor>
    <Description>monatlich</Description><hatWiederholung>true</hatWiederholung>
    <RangeLimit>1</RangeLimit><RangeStartDate>2027-02-01T00:00:00</RangeStartDate><RangeEndDate>2027-12-31T00:00:00</RangeEndDate>
    <PatternFrequency>2</PatternFrequency><PatternDaysOfWeek>0</PatternDaysOfWeek><OccurrenceStartTime>2027-02-01T10:00:00</OccurrenceStartTime>
    <OccurrenceDuration>60</OccurrenceDuration><PatternInterval>1</PatternInterval><PatternType>0</PatternType>
    <RangeMaxOccurrences>6</RangeMaxOccurrences><PatternDayOfMonth>1</PatternDayOfMonth>
    <PatternOccurrenceOfDayInMonth>0</PatternOccurrenceOfDayInMonth><PatternMonthOfYear>0</PatternMonthOfYear>
  </Termine>
  <Termine>
    <StartTime>2027-02-03T14:00:00</StartTime><EndTime>2027-02-03T15:30:00</EndTime>
    <Subject>Kundenbesuch</Subject><Location>Berlin</Location><AllDay>false</AllDay><OwnerKey>bernd</OwnerKey>
    <erledigt>kreuz</erledigt><Reminder>true</Reminder><DisplayIntervalUnits>1</DisplayIntervalUnits>
    <reminderDisplayInterval>2</reminderDisplayInterval><BarColor>-65536</BarColor><Backcolor>-1</Backcolor>
    <Bordercolor>-16777216</Bordercolor><Description>Angebot</Description><hatWiederholung>false</hatWiederholung>
  </Termine>
</TerminplanerDataSet>"

    ''' <summary>
    ''' The six tables whose row counts must match between the old and new database. They are in the
    ''' same order as the six neuLaden events AusAlterVersion expects.
    ''' </summary>
    Private Shared ReadOnly Tabellen As String() = {"Kategorie", "Terminarten", "Personen", "Aufgaben", "Objekte", "Adressen"}

    ''' <summary>
    ''' Runs the sqlite3 command-line tool on the file and feeds the command through stdin. Closing
    ''' stdin ends the session, so ReadToEnd can return. The output is trimmed so a count compares
    ''' as a bare string such as "0".
    ''' </summary>
    Private Shared Function Sql(datei As String, befehl As String) As String
        Dim p = Process.Start(New ProcessStartInfo("sqlite3", datei) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        p.StandardInput.Write(befehl)
        p.StandardInput.Close()
        Dim ausgabe = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return ausgabe.Trim()
    End Function

    ''' <summary>The old database (rows in the six tables, two Einstellungen rows), the new one, the export.</summary>
    Private Sub Vorbereiten()
        ' The schema folder lies four levels above the folder of the test assembly.
        Dim schema = Path.Combine(Path.GetDirectoryName(GetType(ImportTests).Assembly.Location), "..", "..", "..", "..", "schema")
        ' The old database gets the old schema plus rows in each of the six tables. The first
        ' Einstellungen row carries intervall, start, stunden and groupfarbe; the second carries
        ' only start. The expected event "_einstellungen 30 8 10 -16776961 1111100" takes its last
        ' value from that second row.
        Sql("alt.rir", File.ReadAllText(Path.Combine(schema, "Terminplaner.sql")) &
            "INSERT INTO Kategorie (Kategorie) VALUES ('Kunde'), ('Lieferant');
             INSERT INTO Terminarten (Art, Color, Dauer) VALUES ('Wartung', -256, 60);
             INSERT INTO Personen (""Key"", Person, sichtbar) VALUES ('anna', 'Anna Berg', 1), ('bernd', 'Bernd Kraus', 1);
             INSERT INTO Aufgaben (""Date"", Notiz, Owner) VALUES ('2027-01-05', 'Angebot schreiben', 'anna');
             INSERT INTO Objekte (KDID, Objekt, Mieter) VALUES (1, 'Haus A', 'Meier'), (1, 'Haus B', 'Schulz');
             INSERT INTO Adressen (KDNR, Firma, Ort) VALUES ('1', 'Meier GmbH', 'Ulm');
             INSERT INTO Einstellungen (intervall, start, stunden, groupfarbe) VALUES ('30', '8', '10', '-16776961'), ('', '1111100', '', '');")
        ' The new database gets only its schema, so every row counted there afterwards was copied
        ' by the import.
        Sql("neu.mdb", File.ReadAllText(Path.Combine(schema, "TerminplanerNeu.sql")))
        File.WriteAllText(Export, ExportXml)
    End Sub

    ''' <summary>Answers the file dialog that the action opens with the given file, or cancels it for Nothing.</summary>
    Private Shared Sub DateiWaehlen(dialog As FileDialog, datei As String, aktion As Action)
        ' Reads private instance fields of the WinForms FileDialog by reflection. The names are
        ' those of the implementation in use, so the lookup depends on them.
        Dim feld = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        ' The dialog runs modally inside aktion. This timer's ticks, handled by the modal message
        ' loop, poll every 100 ms until its form is visible and then answer it.
        Dim uhr As New Timer With {.Interval = 100}
        AddHandler uhr.Tick,
            Sub()
                If Not DirectCast(feld("form"), Form).Visible Then Return
                ' Nothing means the user cancels.
                If datei Is Nothing Then DirectCast(feld("cancelButton"), Button).PerformClick() : Return
                ' Only the file name is typed, because the folder comes from InitialDirectory.
                DirectCast(feld("fileNameComboBox"), ComboBox).Text = Path.GetFileName(datei)
                DirectCast(feld("openSaveButton"), Button).PerformClick()
            End Sub
        ' The user goes to the file's folder (Mono's dialog starts on ~/Desktop, which may not exist).
        dialog.InitialDirectory = Path.GetDirectoryName(datei)
        uhr.Start()
        Try
            aktion()
        Finally
            ' The timer is disposed even if aktion throws, so no tick touches a dialog opened
            ' later.
            uhr.Dispose()
        End Try
    End Sub

    ''' <summary>The migration button, "Ja" on the warning, "..." with the old file; returns the warning's text.</summary>
    Private Function AlteDateiWaehlen(f As Import) As String
        ' The button is enabled only when the export exists at dialog open; ExportFehlt shows it
        ' disabled without Vorbereiten.
        Assert.True(f.UltraButtonRiR.Enabled)
        ' The warning is answered Yes, after which the old-version group box must have moved to
        ' 12,12.
        Dim warnung = Meldungen(Sub() f.UltraButtonRiR.PerformClick(), DialogResult.Yes)
        Assert.Equal(New Point(12, 12), f.GroupBoxaltRiR.Location)
        DateiWaehlen(f.OpenFileDialogRiR, Path.GetFullPath("alt.rir"), Sub() f.Ultraalterir.PerformClick())
        Assert.Equal(Path.GetFullPath("alt.rir"), f.LabelaltRiR.Text)
        Assert.True(f.UltraButtonRiRstart.Enabled)
        ' Assert.Single also proves that exactly one warning appeared.
        Return Assert.Single(warnung)
    End Function

    <Fact>
    Public Sub AusAlterVersion()
        Vorbereiten()
        Dim texte As List(Of String)
        Using f = Oeffnen()
            ' The warning text must contain "ACHTUNG".
            Assert.Contains("ACHTUNG", AlteDateiWaehlen(f))
            texte = Meldungen(Sub() f.UltraButtonRiRstart.PerformClick())
        End Using

        Assert.Contains("komplett in die neue Version importiert", Assert.Single(texte))
        ' Each table must be non-empty in the old file and hold the same count in the new one.
        For Each tabelle In Tabellen
            Dim anzahl = Sql("alt.rir", "SELECT COUNT(*) FROM " & tabelle & ";")
            Assert.NotEqual("0", anzahl)
            Assert.Equal(anzahl, Sql("neu.mdb", "SELECT COUNT(*) FROM " & tabelle & ";"))
        Next
        ' The exact order is: the six table reloads, the settings event, the view reload, one save
        ' per exported appointment in XML order, and a final save.
        Assert.Equal({"neuLaden kate", "neuLaden arten", "neuLaden perso", "neuLaden aufga", "neuLaden objekt", "neuLaden adress",
                      "_einstellungen 30 8 10 -16776961 1111100", "neuLaden Ansicht",
                      "_terminSave Wartung Haus A", "_terminSave Kundenbesuch", "neuLaden Speichern"}, ereignisse)
        ' A full import deletes the export.
        Assert.False(File.Exists(Export))

        Dim wartung = gespeichert(0), besuch = gespeichert(1)
        Assert.Equal(#2/1/2027 10:00:00 AM#, wartung.StartDateTime)
        Assert.Equal(#2/1/2027 11:00:00 AM#, wartung.EndDateTime)
        Assert.Equal("anna", wartung.OwnerKey)
        Assert.Equal("Ulm", wartung.Location)
        Assert.Equal("monatlich", wartung.Description)
        Assert.False(wartung.Reminder.Enabled)
        ' Only the second exported appointment has an erledigt element, and only it gets an image
        ' (asserted below).
        Assert.Null(wartung.Appearance.Image)
        Assert.Equal(Color.FromArgb(-16776961), wartung.BarColor)
        Assert.Equal(Color.FromArgb(-256), wartung.Appearance.BackColor2)
        ' DataKey is yesterday's date, whatever the export contains.
        Assert.Equal(Now.Date.AddDays(-1), wartung.DataKey)
        With wartung.Recurrence
            Assert.Equal(RecurrencePatternFrequency.Monthly, .PatternFrequency)
            ' RangeLimit 1 in the XML becomes LimitByNumberOfOccurrences with 6 occurrences, and
            ' the end date is still kept.
            Assert.Equal(RecurrenceRangeLimit.LimitByNumberOfOccurrences, .RangeLimit)
            Assert.Equal(6, .RangeMaxOccurrences)
            Assert.Equal(1, .PatternDayOfMonth)
            Assert.Equal(#12/31/2027#, .RangeEndDate)
            Assert.Equal(TimeSpan.FromMinutes(60), .OccurrenceDuration)
        End With

        Assert.Equal("bernd", besuch.OwnerKey)
        Assert.Null(besuch.Recurrence)
        Assert.True(besuch.Reminder.Enabled)
        ' DisplayIntervalUnits 1 becomes hours, with an interval of 2.
        Assert.Equal(DisplayIntervalUnits.Hours, besuch.Reminder.DisplayIntervalUnits)
        Assert.Equal(2, besuch.Reminder.DisplayInterval)
        Assert.NotNull(besuch.Appearance.Image)
    End Sub

    <Fact>
    Public Sub ExportFehlt()
        Using f = Oeffnen()
            ' Vorbereiten has not run yet, so there is no export and the migration button stays
            ' disabled.
            Assert.False(f.UltraButtonRiR.Enabled)
        End Using

        ' Removed after the dialog opened: "Import starten" stops before any table is touched.
        Vorbereiten()
        Using f = Oeffnen()
            AlteDateiWaehlen(f)
            ' The export is removed after the old file was accepted, so only the start button's
            ' own check can notice.
            File.Delete(Export)
            Assert.Equal({"Sie haben keine Termine aus der vorherigen Version exportiert, daher brechen wir ab!"},
                         Meldungen(Sub() f.UltraButtonRiRstart.PerformClick()))
        End Using
        ' No event and no copied row: the abort comes before the first table.
        Assert.Empty(ereignisse)
        Assert.Equal("0", Sql("neu.mdb", "SELECT COUNT(*) FROM Kategorie;"))
    End Sub

    <Fact>
    Public Sub Dateiauswahl_abgebrochen_gibt_Start_nicht_frei()
        Vorbereiten()
        Using f = Oeffnen()
            Meldungen(Sub() f.UltraButtonRiR.PerformClick(), DialogResult.Yes)
            ' Cancelling the file dialog must leave the start button disabled.
            DateiWaehlen(f.OpenFileDialogRiR, Nothing, Sub() f.Ultraalterir.PerformClick())
            Assert.False(f.UltraButtonRiRstart.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CopyDBTable_QuelleFehlt()
        Vorbereiten()
        ' Starts as True so the final assertion proves CopyDBTable returned False.
        Dim ergebnis As Boolean = True
        Using f = Oeffnen()
            Dim texte = Meldungen(Sub() ergebnis = f.CopyDBTable("fehlt.rir", "Kategorie", "neu.mdb", "Kategorie"))
            Assert.Contains("fehlt.rir", Assert.Single(texte))
        End Using
        Assert.False(ergebnis)
        ' A missing source file must not be created as a side effect.
        Assert.False(File.Exists("fehlt.rir"))
    End Sub

End Class
