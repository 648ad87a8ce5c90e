' Keeps an Infragistics schedule in step with Google Calendar, where each schedule owner is
' matched to the Google calendar whose summary equals the owner's name. GoogleVerbindung has to
' run first, because it builds the shared CalendarService that every other Google call uses. Going
' out, gibTermin turns an appointment into an event whose ICalUID is the appointment Tag's ID, and
' the insert, update and delete methods send it. Coming in, GoogleEinlesen gathers the ICalUIDs of
' events in the owners' calendars into GoogleItems and adds each one that has no local
' appointment, through GoogleTerminEintragen and RRule_entschluesseln. GetBitmapsForAppointment
' reads GoogleItems afterwards to mark which appointments are known at Google.
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Calendar.v3
Imports Google.Apis.Calendar.v3.Data

Imports Google.Apis.Services
Imports Google.Apis.Util.Store
Imports System.Threading
Imports System.IO
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinSchedule



Public Class GoogleSynchon
    ''' <summary>
    ''' Raised with False when a connection attempt starts, and with True after a successful one
    ''' unless kommtvonEinstellungen is set.
    ''' </summary>
    Public Shared Event MeldStartanzeigen(JANEIN As Boolean)
    ''' <summary>
    ''' Raised once per connection attempt with its outcome; the second argument passes
    ''' kommtvonEinstellungen through unchanged.
    ''' </summary>
    Public Shared Event GoogleVerbunden(JANEIN As Boolean, kommtvonEinstellungen As Boolean)
    Public Shared Event TerminEintragen(_Termin As Appointment)
    Public Shared Event Test(_testAppID As String)
    Public Shared Event FehlerGoogle()
    Public Shared Event TimerAnAus(AnAus As Boolean)

    Public service As CalendarService
    ''' <summary>
    ''' Holds ICalUIDs of Google events. Google_Termine_einlesen appends to it without clearing, so
    ''' GoogleEinlesen clears it first; GetBitmapsForAppointment tests membership.
    ''' </summary>
    Public GoogleItems As New ArrayList
    Public GoogleBenutzer As String
    ''' <summary>
    ''' When True, a successful GoogleVerbindung skips MeldStartanzeigen(True); either way the value
    ''' is forwarded in GoogleVerbunden.
    ''' </summary>
    Public kommtvonEinstellungen As Boolean = False

    Public _UltraCalendar As UltraCalendarInfo
    ''' <summary>
    ''' Work lists of GoogleEinlesen only: created at its start and emptied at its end, and Nothing
    ''' before its first call.
    ''' </summary>
    Public AppoinItems As ArrayList
    Public FehltItems As ArrayList

    ''' <summary>
    ''' The schedule kept here is the one GoogleEinlesen reads and adds appointments to.
    ''' </summary>
    Public Sub New(UltraCalendar As UltraCalendarInfo)
        _UltraCalendar = UltraCalendar

    End Sub
    ''' <summary>
    ''' Blocks the calling thread on each .Result until token loading and authorization finish.
    ''' </summary>
    Public Sub GoogleVerbindung()

        RaiseEvent MeldStartanzeigen(False)
        Dim clientsec As New Google.Apis.Auth.OAuth2.ClientSecrets
        clientsec.ClientId = "YOUR_CLIENT_ID"
        clientsec.ClientSecret = "YOUR_CLIENT_SECRET"
        Dim init As New Flows.AuthorizationCodeFlow.Initializer("https://accounts.google.com/o/oauth2/auth", "https://accounts.google.com/o/oauth2/token")
        init.ClientSecrets = clientsec
        Dim flow As New Flows.AuthorizationCodeFlow(init)
        Dim token As Responses.TokenResponse = flow.LoadTokenAsync(GoogleBenutzer, CancellationToken.None).Result
        Dim credential As New UserCredential(flow, GoogleBenutzer, token)
        Try
            ' Asks for the Calendar scope under the fixed user key "user"; the credential it
            ' returns replaces the one built just above.
            credential = GoogleWebAuthorizationBroker.AuthorizeAsync(clientsec, {CalendarService.Scope.Calendar}, "user", CancellationToken.None, Nothing).Result
            Dim bcsinit As New BaseClientService.Initializer
            bcsinit.HttpClientInitializer = credential
            bcsinit.ApplicationName = "Termin1"
            service = New CalendarService(bcsinit)
        Catch ex As Exception
            MsgBox(ex.Message)
            RaiseEvent GoogleVerbunden(False, kommtvonEinstellungen)
            Exit Sub
        End Try
        If kommtvonEinstellungen = False Then
            RaiseEvent MeldStartanzeigen(True)
        End If

        RaiseEvent GoogleVerbunden(True, kommtvonEinstellungen)
    End Sub
    ''' <summary>
    ''' Creates a Google calendar named _Name only when no calendar list entry has that summary, so
    ''' calling it twice with one name adds only one calendar. The Meldung form stays open for the
    ''' duration.
    ''' </summary>
    Public Sub Kalender_anlegen(_Name As String)
        Dim NeuMeldung As New Meldung
        NeuMeldung.Label1.Text = "Einen Moment noch..., ich lege den Kalender bei Google an!"
        NeuMeldung.Show()
        Dim allcalendars As IList(Of CalendarListEntry) = service.CalendarList.List().Execute().Items
        Dim _ID As String = String.Empty
        For Each calendar In allcalendars
            If calendar.Summary = _Name Then
                _ID = calendar.Id
            End If
        Next
        ' An empty _ID means no match was found; a match only suppresses the insert, and its ID is
        ' not used further.
        If _ID = String.Empty Then
            Dim acal As New Calendar()
            acal.Summary = _Name
            acal.Location = "Teilnehmer"
            acal.TimeZone = "Europe/Berlin"
            service.Calendars.Insert(acal).Execute()
        End If
        NeuMeldung.Close()
    End Sub
    ''' <summary>
    ''' Any error, from the calendar lookup as well as from the insert, ends in the same message
    ''' box.
    ''' </summary>
    Public Sub Termin_Google(_Termin As Appointment)
        Try
            Dim ziel_calend_ID As String = GibCalendarID(_Termin.Owner.Name)
            Dim nEvent As [Event] = gibTermin(_Termin)
            service.Events.Insert(nEvent, ziel_calend_ID).Execute()

        Catch ex As Exception
            MessageBox.Show("Beim anlegen des Termines bei GooGle ist ein Fehler aufgetreten.", "Fehler bei Google")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the ID of the first calendar list entry whose summary equals the owner name, or the
    ''' text "Fehler" when none does. The parameter has no declared type, so the comparison is
    ''' late-bound.
    ''' </summary>
    Public Function GibCalendarID(_OwnerName) As String

        Dim allcalendars = service.CalendarList.List().Execute.Items
        For Each calendar In allcalendars
            If calendar.Summary = _OwnerName Then
                Return calendar.Id
            End If
        Next
        Return "Fehler"
    End Function
    ''' <summary>
    ''' If the lookup or the update throws, for example because the event does not exist at Google
    ''' yet, the appointment is inserted instead.
    ''' </summary>
    Public Sub Google_Termin_update(_Termin As Appointment)
        Try
            Dim ziel_calend_ID As String = GibCalendarID(_Termin.Owner.Name)

            Dim Event_ID As String = Getevent_id(_Termin, ziel_calend_ID)
            Dim updateEvent As [Event] = gibTermin(_Termin)
            service.Events.Update(updateEvent, ziel_calend_ID, Event_ID).Execute()
        Catch ex As Exception
            Termin_Google(_Termin)
        End Try
    End Sub
    ''' <summary>
    ''' Google's event Id differs from the ICalUID, so the event is found by comparing every ICalUID
    ''' in the calendar, across all pages, with Tag.ID, the value gibTermin writes into ICalUID.
    ''' </summary>
    Function Getevent_id(_Termin As Appointment, CalendarID As String) As String
        Dim request As EventsResource.ListRequest = service.Events.List(CalendarID)


        Dim Vergleich As String = _Termin.Tag.ID
        For Each Ereignis In AlleEreignisse(request)

            If Ereignis.ICalUID = Vergleich Then
                Return Ereignis.Id
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' All events of the list request: Google returns them a page at a time.
    ''' </summary>
    Private Function AlleEreignisse(request As EventsResource.ListRequest) As List(Of [Event])
        Dim Ereignisse As New List(Of [Event])
        Do
            Dim Seite As Events = request.Execute()
            Ereignisse.AddRange(Seite.Items)
            ' NextPageToken is Nothing on the last page, which ends the loop and also leaves the
            ' request's PageToken back at Nothing.
            request.PageToken = Seite.NextPageToken
        Loop While request.PageToken IsNot Nothing
        Return Ereignisse
    End Function
    ''' <summary>
    ''' Builds an event from the appointment without sending it; the appointment's Tag must be set,
    ''' because street, name, phone and ID are read from it late-bound.
    ''' </summary>
    Public Function gibTermin(_Termin As Appointment) As Google.Apis.Calendar.v3.Data.Event
        Dim _Event As New Google.Apis.Calendar.v3.Data.Event()
        Dim EventDateTimeStart As New EventDateTime()
        Dim EventDateTimeEnd As New EventDateTime()

        ' All-day appointments are sent as date-only strings in yyyy-MM-dd form, and timed ones as
        ' full date and time; both use the Berlin time zone.
        If _Termin.AllDayEvent = True Then
            EventDateTimeStart.Date = _Termin.StartDateTime.ToString("yyyy-MM-dd")
            EventDateTimeStart.TimeZone = "Europe/Berlin"
            EventDateTimeEnd.Date = _Termin.EndDateTime.ToString("yyyy-MM-dd")
            EventDateTimeEnd.TimeZone = "Europe/Berlin"
        Else
            EventDateTimeStart.DateTime = _Termin.StartDateTime
            EventDateTimeStart.TimeZone = "Europe/Berlin"
            EventDateTimeEnd.DateTime = _Termin.EndDateTime
            EventDateTimeEnd.TimeZone = "Europe/Berlin"
        End If

        _Event.Start = EventDateTimeStart
        _Event.End = EventDateTimeEnd
        ' Location is the street followed by ", " and the appointment location, or the location
        ' alone when Tag.Strasse is Nothing; street "Hauptstr. 1" and location "Bonn" give
        ' "Hauptstr. 1, Bonn".
        Dim _Location As String = Nothing
        If _Termin.Tag.Strasse IsNot Nothing Then _Location = _Location & _Termin.Tag.Strasse & ", "
        _Location = _Location & _Termin.Location
        _Event.Location = _Location
        _Event.Summary = _Termin.Subject
        ' Description is built from the name line, a "Telefon: " line and the appointment's own
        ' text, and any part that is Nothing is left out.
        Dim _Description As String = Nothing
        If _Termin.Tag.AName IsNot Nothing Then _Description = _Description & _Termin.Tag.AName & vbNewLine


        If _Termin.Tag.Telefon IsNot Nothing Then _Description = _Description & "Telefon: " & _Termin.Tag.Telefon & vbNewLine

        If _Termin.Description Is Nothing = False Then _Description = _Description & _Termin.Description
        _Event.Description = _Description

        ' An enabled reminder becomes a single popup override with DisplayInterval minutes and
        ' turns off the calendar's default reminders; a disabled one leaves Reminders unset.
        If _Termin.Reminder.Enabled = True Then
            Dim reminder_One As New Google.Apis.Calendar.v3.Data.EventReminder()
            reminder_One.Minutes = _Termin.Reminder.DisplayInterval
            reminder_One.Method = "popup"
            Dim reminders As New List(Of EventReminder)()
            reminders.Add(reminder_One)
            Dim newReminders As New Google.Apis.Calendar.v3.Data.Event.RemindersData
            newReminders.UseDefault = False
            newReminders.Overrides = reminders
            _Event.Reminders = newReminders

        End If
        ' The recurrence is taken from the library's own iCalendar export: the appointment is
        ' written to a fixed file, which is overwritten on each call, and read back line by line.
        If Directory.Exists("C:\Temp") = False Then
            Directory.CreateDirectory("C:\Temp")
        End If
        Dim fs As New FileStream("C:\Temp\goog.ics", FileMode.Create, FileAccess.Write, FileShare.None)
        UltraCalendarInfo.ExportICalendar(_Termin, fs)
        fs.Close()
        ' This ICalUID is the key that Getevent_id, GoogleEinlesen and GetBitmapsForAppointment
        ' use to match events with appointments.
        _Event.ICalUID = _Termin.Tag.ID
        For Each Line In File.ReadLines("C:\Temp\goog.ics")
            ' The length check keeps Substring(0, 6) from throwing on lines of five characters or
            ' fewer. If several RRULE lines occur, the last one wins; if there are none,
            ' Recurrence stays unset.
            If Line.Length > 5 Then
                If Line.Substring(0, 6) = "RRULE:" Then
                    _Event.Recurrence = New List(Of String)() From {Line}
                End If
            End If
        Next
        Return _Event
    End Function
    ''' <summary>
    ''' For each owner whose Tag is True, appends the ICalUIDs of all events in the matching
    ''' calendar. The first failure raises FehlerGoogle and returns, so owners already read remain
    ''' in GoogleItems and the rest are skipped.
    ''' </summary>
    Public Sub Google_Termine_einlesen(_UltraCalendar As UltraCalendarInfo)

        Dim Iter As OwnersCollection.OwnerEnumerator = _UltraCalendar.Owners.GetEnumerator
        Do While Iter.MoveNext
            Dim Owner As Owner = Iter.Current
            If Owner.Tag = True Then
                Try
                    Dim ziel_calend_ID As String = GibCalendarID(Owner.Name)
                    Dim request As EventsResource.ListRequest = service.Events.List(ziel_calend_ID)
                    For Each Arbeits_Event As [Event] In AlleEreignisse(request)
                        GoogleItems.Add(Arbeits_Event.ICalUID)

                    Next
                Catch ex As Exception
                    RaiseEvent FehlerGoogle()
                    Exit Sub
                End Try
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Any exception ends the method without a message or an event, so the caller cannot tell
    ''' whether the delete happened.
    ''' </summary>
    Public Sub Google_Termin_löschen(_Termin As Appointment)
        Try

            Dim ziel_calend_ID As String = String.Empty
            Dim allcalendars As IList(Of CalendarListEntry) = service.CalendarList.List().Execute().Items

            ' Stops at the first calendar whose summary equals the owner's name, as GibCalendarID
            ' does.
            For Each calendar In allcalendars
                If calendar.Summary = _Termin.Owner.Name Then
                    ziel_calend_ID = calendar.Id
                    Exit For
                End If
            Next
            Dim Event_ID As String = Getevent_id(_Termin, ziel_calend_ID)
            service.Events.Delete(ziel_calend_ID, Event_ID).Execute()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reads the ICalUIDs from Google, gathers the local appointment IDs, computes the IDs that
    ''' exist only at Google, and imports each of those once.
    ''' </summary>
    Public Sub GoogleEinlesen()
        GoogleItems.Clear()
        Google_Termine_einlesen(_UltraCalendar)
        AppoinItems = New ArrayList()
        FehltItems = New ArrayList
        For Each appt In _UltraCalendar.Appointments
            If appt.Tag IsNot Nothing Then
                If appt.Tag.ID = Nothing Then
                    ' An appointment with a Tag but no ID gets a new GUID here, which changes
                    ' local data, so it can be matched once gibTermin sends it.
                    appt.Tag.ID = Guid.NewGuid.ToString
                End If
                AppoinItems.Add(appt.Tag.ID.ToString.TrimEnd)
            End If

        Next

        For Each googleID As String In GoogleItems
            ' Both sides are compared after TrimEnd. Google IDs A, B and C against local IDs A and
            ' C give FehltItems = {B}.
            If AppoinItems.Contains(googleID.TrimEnd) = False Then

                FehltItems.Add(googleID.TrimEnd)

            End If


        Next

        If FehltItems.Count > 0 Then
            Dim allcalendars As IList(Of CalendarListEntry)
            For Each fehlendeID As String In FehltItems
                ' For each missing ID every calendar and every event are listed again. An event
                ' found in several calendars is imported once, from the first.
                allcalendars = service.CalendarList.List().Execute().Items
                For Each calendar In allcalendars
                    Dim request As EventsResource.ListRequest = service.Events.List(calendar.Id)
                    For Each Arbeits_Event As [Event] In AlleEreignisse(request)

                        ' The And evaluates both sides. Adding the ID to AppoinItems after an
                        ' import makes the second check fail for any later copy of the same event.
                        If Arbeits_Event.ICalUID.ToString = fehlendeID And AppoinItems.Contains(fehlendeID) = False Then
                            GoogleTerminEintragen(Arbeits_Event, calendar.Id)
                            AppoinItems.Add(fehlendeID)
                        End If
                    Next
                Next
            Next

        End If
        ' Clearing these lists leaves GoogleItems as the only result kept after this method
        ' returns.
        FehltItems.Clear()
        AppoinItems.Clear()

    End Sub
    ''' <summary>
    ''' Builds one appointment from a Google event and adds it to the schedule, unless no owner
    ''' matches the organizer.
    ''' </summary>
    Private Sub GoogleTerminEintragen(CalendarEvent As [Event], _CalendarID As String)
        Dim Eigentümer As Owner = Nothing
        Dim _extendedAppointmentInfo As ExtendedAppointmentInfo
        Dim EventDateTimeStart As EventDateTime = CalendarEvent.Start
        Dim EventDateTimeEnd As EventDateTime = CalendarEvent.End
        Dim neuerTermin As Appointment
        ' A timed event carries DateTime, while an all-day event carries only Date, and that case
        ' builds an all-day appointment from the date strings.
        If EventDateTimeStart.DateTime.ToString = Nothing Then
            neuerTermin = New Appointment(EventDateTimeStart.Date, EventDateTimeEnd.Date)
            neuerTermin.AllDayEvent = True
        Else
            neuerTermin = New Appointment(EventDateTimeStart.DateTime, EventDateTimeEnd.DateTime)

        End If
        For Each besitzer As Owner In _UltraCalendar.Owners

            ' The owner is found by the organizer's display name. An event whose organizer is no
            ' owner, such as one from another user, is not taken over.
            If besitzer.Name = CalendarEvent.Organizer.DisplayName Then
                Eigentümer = besitzer
                Exit For
            End If

        Next
        If Eigentümer Is Nothing Then Exit Sub

        neuerTermin.Owner = Eigentümer
        neuerTermin.Subject = CalendarEvent.Summary
        neuerTermin.Location = CalendarEvent.Location
        neuerTermin.Description = CalendarEvent.Description
        ' DataKey receives the current date as a short date string.
        neuerTermin.DataKey = DateTime.Now.ToShortDateString

        ' The Tag's ID is the event's ICalUID, so the next GoogleEinlesen finds this appointment
        ' in AppoinItems and does not import it again. Both owner fields take the owner's Key.
        _extendedAppointmentInfo = New ExtendedAppointmentInfo()
        _extendedAppointmentInfo.ID = CalendarEvent.ICalUID
        _extendedAppointmentInfo.PersonWer = Eigentümer.Key
        _extendedAppointmentInfo.RepOwner = Eigentümer.Key
        neuerTermin.Tag = _extendedAppointmentInfo

        ' Only the first override is taken over, whatever its method, and only its minutes value
        ' is used.
        If Not CalendarEvent.Reminders.Overrides Is Nothing Then
            Dim _googleReminder As EventReminder = CalendarEvent.Reminders.Overrides(0)
            Dim _reminder As Reminder = New Reminder()
            _reminder.DisplayInterval = _googleReminder.Minutes.Value
            neuerTermin.Reminder = _reminder
            neuerTermin.Reminder.Enabled = True
        End If



        If Not CalendarEvent.Recurrence Is Nothing Then
            If CalendarEvent.Recurrence.Count > 0 Then
                Dim _appointmentRecurrence As New AppointmentRecurrence()
                ' The list may also hold EXDATE or RDATE lines; the rule is the RRULE line.
                For Each Regel As String In CalendarEvent.Recurrence
                    If Regel.StartsWith("RRULE:") Then _appointmentRecurrence = RRule_entschluesseln(Regel)
                Next
                ' If no line starts with "RRULE:", a default AppointmentRecurrence is attached; in
                ' either case the pattern starts with the appointment.
                _appointmentRecurrence.OccurrenceStartTime = neuerTermin.StartDateTime
                neuerTermin.Recurrence = _appointmentRecurrence

            End If
        End If
        _UltraCalendar.Appointments.Add(neuerTermin)
    End Sub

    ''' <summary>
    ''' Parses one RRULE line into a recurrence pattern: it strips the six-character prefix, splits
    ''' the rest on ";" into name/value pairs, and maps each known name.
    ''' "RRULE:FREQ=WEEKLY;INTERVAL=2;BYDAY=MO,WE" gives Weekly, interval 2, Monday and Wednesday.
    ''' Every part must contain "=", otherwise part(1) throws.
    ''' </summary>
    Public Function RRule_entschluesseln(ByRef _RRule As String) As AppointmentRecurrence
        Dim _ErsteRRule As String = _RRule.Substring(6)
        Dim _RRulenListe As String() = _ErsteRRule.Split(";")
        ' One row per rule part: column 0 holds the name and column 1 the value.
        Dim regelTeile(_RRulenListe.Count - 1, 1) As String
        Dim zeile As Integer = 0
        For Each Teil As String In _RRulenListe
            Dim part As String() = Teil.Split("=")
            regelTeile(zeile, 0) = part(0)
            regelTeile(zeile, 1) = part(1)
            zeile += 1

        Next
        Dim _AppointmentrecurrenceNew As New AppointmentRecurrence

        ' The array has two columns, so Length / 2 is the row count; three parts give Length 6 and
        ' rows 0 to 2.
        For i As Integer = 0 To regelTeile.Length / 2 - 1
            Select Case regelTeile(i, 0)
                Case "FREQ"
                    If regelTeile(i, 1) = "MONTHLY" Then _AppointmentrecurrenceNew.PatternFrequency = RecurrencePatternFrequency.Monthly
                    If regelTeile(i, 1) = "DAILY" Then _AppointmentrecurrenceNew.PatternFrequency = RecurrencePatternFrequency.Daily
                    If regelTeile(i, 1) = "WEEKLY" Then _AppointmentrecurrenceNew.PatternFrequency = RecurrencePatternFrequency.Weekly
                    If regelTeile(i, 1) = "YEARLY" Then _AppointmentrecurrenceNew.PatternFrequency = RecurrencePatternFrequency.Yearly
                Case "INTERVAL"
                    ' The string values in this Case and the following ones are converted to
                    ' numbers implicitly on assignment.
                    _AppointmentrecurrenceNew.PatternInterval = regelTeile(i, 1)
                Case "BYDAY"
                    ' A list of days ("MO,WE"), each maybe with its place in the month ("2TU", "-1FR").
                    Dim Wochentage As RecurrencePatternDaysOfWeek = 0
                    If regelTeile(i, 1).Contains("SU") Then Wochentage = (Wochentage Or RecurrencePatternDaysOfWeek.Sunday)
                    If regelTeile(i, 1).Contains("MO") Then Wochentage = (Wochentage Or RecurrencePatternDaysOfWeek.Monday)
                    If regelTeile(i, 1).Contains("TU") Then Wochentage = (Wochentage Or RecurrencePatternDaysOfWeek.Tuesday)
                    If regelTeile(i, 1).Contains("WE") Then Wochentage = (Wochentage Or RecurrencePatternDaysOfWeek.Wednesday)
                    If regelTeile(i, 1).Contains("TH") Then Wochentage = (Wochentage Or RecurrencePatternDaysOfWeek.Thursday)
                    If regelTeile(i, 1).Contains("FR") Then Wochentage = (Wochentage Or RecurrencePatternDaysOfWeek.Friday)
                    If regelTeile(i, 1).Contains("SA") Then Wochentage = (Wochentage Or RecurrencePatternDaysOfWeek.Saturday)
                    _AppointmentrecurrenceNew.PatternDaysOfWeek = Wochentage
                    ' The place is read as BYSETPOS reads it.
                    If Val(regelTeile(i, 1)) <> 0 Then _AppointmentrecurrenceNew.PatternOccurrenceOfDayInMonth = RRule_entschluesseln("RRULE:BYSETPOS=" & Val(regelTeile(i, 1))).PatternOccurrenceOfDayInMonth
                Case "BYMONTHDAY"
                    _AppointmentrecurrenceNew.PatternDayOfMonth = regelTeile(i, 1)
                Case "BYMONTH"
                    _AppointmentrecurrenceNew.PatternMonthOfYear = regelTeile(i, 1)
                Case "BYSETPOS"
                    ' The string value is compared numerically. 1 to 4 map to First to Fourth, -1
                    ' maps to Last and 5 to FifthOrLast; other values leave the default.
                    If regelTeile(i, 1) = 1 Then _AppointmentrecurrenceNew.PatternOccurrenceOfDayInMonth = RecurrencePatternOccurrenceOfDayInMonth.First
                    If regelTeile(i, 1) = 2 Then _AppointmentrecurrenceNew.PatternOccurrenceOfDayInMonth = RecurrencePatternOccurrenceOfDayInMonth.Second
                    If regelTeile(i, 1) = 3 Then _AppointmentrecurrenceNew.PatternOccurrenceOfDayInMonth = RecurrencePatternOccurrenceOfDayInMonth.Third
                    If regelTeile(i, 1) = 4 Then _AppointmentrecurrenceNew.PatternOccurrenceOfDayInMonth = RecurrencePatternOccurrenceOfDayInMonth.Fourth
                    If regelTeile(i, 1) = -1 Then _AppointmentrecurrenceNew.PatternOccurrenceOfDayInMonth = RecurrencePatternOccurrenceOfDayInMonth.Last
                    If regelTeile(i, 1) = 5 Then _AppointmentrecurrenceNew.PatternOccurrenceOfDayInMonth = RecurrencePatternOccurrenceOfDayInMonth.FifthOrLast
                ' Keys without a Case, such as UNTIL or WKST, leave the pattern unchanged.
                Case "COUNT"
                    _AppointmentrecurrenceNew.RangeMaxOccurrences = regelTeile(i, 1)
            End Select
        Next
        Return _AppointmentrecurrenceNew
    End Function

    ''' <summary>
    ''' Returns the Google icon when the owner's Tag is True and the appointment's ID is in
    ''' GoogleItems, the info icon when the description is not empty, both icons when both hold, and
    ''' Nothing otherwise. The later assignments overwrite the earlier ones.
    ''' </summary>
    Public Function GetBitmapsForAppointment(ByVal appt As Appointment) As Bitmap()
        Dim result() As Bitmap = Nothing
        Dim istgoogle As Boolean = False
        If appt.Owner.Tag = True And GoogleItems.Count > 0 Then
            If appt.Tag Is Nothing = False Then
                If GoogleItems.Contains(appt.Tag.ID) = True Then
                    istgoogle = True
                End If
            End If
        End If
        If istgoogle = True Then
            result = New Bitmap() {New Bitmap(My.Resources.google)}
        End If

        If appt.Description.Length > 0 And istgoogle = False Then
            result = New Bitmap() {New Bitmap(My.Resources.eventlogInfo)}
        End If

        If istgoogle = True And appt.Description.Length > 0 Then
            result = New Bitmap() {New Bitmap(My.Resources.google), New Bitmap(My.Resources.eventlogInfo)}
        End If

        Return result
    End Function

End Class
