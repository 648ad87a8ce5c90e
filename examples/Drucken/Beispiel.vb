' Example doing the host's part for the PrintDialog (Drucken): a calendar read from a file (argument 1), a look and a
' day view, and the dialog's arguments Nummer, ModulZaehler, SelectIndex, EStart, EStunden (arguments 2 to 6; "-" for
' no Nummer). It shows the dialog and, once it is closed, lists which owners are visible.
' Lines of the calendar file (fields separated by ";", "\n" in a text is a line break):
'   Tag;<active day>
'   Person;<key>;<name>[;<colour>]
'   Termin;<owner key>;<start>;<end>;<subject>;<location>;<description>;<name>;<street>;<phone>[;unsichtbar]
'   (start and end without a time make an all-day appointment)
Imports Drucken
Imports Infragistics.Win.UltraWinSchedule

Module Beispiel

    <STAThread>
    Sub Main(args As String())
        If args.Length < 6 Then
            Console.WriteLine("Aufruf: DruckenBeispiel.exe <Kalenderdatei> <Nummer|-> <ModulZaehler> <SelectIndex> <EStart> <EStunden>")
            Return
        End If
        Dim kalender = KalenderLesen(args(0))
        Dim dialog As New PrintDialog(If(args(1) = "-", "", args(1)), CInt(args(2)), CInt(args(3)), CInt(args(4)), CInt(args(5)),
                                      New UltraCalendarLook(), kalender, New UltraDayView With {.CalendarInfo = kalender})
        Application.EnableVisualStyles()
        Application.Run(dialog)
        For Each besitzer As Owner In kalender.Owners
            Console.WriteLine("{0}: sichtbar={1}", besitzer.Name, besitzer.Visible)
        Next
    End Sub

    Public Function KalenderLesen(datei As String) As UltraCalendarInfo
        Dim kalender As New UltraCalendarInfo()
        For Each zeile In IO.File.ReadAllLines(datei)
            Dim f = zeile.Replace("\n", vbCrLf).Split(";"c)
            Select Case f(0)
                Case "Tag"
                    kalender.ActiveDay = CDate(f(1))
                Case "Person"
                    Dim besitzer = kalender.Owners.Add(f(1), f(2))
                    If f.Length > 3 Then besitzer.WorkingHourTimeSlotAppearance.BackColor = ColorTranslator.FromHtml(f(3))
                    If f.Length > 4 Then besitzer.Visible = False
                Case "Termin"
                    Dim termin As New Appointment(CDate(f(2)), CDate(f(3))) With {
                        .OwnerKey = f(1), .Subject = f(4), .Location = f(5), .Description = f(6), .AllDayEvent = Not f(2).Contains(":"),
                        .Tag = New ExtendedAppointmentInfo With {.AName = f(7), .Strasse = f(8), .Telefon = f(9)}}
                    kalender.Appointments.Add(termin)
            End Select
        Next
        Return kalender
    End Function

End Module
