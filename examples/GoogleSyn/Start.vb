' Does the host's part for GoogleSyn: reads the calendar (owners, appointments) from a file, creates
' GoogleSynchon with it, sets GoogleBenutzer, wires the shared events and runs one job, printing what came back.
' GoogleSynBeispiel.exe <datei> verbinden | kalender [Name] | senden <ID> | aendern <ID> <Betreff> | loeschen <ID> | einlesen | symbole
Imports System.IO
Imports Infragistics.Win.UltraWinSchedule
Imports GoogleSyn

Module Start
    ''' <summary>
    ''' This is held at module level so that Einlesen fills it and Main hands the same instance to
    ''' GoogleSynchon.
    ''' </summary>
    Private kalender As New UltraCalendarInfo()

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.WriteLine("Aufruf: GoogleSynBeispiel.exe <datei> verbinden|kalender [Name]|senden <ID>|aendern <ID> <Betreff>|loeschen <ID>|einlesen|symbole")
            Return 1
        End If
        ' UTF8Encoding(False) writes no byte order mark, so umlauts print without a stray prefix.
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Dim benutzer = Einlesen(args(0))
        ' The handlers are attached to the class before the instance exists, so they already see
        ' the events that GoogleVerbindung raises.
        AddHandler GoogleSynchon.MeldStartanzeigen, Sub(ja) Console.WriteLine("MeldStartanzeigen({0})", ja)
        AddHandler GoogleSynchon.GoogleVerbunden, Sub(ja, ausEinstellungen) Console.WriteLine("GoogleVerbunden({0}, {1})", ja, ausEinstellungen)
        AddHandler GoogleSynchon.FehlerGoogle, Sub() Console.WriteLine("FehlerGoogle")
        Dim sync As New GoogleSynchon(kalender)
        sync.GoogleBenutzer = benutzer
        sync.GoogleVerbindung()
        ' service is assigned only after authorization succeeds inside the Try, so Nothing here
        ' means the connection failed. That ends the run with code 2.
        If sync.service Is Nothing Then Return 2
        ' Every appointment from Einlesen has a Tag, so a.Tag.ID can be read. When no ID matches,
        ' termin is Nothing. For "kalender" the third argument is a name, and this lookup is
        ' simply not used.
        Dim termin = If(args.Length > 2, kalender.Appointments.Cast(Of Appointment).FirstOrDefault(Function(a) a.Tag.ID = args(2)), Nothing)
        Select Case args(1)
            Case "verbinden"
                Console.WriteLine("Kalender bei Google: " & String.Join(", ", sync.service.CalendarList.List().Execute().Items.Select(Function(k) k.Summary)))
            Case "kalender"
                For Each o As Owner In kalender.Owners
                    ' With a name given, only that owner's calendar is created. Otherwise it is
                    ' created for every owner whose Tag is True, the same owners that
                    ' Google_Termine_einlesen reads.
                    If If(args.Length > 2, o.Name = args(2), o.Tag = True) Then sync.Kalender_anlegen(o.Name)
                Next
                Console.WriteLine("Kalender bei Google: " & String.Join(", ", sync.service.CalendarList.List().Execute().Items.Select(Function(k) k.Summary)))
            Case "senden"
                sync.Termin_Google(termin)
                Zeigen(sync, termin.Owner.Name)
            Case "aendern"
                ' The subject is changed locally first. Google_Termin_update then sends the whole
                ' event rebuilt by gibTermin, and it inserts the event as new if the lookup or the
                ' update fails.
                termin.Subject = args(3)
                sync.Google_Termin_update(termin)
                Zeigen(sync, termin.Owner.Name)
            Case "loeschen"
                ' Google_Termin_löschen swallows its errors, so only the listing afterwards shows
                ' whether the event is gone.
                sync.Google_Termin_löschen(termin)
                Zeigen(sync, termin.Owner.Name)
            Case "einlesen", "symbole"
                ' Appointments at this index or later are the ones that GoogleEinlesen added.
                Dim vorher = kalender.Appointments.Count
                sync.GoogleEinlesen()
                For Each a As Appointment In kalender.Appointments
                    If args(1) = "symbole" Then
                        Dim bilder = sync.GetBitmapsForAppointment(a)
                        ' GetBitmapsForAppointment returns Nothing when no icon applies, which is
                        ' printed as 0.
                        Console.WriteLine("{0} {1}: {2} Symbol(e)", a.Tag.ID, a.Subject, If(bilder Is Nothing, 0, bilder.Length))
                    ElseIf kalender.Appointments.Cast(Of Appointment).ToList().IndexOf(a) >= vorher Then
                        Console.WriteLine("neu: {0} {1:g}-{2:g} {3} Person={4} Ort={5} Erinnerung={6}/{7} Wiederholung={8}", a.Tag.ID, a.StartDateTime, a.EndDateTime,
                            a.Subject, a.Owner.Name, a.Location, a.Reminder.Enabled, a.Reminder.DisplayInterval,
                            If(a.Recurrence Is Nothing, "-", a.Recurrence.PatternFrequency.ToString() & "/" & a.Recurrence.PatternInterval & "/" & a.Recurrence.PatternDaysOfWeek.ToString()))
                    End If
                Next
            Case Else
                Console.WriteLine("Unbekannter Auftrag: " & args(1))
                Return 1
        End Select
        Return 0
    End Function

    ' Prints the events of the owner's calendar as the server answers them.
    Private Sub Zeigen(sync As GoogleSynchon, person As String)
        ' Execute is called once without a PageToken, so only the first page of events is listed.
        For Each e In sync.service.Events.List(sync.GibCalendarID(person)).Execute().Items
            ' All-day events carry Date and timed ones carry DateTimeRaw. Only the first reminder
            ' override and the first recurrence line are shown, and "Standard" means no overrides.
            Console.WriteLine("Google: {0} | {1} | {2} - {3} | Ort: {4} | Erinnerung: {5} | {6} | {7}", e.ICalUID, e.Summary,
                If(e.Start.Date, e.Start.DateTimeRaw), If(e.End.Date, e.End.DateTimeRaw), e.Location,
                If(e.Reminders.Overrides Is Nothing, "Standard", e.Reminders.Overrides(0).Method & " " & e.Reminders.Overrides(0).Minutes),
                If(e.Recurrence Is Nothing, "", e.Recurrence(0)), e.Description?.Replace(vbCrLf, " / "))
        Next
    End Sub

    ' Builds the calendar from the file; returns the Google user.
    Private Function Einlesen(datei As String) As String
        Dim benutzer As String = Nothing
        ' The lines are Benutzer;user, Person;key;name;flag and Termin;ID;owner
        ' key;start;end;ja/nein;subject;location;description;street;name;phone;reminder
        ' minutes;frequency.
        For Each zeile In File.ReadAllLines(datei)
            Dim f = zeile.Split(";"c)
            Select Case f(0)
                Case "Benutzer"
                    benutzer = f(1)
                Case "Person"
                    ' The Boolean in Tag is the sync flag that GoogleSynchon checks with Owner.Tag
                    ' = True.
                    kalender.Owners.Add(f(1), f(2)).Tag = CBool(f(3))
                Case "Termin"
                    Dim a As New Appointment(CDate(f(3)), CDate(f(4)))
                    a.OwnerKey = f(2)
                    a.AllDayEvent = f(5) = "ja"
                    a.Subject = f(6) : a.Location = f(7) : a.Description = f(8)
                    a.Tag = New ExtendedAppointmentInfo() With {.ID = f(1), .Strasse = f(9), .AName = f(10), .Telefon = f(11)}
                    ' A value of 0 minutes disables the reminder but is still stored as the
                    ' interval.
                    a.Reminder.Enabled = CInt(f(12)) > 0
                    a.Reminder.DisplayInterval = CInt(f(12))
                    If f(13) <> "" Then
                        ' The frequency name is parsed ignoring case, so "weekly" gives Weekly.
                        ' The shift turns DayOfWeek, Sunday 0 to Saturday 6, into one bit:
                        ' Wednesday 3 gives 8.
                        a.Recurrence = New AppointmentRecurrence() With {.PatternFrequency = [Enum].Parse(GetType(RecurrencePatternFrequency), f(13), True),
                            .PatternDaysOfWeek = 1 << a.StartDateTime.DayOfWeek, .PatternDayOfMonth = a.StartDateTime.Day, .PatternMonthOfYear = a.StartDateTime.Month}
                    End If
                    kalender.Appointments.Add(a)
            End Select
        Next
        ' This stays Nothing when the file has no Benutzer line.
        Return benutzer
    End Function
End Module
