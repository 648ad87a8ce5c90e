' Stand-in for Infragistics.Win.UltraWinSchedule.UltraCalendarInfo (calendar model): owners and appointments of a
' calendar, and the iCalendar export of one appointment (a VEVENT with RRULE and VALARM).
Imports System.IO
Imports System.Text

Namespace Infragistics.Win.UltraWinSchedule

    Partial Public Class UltraCalendarInfo
        Inherits System.ComponentModel.Component

        Public ReadOnly Property Owners As New OwnersCollection()
        Public ReadOnly Property Appointments As AppointmentsCollection

        Public Sub New()
            Appointments = New AppointmentsCollection(Me)
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ' Writes the appointment as an iCalendar file (RFC 5545) to the stream; the stream stays open.
        Public Shared Sub ExportICalendar(appointment As Appointment, stream As Stream)
            Dim w As New StreamWriter(stream, New UTF8Encoding(False), 1024, True)
            w.NewLine = vbCrLf
            w.WriteLine("BEGIN:VCALENDAR")
            w.WriteLine("VERSION:2.0")
            w.WriteLine("PRODID:-//stubs//UltraCalendarInfo//DE")
            w.WriteLine("BEGIN:VEVENT")
            w.WriteLine("UID:" & appointment.Uid)
            w.WriteLine("DTSTAMP:" & DateTime.UtcNow.ToString("yyyyMMdd\THHmmss\Z"))
            With appointment
                If .AllDayEvent Then
                    Dim ende As DateTime = .EndDateTime.Date
                    If ende <= .StartDateTime.Date Then ende = .StartDateTime.Date.AddDays(1)
                    w.WriteLine("DTSTART;VALUE=DATE:" & .StartDateTime.ToString("yyyyMMdd"))
                    w.WriteLine("DTEND;VALUE=DATE:" & ende.ToString("yyyyMMdd"))
                Else
                    w.WriteLine("DTSTART:" & .StartDateTime.ToString("yyyyMMdd\THHmmss"))
                    w.WriteLine("DTEND:" & .EndDateTime.ToString("yyyyMMdd\THHmmss"))
                End If
                w.WriteLine("SUMMARY:" & Maskieren(.Subject))
                If Not String.IsNullOrEmpty(.Location) Then w.WriteLine("LOCATION:" & Maskieren(.Location))
                If Not String.IsNullOrEmpty(.Description) Then w.WriteLine("DESCRIPTION:" & Maskieren(.Description))
                If .Recurrence IsNot Nothing Then w.WriteLine(RRule(.Recurrence))
                If .Reminder.Enabled Then
                    Dim einheit As String() = {"M", "H", "D", "W"}
                    Dim wert As String = .Reminder.DisplayInterval & einheit(.Reminder.DisplayIntervalUnits)
                    w.WriteLine("BEGIN:VALARM")
                    w.WriteLine("ACTION:DISPLAY")
                    w.WriteLine("DESCRIPTION:" & Maskieren(.Subject))
                    w.WriteLine("TRIGGER:-P" & If(.Reminder.DisplayIntervalUnits >= DisplayIntervalUnits.Days, wert, "T" & wert))
                    w.WriteLine("END:VALARM")
                End If
            End With
            w.WriteLine("END:VEVENT")
            w.WriteLine("END:VCALENDAR")
            w.Flush()
        End Sub

        Private Shared Function Maskieren(text As String) As String
            If text Is Nothing Then Return String.Empty
            Return text.Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
        End Function

        Private Shared Function Tage(tageMaske As RecurrencePatternDaysOfWeek) As String
            Dim codes As String() = {"SU", "MO", "TU", "WE", "TH", "FR", "SA"}
            Dim liste As New List(Of String)
            For i As Integer = 0 To 6
                If (tageMaske And CType(1 << i, RecurrencePatternDaysOfWeek)) <> 0 Then liste.Add(codes(i))
            Next
            Return String.Join(",", liste)
        End Function

        Private Shared Function RRule(r As AppointmentRecurrence) As String
            Dim teile As New List(Of String)
            teile.Add("FREQ=" & {"DAILY", "WEEKLY", "MONTHLY", "YEARLY"}(r.PatternFrequency))
            If r.PatternInterval > 1 Then teile.Add("INTERVAL=" & r.PatternInterval)
            Dim tageListe As String = Tage(r.PatternDaysOfWeek)
            If r.PatternFrequency = RecurrencePatternFrequency.Weekly AndAlso tageListe <> "" Then teile.Add("BYDAY=" & tageListe)
            If r.PatternFrequency >= RecurrencePatternFrequency.Monthly Then
                If r.PatternFrequency = RecurrencePatternFrequency.Yearly AndAlso r.PatternMonthOfYear > 0 Then teile.Add("BYMONTH=" & r.PatternMonthOfYear)
                If r.PatternOccurrenceOfDayInMonth <> RecurrencePatternOccurrenceOfDayInMonth.None AndAlso tageListe <> "" Then
                    teile.Add("BYDAY=" & tageListe)
                    teile.Add("BYSETPOS=" & {0, 1, 2, 3, 4, -1, 5}(r.PatternOccurrenceOfDayInMonth))
                ElseIf r.PatternDayOfMonth > 0 Then
                    teile.Add("BYMONTHDAY=" & r.PatternDayOfMonth)
                End If
            End If
            If r.RangeLimit = RecurrenceRangeLimit.LimitByNumberOfOccurrences Then teile.Add("COUNT=" & r.RangeMaxOccurrences)
            If r.RangeLimit = RecurrenceRangeLimit.LimitByDate Then teile.Add("UNTIL=" & r.RangeEndDate.ToString("yyyyMMdd\T235959"))
            Return "RRULE:" & String.Join(";", teile)
        End Function

    End Class

End Namespace
