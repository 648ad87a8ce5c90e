' Stand-in for DevExpress.XtraScheduler.iCalendar.iCalendarImporter: reads the VEVENTs of an iCalendar file (RFC 5545)
' into new appointments of the storage (rows of its bound table) and raises AppointmentImported for each.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Namespace DevExpress.XtraScheduler.iCalendar

    Public Class iCalendarImporter
        Private ReadOnly _storage As SchedulerDataStorage

        Public Event AppointmentImported As AppointmentImportedEventHandler

        Public Sub New(storage As SchedulerDataStorage)
            _storage = storage
        End Sub

        Public Sub Import(path As String)
            ' entfaltete Zeilen: eine Fortsetzungszeile beginnt mit Leerzeichen oder Tab
            Dim text = Regex.Replace(File.ReadAllText(path), "\r?\n[ \t]", "")
            Dim werte As Dictionary(Of String, String) = Nothing
            Dim imAlarm As Boolean
            For Each zeile In text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim m = Regex.Match(zeile, "^([A-Za-z-]+)((?:;[^:]*)?):(.*)$")
                If Not m.Success Then Continue For
                Dim name = m.Groups(1).Value.ToUpperInvariant(), param = m.Groups(2).Value, wert = m.Groups(3).Value
                If name = "BEGIN" AndAlso wert = "VEVENT" Then werte = New Dictionary(Of String, String)
                If name = "BEGIN" AndAlso wert = "VALARM" Then imAlarm = True
                If name = "END" AndAlso wert = "VALARM" Then imAlarm = False
                If werte Is Nothing Then Continue For
                If name = "END" AndAlso wert = "VEVENT" Then
                    Anlegen(werte)
                    werte = Nothing
                ElseIf imAlarm Then
                    If name = "TRIGGER" Then werte("TRIGGER") = wert
                ElseIf Not werte.ContainsKey(name) Then
                    werte(name) = wert
                    If param.ToUpperInvariant().Contains("VALUE=DATE") AndAlso Not param.ToUpperInvariant().Contains("DATE-TIME") Then werte(name & ";DATE") = ""
                End If
            Next
        End Sub

        Private Sub Anlegen(werte As Dictionary(Of String, String))
            Dim app = _storage.Appointments.Neu()
            app.Start = Zeit(werte("DTSTART"))
            app.End = If(werte.ContainsKey("DTEND"), Zeit(werte("DTEND")), app.Start)
            app.AllDay = werte.ContainsKey("DTSTART;DATE")
            app.Subject = Text(werte, "SUMMARY")
            app.Description = Text(werte, "DESCRIPTION")
            app.Location = Text(werte, "LOCATION")
            app.Type = If(werte.ContainsKey("RRULE"), AppointmentType.Pattern, AppointmentType.Normal)
            If werte.ContainsKey("RRULE") Then app.RecurrenceInfo = werte("RRULE")
            If werte.ContainsKey("TRIGGER") Then
                app.ReminderInfo = "<Reminders><Reminder TimeBeforeStart=""" & Dauer(werte("TRIGGER")).Duration().ToString() & """ /></Reminders>"
            End If
            RaiseEvent AppointmentImported(Me, New AppointmentImportedEventArgs(app))
        End Sub

        ' yyyyMMdd, yyyyMMddTHHmmss (floating, local) or ...Z (UTC, made local).
        Private Shared Function Zeit(wert As String) As DateTime
            If wert.Length = 8 Then Return DateTime.ParseExact(wert, "yyyyMMdd", CultureInfo.InvariantCulture)
            ' A TZID parameter is ignored, so a time given for a named zone is read as floating
            ' local time, whereas iCalendar defines it in that zone.
            Dim t = DateTime.ParseExact(wert.TrimEnd("Z"c), "yyyyMMdd\THHmmss", CultureInfo.InvariantCulture)
            Return If(wert.EndsWith("Z"), DateTime.SpecifyKind(t, DateTimeKind.Utc).ToLocalTime(), t)
        End Function

        Private Shared Function Text(werte As Dictionary(Of String, String), name As String) As String
            If Not werte.ContainsKey(name) Then Return Nothing
            Return Regex.Replace(werte(name), "\\([\\;,nN])", Function(m) If(m.Groups(1).Value.ToUpperInvariant() = "N", vbCrLf, m.Groups(1).Value))
        End Function

        ' An iCalendar duration such as -PT15M or -P1D.
        Private Shared Function Dauer(wert As String) As TimeSpan
            Dim m = Regex.Match(wert, "^([+-]?)P(?:(\d+)W)?(?:(\d+)D)?(?:T(?:(\d+)H)?(?:(\d+)M)?(?:(\d+)S)?)?$")
            Dim n = Function(i As Integer) If(m.Groups(i).Success, CInt(m.Groups(i).Value), 0)
            Dim d As New TimeSpan(n(2) * 7 + n(3), n(4), n(5), n(6))
            Return If(m.Groups(1).Value = "-", d.Negate(), d)
        End Function

    End Class

End Namespace
