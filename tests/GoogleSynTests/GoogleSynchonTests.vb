Imports System.IO
Imports System.Net
Imports GoogleSyn
Imports Google.Apis.Calendar.v3.Data
Imports Infragistics.Win.UltraWinSchedule
Imports Newtonsoft.Json.Linq

' GoogleSynchon as the host uses it (New with the calendar, GoogleBenutzer, shared events), against the loopback
' Calendar server stand-in with the sign-in token in place.
Public Class GoogleSynchonTests
    Implements IDisposable

    ''' <summary>
    ''' A unique temporary folder for this test instance, removed with its contents in Dispose.
    ''' </summary>
    Private ReadOnly ordner As String = Path.Combine(Path.GetTempPath(), "gsyn" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Saved because the constructor changes the process-wide current directory and Dispose must
    ''' restore it.
    ''' </summary>
    Private ReadOnly altesVerzeichnis As String = Environment.CurrentDirectory
    Private ReadOnly server As GoogleServer.GoogleServer
    Private ReadOnly basis As String
    Private ReadOnly kalender As New UltraCalendarInfo()
    Private ReadOnly anna As Owner
    Private ReadOnly sync As GoogleSynchon
    ''' <summary>
    ''' Records the shared events in arrival order as "Start x" or "Verbunden x".
    ''' </summary>
    Private ReadOnly ereignisse As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(ordner)
        Environment.CurrentDirectory = ordner ' gibTermin writes C:\Temp\goog.ics relative to it
        ' APPDATA points into the test folder, so the token placed by TokenAblegen and the file
        ' corrupted in the failed-connection test both live there.
        Environment.SetEnvironmentVariable("APPDATA", ordner)
        GoogleServer.Anmeldung.TokenAblegen()
        ' Port 0 lets the system choose a free loopback port; the listener is stopped at once so
        ' the server can bind that port.
        Dim frei As New Sockets.TcpListener(IPAddress.Loopback, 0)
        frei.Start()
        Dim port = CType(frei.LocalEndpoint, IPEndPoint).Port
        frei.Stop()
        basis = "http://127.0.0.1:" & port & "/calendar/v3/"
        ' The base URI is set in the environment before GoogleSynchon is created, and every
        ' request in these tests goes to the local server.
        Environment.SetEnvironmentVariable("GOOGLE_CALENDAR_BASEURI", basis)
        server = New GoogleServer.GoogleServer(port)
        server.Starten()
        anna = kalender.Owners.Add("P1", "Anna Berger")
        ' The first owner's Tag is True and the second's False; the symbol test relies on this
        ' difference.
        anna.Tag = True
        kalender.Owners.Add("P2", "Bernd Kraus").Tag = False
        ' The events are Shared, so each handler holds this instance; Dispose removes both
        ' handlers so later tests neither see old handlers nor keep old instances alive.
        AddHandler GoogleSynchon.MeldStartanzeigen, AddressOf BeiStart
        AddHandler GoogleSynchon.GoogleVerbunden, AddressOf BeiVerbunden
        sync = New GoogleSynchon(kalender) With {.GoogleBenutzer = "anna"}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler GoogleSynchon.MeldStartanzeigen, AddressOf BeiStart
        RemoveHandler GoogleSynchon.GoogleVerbunden, AddressOf BeiVerbunden
        ' The server stops before the folder is deleted; the current directory is restored first
        ' so the folder can be removed.
        server.Beenden()
        Environment.CurrentDirectory = altesVerzeichnis
        Directory.Delete(ordner, True)
    End Sub

    Private Sub BeiStart(ja As Boolean)
        ereignisse.Add("Start " & ja)
    End Sub

    Private Sub BeiVerbunden(ja As Boolean, ausEinstellungen As Boolean)
        ereignisse.Add("Verbunden " & ja)
    End Sub

    ''' <summary>
    ''' The owner defaults to the first owner; the Tag's ID is what comes back as the event's
    ''' iCalUID.
    ''' </summary>
    Private Function Termin(id As String, start As Date, ende As Date, Optional besitzer As Owner = Nothing) As Appointment
        Dim a As New Appointment(start, ende) With {.Owner = If(besitzer, anna), .Subject = "Besprechung " & id}
        a.Tag = New ExtendedAppointmentInfo() With {.ID = id}
        kalender.Appointments.Add(a)
        Return a
    End Function

    ''' <summary>
    ''' Connects first, because creating the calendar needs the service; the calendar is named after
    ''' the first owner's display name.
    ''' </summary>
    Private Function Verbunden() As GoogleSynchon
        sync.GoogleVerbindung()
        sync.Kalender_anlegen("Anna Berger")
        Return sync
    End Function

    Private Function Gespeichert() As List(Of JObject)
        ' Finds the calendar by its summary and returns its stored events as JObjects.
        Dim kal = server.Ablage("calendars").Cast(Of JObject).First(Function(k) CStr(k("summary")) = "Anna Berger")
        Return kal("events").Cast(Of JObject).ToList()
    End Function

    ' Puts an event straight into the server's store, as another Google client would.
    Private Sub Einstellen(json As String)
        ' Posts to the first calendar's events endpoint, with the id escaped for the URL, so the
        ' synchroniser itself is bypassed.
        Dim id = CStr(server.Ablage("calendars")(0)("id"))
        Using web As New WebClient()
            web.Headers(HttpRequestHeader.ContentType) = "application/json"
            web.UploadString(basis & "calendars/" & Uri.EscapeDataString(id) & "/events", json)
        End Using
    End Sub

    <Fact>
    Public Sub Verbinden_MeldetUndLiefertDienst()
        sync.GoogleVerbindung()
        ' Start is reported False and then True before the successful connection is reported.
        Assert.Equal({"Start False", "Start True", "Verbunden True"}, ereignisse)
        Assert.Empty(sync.service.CalendarList.List().Execute().Items)
    End Sub

    <Fact>
    Public Sub FehlgeschlageneVerbindung_MeldetNurNichtVerbunden()
        ' A broken token file makes sign-in fail: one message box is answered, only the failure
        ' events fire, and service stays Nothing.
        File.WriteAllText(Path.Combine(ordner, "Google.Apis.Auth", "Google.Apis.Auth.OAuth2.Responses.TokenResponse-user"), "{kaputt")
        Dim texte = Formhilfe.Meldungen(Sub() sync.GoogleVerbindung())
        Assert.Single(texte)
        Assert.Equal({"Start False", "Verbunden False"}, ereignisse)
        Assert.Null(sync.service)
    End Sub

    <Fact>
    Public Sub KalenderAnlegen_NurWennKeinerDenNamenHat()
        ' A second call with the same name must not add a calendar; the created one has location
        ' "Teilnehmer".
        Verbunden().Kalender_anlegen("Anna Berger")
        Dim kalenderListe = server.Ablage("calendars")
        Assert.Single(kalenderListe)
        Assert.Equal("Teilnehmer", CStr(kalenderListe(0)("location")))
    End Sub

    <Fact>
    Public Sub TerminSenden_MitOrtBeschreibungErinnerungUndRegel()
        Dim a = Termin("T-3", #12/21/2026 10:00#, #12/21/2026 11:00#)
        a.Location = "Stuttgart"
        a.Description = "Raum 3"
        a.Tag.Strasse = "Hauptstraße 5" : a.Tag.AName = "Müller GmbH" : a.Tag.Telefon = "0711 1"
        a.Reminder.Enabled = True : a.Reminder.DisplayInterval = 15
        a.Recurrence = New AppointmentRecurrence With {.PatternFrequency = RecurrencePatternFrequency.Weekly, .PatternDaysOfWeek = RecurrencePatternDaysOfWeek.Monday}
        Verbunden().Termin_Google(a)
        Dim e = Gespeichert().Single()
        Assert.Equal("T-3", CStr(e("iCalUID")))
        ' Street and location are joined as "street, location"; the description holds the name,
        ' "Telefon: " with the phone, and the own description on CRLF lines.
        Assert.Equal("Hauptstraße 5, Stuttgart", CStr(e("location")))
        Assert.Equal("Müller GmbH" & vbCrLf & "Telefon: 0711 1" & vbCrLf & "Raum 3", CStr(e("description")))
        ' The start goes out as a dateTime and is compared in local time.
        Assert.Equal(#12/21/2026 10:00#, CDate(e("start")("dateTime")).ToLocalTime())
        Assert.False(CBool(e("reminders")("useDefault")))
        Assert.Equal("popup", CStr(e("reminders")("overrides")(0)("method")))
        Assert.Equal(15, CInt(e("reminders")("overrides")(0)("minutes")))
        ' A 15-minute popup replaces the default reminders, and weekly on Monday becomes
        ' FREQ=WEEKLY;BYDAY=MO.
        Assert.Equal("RRULE:FREQ=WEEKLY;BYDAY=MO", CStr(e("recurrence")(0)))
    End Sub

    <Fact>
    Public Sub GibTermin_Ganztags_NurDatumOhneErinnerungUndRegel()
        Dim a = Termin("T-9", #12/24/2026#, #12/25/2026#)
        a.AllDayEvent = True
        Dim e = sync.gibTermin(a)
        ' An all-day appointment from the 24th to the 25th is sent as date-only start and end,
        ' with no reminders or recurrence.
        Assert.Equal("2026-12-24", e.Start.Date)
        Assert.Equal("2026-12-25", e.End.Date)
        Assert.Null(e.Start.DateTime)
        Assert.Null(e.Reminders)
        Assert.Null(e.Recurrence)
    End Sub

    <Fact>
    Public Sub Aendern_AendertDasGespeicherteEreignis()
        Dim a = Termin("T-4", #12/21/2026 10:00#, #12/21/2026 11:00#)
        Verbunden().Termin_Google(a)
        Dim id = CStr(Gespeichert().Single()("id"))
        a.Subject = "Verschoben"
        sync.Google_Termin_update(a)
        Dim e = Gespeichert().Single()
        ' Updating keeps the server's event id and changes only the fields.
        Assert.Equal(id, CStr(e("id")))
        Assert.Equal("Verschoben", CStr(e("summary")))
    End Sub

    <Fact>
    Public Sub AendernOhneEreignis_SendetNeu()
        ' Updating an appointment that was never sent inserts it instead.
        Verbunden().Google_Termin_update(Termin("T-5", #12/21/2026 10:00#, #12/21/2026 11:00#))
        Assert.Equal("T-5", CStr(Gespeichert().Single()("iCalUID")))
    End Sub

    <Fact>
    Public Sub Loeschen_EntferntDasEreignis()
        Dim a = Termin("T-6", #12/21/2026 10:00#, #12/21/2026 11:00#)
        Dim b = Termin("T-7", #12/22/2026 10:00#, #12/22/2026 11:00#)
        Verbunden().Termin_Google(a)
        sync.Termin_Google(b)
        ' Deleting removes only the matching event.
        sync.Google_Termin_löschen(a)
        Assert.Equal("T-7", CStr(Gespeichert().Single()("iCalUID")))
    End Sub

    <Fact>
    Public Sub Einlesen_UebernimmtFehlendeEreignisse()
        Dim vorhanden = Termin("T-8", #12/21/2026 10:00#, #12/21/2026 11:00#)
        Verbunden().Termin_Google(vorhanden)
        Einstellen("{""iCalUID"":""handy-1"",""summary"":""Zahnarzt"",""location"":""Esslingen"",""start"":{""dateTime"":""2026-12-28T08:30:00Z""},""end"":{""dateTime"":""2026-12-28T09:00:00Z""}," &
                   """reminders"":{""useDefault"":false,""overrides"":[{""method"":""popup"",""minutes"":30}]},""recurrence"":[""RRULE:FREQ=MONTHLY;INTERVAL=2;BYMONTHDAY=28""]}")
        Einstellen("{""iCalUID"":""handy-2"",""summary"":""Urlaub"",""start"":{""date"":""2026-12-30""},""end"":{""date"":""2026-12-31""}}")
        sync.GoogleEinlesen()
        ' The two events posted from outside are added; the already synchronised one is not
        ' duplicated, giving 3.
        Assert.Equal(3, kalender.Appointments.Count)
        Dim neu = kalender.Appointments(1)
        Assert.Equal("handy-1", neu.Tag.ID)
        Assert.Same(anna, neu.Owner)
        Assert.Equal("Esslingen", neu.Location)
        ' The UTC dateTime from the server arrives converted to local time.
        Assert.Equal(#12/28/2026 08:30#, neu.StartDateTime.ToUniversalTime())
        Assert.True(neu.Reminder.Enabled)
        Assert.Equal(30, neu.Reminder.DisplayInterval)
        Assert.Equal(RecurrencePatternFrequency.Monthly, neu.Recurrence.PatternFrequency)
        Assert.Equal(2, neu.Recurrence.PatternInterval)
        Assert.Equal(28, neu.Recurrence.PatternDayOfMonth)
        Dim ganztags = kalender.Appointments(2)
        Assert.True(ganztags.AllDayEvent)
        ' A date-only event becomes an all-day appointment starting at midnight, without
        ' recurrence, and gets one symbol.
        Assert.Equal(#12/30/2026#, ganztags.StartDateTime)
        Assert.Null(ganztags.Recurrence)
        Assert.Single(sync.GetBitmapsForAppointment(ganztags))
    End Sub

    <Fact>
    Public Sub Einlesen_FremderOrganisatorUndRegelNachAusnahme()
        Verbunden()
        ' An invitation from another user sits first in the calendar.
        Dim fremd = JObject.Parse("{""id"":""f1"",""iCalUID"":""fremd-1"",""summary"":""Einladung"",""start"":{""dateTime"":""2027-01-05T10:00:00Z""},""end"":{""dateTime"":""2027-01-05T11:00:00Z""}," &
                                  """organizer"":{""displayName"":""Carla Fremd""},""reminders"":{""useDefault"":true}}")
        ' Inserted straight into the stored array so it sits first; after reading only the second
        ' event exists locally, so the invitation with another organizer is not imported.
        CType(server.Ablage("calendars")(0)("events"), JArray).Add(fremd)
        Einstellen("{""iCalUID"":""handy-3"",""summary"":""Sport"",""start"":{""dateTime"":""2027-01-04T17:00:00Z""},""end"":{""dateTime"":""2027-01-04T18:00:00Z""}," &
                   """recurrence"":[""EXDATE;TZID=Europe/Berlin:20270111T180000"",""RRULE:FREQ=WEEKLY;BYDAY=MO""]}")
        sync.GoogleEinlesen()
        Dim sport = kalender.Appointments.Cast(Of Appointment).Single()
        Assert.Equal("handy-3", sport.Tag.ID)
        Assert.Equal(RecurrencePatternFrequency.Weekly, sport.Recurrence.PatternFrequency)
        Assert.Equal(RecurrencePatternDaysOfWeek.Monday, sport.Recurrence.PatternDaysOfWeek)
        ' An EXDATE line before the RRULE still lets the rule be read, and the recurrence starts
        ' at the appointment's own start.
        Assert.Equal(sport.StartDateTime, sport.Recurrence.OccurrenceStartTime)
    End Sub

    ' Google hands out an events list a page at a time.
    <Fact>
    Public Sub Ereignisse_auf_spaeteren_Seiten()
        ' With one event per page, both the update of the second event and the import of the new
        ' one need events beyond the first page.
        server.Seitengroesse = 1
        Dim a = Termin("T-10", #12/21/2026 10:00#, #12/21/2026 11:00#)
        Dim b = Termin("T-11", #12/22/2026 10:00#, #12/22/2026 11:00#)
        Verbunden().Termin_Google(a)
        sync.Termin_Google(b)
        b.Subject = "Verschoben"
        sync.Google_Termin_update(b)
        Assert.Equal({"T-10", "T-11"}, Gespeichert().Select(Function(e) CStr(e("iCalUID"))))
        Assert.Equal("Verschoben", CStr(Gespeichert()(1)("summary")))
        Einstellen("{""iCalUID"":""handy-4"",""summary"":""Kino"",""start"":{""date"":""2027-01-08""},""end"":{""date"":""2027-01-09""}}")
        sync.GoogleEinlesen()
        Assert.Equal("handy-4", kalender.Appointments(2).Tag.ID)
        Assert.Single(sync.GetBitmapsForAppointment(b))
    End Sub

    <Fact>
    Public Sub Symbole_NachGoogleUndBeschreibung()
        Dim beides = Termin("A", #12/21/2026 10:00#, #12/21/2026 11:00#)
        beides.Description = "Notiz"
        Dim nurGoogle = Termin("B", #12/21/2026 12:00#, #12/21/2026 13:00#)
        Dim nurInfo = Termin("C", #12/21/2026 14:00#, #12/21/2026 15:00#, kalender.Owners("P2"))
        nurInfo.Description = "Notiz"
        Dim keins = Termin("D", #12/21/2026 16:00#, #12/21/2026 17:00#)
        Verbunden().Termin_Google(beides)
        sync.Termin_Google(nurGoogle)
        sync.GoogleEinlesen()
        ' Synchronised with a description gives two bitmaps; synchronised only or description only
        ' gives one; neither gives Nothing.
        Assert.Equal(2, sync.GetBitmapsForAppointment(beides).Length)
        Assert.Single(sync.GetBitmapsForAppointment(nurGoogle))
        Assert.Single(sync.GetBitmapsForAppointment(nurInfo))
        Assert.Null(sync.GetBitmapsForAppointment(keins))
    End Sub

    <Theory>
    <InlineData("RRULE:FREQ=DAILY;INTERVAL=3", RecurrencePatternFrequency.Daily, 3, 0, 0, 0, 0, 0)>
    <InlineData("RRULE:FREQ=WEEKLY;BYDAY=WE", RecurrencePatternFrequency.Weekly, 1, RecurrencePatternDaysOfWeek.Wednesday, 0, 0, 0, 0)>
    <InlineData("RRULE:FREQ=WEEKLY;BYDAY=MO,WE,FR", RecurrencePatternFrequency.Weekly, 1, RecurrencePatternDaysOfWeek.Monday Or RecurrencePatternDaysOfWeek.Wednesday Or RecurrencePatternDaysOfWeek.Friday, 0, 0, 0, 0)>
    <InlineData("RRULE:FREQ=MONTHLY;BYDAY=2TU", RecurrencePatternFrequency.Monthly, 1, RecurrencePatternDaysOfWeek.Tuesday, 0, 0, RecurrencePatternOccurrenceOfDayInMonth.Second, 0)>
    <InlineData("RRULE:FREQ=MONTHLY;BYDAY=FR;BYSETPOS=-1", RecurrencePatternFrequency.Monthly, 1, RecurrencePatternDaysOfWeek.Friday, 0, 0, RecurrencePatternOccurrenceOfDayInMonth.Last, 0)>
    <InlineData("RRULE:FREQ=MONTHLY;BYDAY=SU;BYSETPOS=5", RecurrencePatternFrequency.Monthly, 1, RecurrencePatternDaysOfWeek.Sunday, 0, 0, RecurrencePatternOccurrenceOfDayInMonth.FifthOrLast, 0)>
    <InlineData("RRULE:FREQ=YEARLY;BYMONTH=3;BYMONTHDAY=14;COUNT=5", RecurrencePatternFrequency.Yearly, 1, 0, 14, 3, 0, 5)>
    Public Sub RRuleEntschluesseln_Tabelle(regel As String, frequenz As RecurrencePatternFrequency, intervall As Integer, tage As RecurrencePatternDaysOfWeek,
                                           monatstag As Integer, monat As Integer, woche As RecurrencePatternOccurrenceOfDayInMonth, anzahl As Integer)
        ' Fields missing from the rule stay 0. BYDAY=2TU gives the second Tuesday, BYSETPOS -1
        ' gives Last, 5 gives FifthOrLast, and COUNT fills RangeMaxOccurrences.
        Dim r = sync.RRule_entschluesseln(regel)
        Assert.Equal(frequenz, r.PatternFrequency)
        Assert.Equal(intervall, r.PatternInterval)
        Assert.Equal(tage, r.PatternDaysOfWeek)
        Assert.Equal(monatstag, r.PatternDayOfMonth)
        Assert.Equal(monat, r.PatternMonthOfYear)
        Assert.Equal(woche, r.PatternOccurrenceOfDayInMonth)
        Assert.Equal(anzahl, r.RangeMaxOccurrences)
    End Sub

End Class
