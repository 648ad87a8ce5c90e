' Example doing the host's part for the Import dialog (Importieren): a calendar with the owners from a file
' (argument 1: one owner a line, "Key;Name;Colour"), the new database's path (argument 2), handlers for the shared
' events that report what they get (_terminSave stores the appointment in the calendar, as the host does); then it
' shows Import and lists the calendar's appointments when the dialog is closed.
Imports Importieren
Imports Infragistics.Win.UltraWinSchedule

Module Beispiel

    Private ReadOnly kalender As New UltraCalendarInfo()

    <STAThread>
    Sub Main(args As String())
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        If args.Length < 2 Then
            Console.WriteLine("Aufruf: ImportierenBeispiel.exe <Besitzerdatei> <neue Datenbank>")
            Return
        End If
        For Each zeile In IO.File.ReadAllLines(args(0))
            Dim teile = zeile.Split(";"c)
            If teile.Length < 2 Then Continue For
            Dim besitzer = kalender.Owners.Add(teile(0).Trim(), teile(1).Trim())
            If teile.Length > 2 Then besitzer.WorkingHourTimeSlotAppearance.BackColor = ColorTranslator.FromHtml(teile(2).Trim())
        Next

        AddHandler Import.neuLaden, Sub(was) Console.WriteLine("neuLaden: " & was)
        AddHandler Import._einstellungen,
            Sub(intervall, start, stunden, groupfarbe, wochentage)
                Console.WriteLine("_einstellungen: intervall={0} start={1} stunden={2} groupfarbe={3} wochentage={4}",
                                  intervall, start, stunden, groupfarbe, wochentage)
            End Sub
        AddHandler Import._terminSave,
            Sub(termin, zeile)
                Console.WriteLine("_terminSave: " & Beschreibung(termin))
                kalender.Appointments.Add(termin)
            End Sub

        Application.EnableVisualStyles()
        Application.Run(New Import(kalender, New DataSet(), args(1)))

        For Each termin As Appointment In kalender.Appointments
            Console.WriteLine("im Kalender: " & Beschreibung(termin))
        Next
    End Sub

    Private Function Beschreibung(t As Appointment) As String
        Dim text = String.Format("{0} | {1:g} - {2:g} | {3} | ganztägig={4} | Ort={5} | Text={6} | Erinnerung={7}",
                                 t.OwnerKey, t.StartDateTime, t.EndDateTime, t.Subject, t.AllDayEvent, t.Location, t.Description,
                                 If(t.Reminder.Enabled, t.Reminder.DisplayInterval & " " & t.Reminder.DisplayIntervalUnits.ToString(), "aus"))
        If t.Recurrence Is Nothing Then Return text & " | keine Wiederholung"
        With t.Recurrence
            Return text & String.Format(" | Wiederholung {0} alle {1}, Tage={2}, {3} ab {4:d} bis {5:d}, max {6}, Dauer {7}",
                                        .PatternFrequency, .PatternInterval, .PatternDaysOfWeek, .RangeLimit,
                                        .RangeStartDate, .RangeEndDate, .RangeMaxOccurrences, .OccurrenceDuration)
        End With
    End Function

End Module
