' Stand-in for NetOffice.OutlookApi, the Outlook object model: Outlook is a host program that is not to be had here.
' PickFolder returns the calendar folder read from the plain text file that the appSetting "OutlookKalender" names
' (Nothing, as a cancel, when none is named). The file: "Name=<folder name>", then one block per appointment that
' starts with a line "[Termin]" and holds "Field=Value" lines; a field is an AppointmentItem or RecurrencePattern
' property (dates as yyyy-MM-dd HH:mm, enums by name or number).
Imports System.Configuration
Imports System.Globalization
Imports System.IO

Namespace NetOffice.OutlookApi

    Public Class Application
        Public Function GetNamespace(type As String) As [NameSpace]
            Return New [NameSpace]()
        End Function
    End Class

    Public Class [NameSpace]
        Public Function PickFolder() As MAPIFolder
            Dim datei = ConfigurationManager.AppSettings("OutlookKalender")
            If String.IsNullOrEmpty(datei) Then Return Nothing
            Return MAPIFolder.Lesen(datei)
        End Function
    End Class

    Public Class MAPIFolder
        Public Property Name As String = ""
        Public ReadOnly Property Items As New Items()

        Friend Shared Function Lesen(datei As String) As MAPIFolder
            Dim ordner As New MAPIFolder()
            Dim termin As AppointmentItem = Nothing
            For Each zeile In File.ReadAllLines(datei)
                zeile = zeile.Trim()
                If zeile = "[Termin]" Then
                    termin = New AppointmentItem()
                    ordner.Items.Add(termin)
                ElseIf zeile.Contains("=") Then
                    Dim feld = zeile.Substring(0, zeile.IndexOf("="c)).Trim()
                    Dim text = zeile.Substring(zeile.IndexOf("="c) + 1).Trim()
                    Dim ziel As Object = If(termin, CObj(ordner))
                    If termin IsNot Nothing AndAlso GetType(AppointmentItem).GetProperty(feld) Is Nothing Then ziel = termin.Muster
                    Dim eigenschaft = ziel.GetType().GetProperty(feld)
                    If eigenschaft Is Nothing Then Throw New InvalidDataException("unbekanntes Feld: " & feld)
                    Dim typ = eigenschaft.PropertyType
                    eigenschaft.SetValue(ziel, If(typ.IsEnum, [Enum].Parse(typ, text), Convert.ChangeType(text, typ, CultureInfo.InvariantCulture)))
                End If
            Next
            Return ordner
        End Function
    End Class

    Public Class Items
        Inherits List(Of AppointmentItem)
    End Class

    Public Class AppointmentItem
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Subject As String = ""
        Public Property AllDayEvent As Boolean
        Public Property Location As String = ""
        Public Property Body As String = ""
        Public Property ReminderSet As Boolean
        Public Property ReminderMinutesBeforeStart As Integer
        Public Property IsRecurring As Boolean
        Friend ReadOnly Muster As New RecurrencePattern()

        ''' <summary>The pattern as Outlook gives it: start date and duration default to the appointment's own, and the
        ''' appointment is recurring from then on.</summary>
        Public Function GetRecurrencePattern() As RecurrencePattern
            IsRecurring = True
            If Muster.PatternStartDate = Nothing Then Muster.PatternStartDate = Start.Date
            If Muster.Duration = 0 Then Muster.Duration = CInt([End].Subtract(Start).TotalMinutes)
            Return Muster
        End Function
    End Class

    Public Class RecurrencePattern
        Public Property RecurrenceType As Enums.OlRecurrenceType = Enums.OlRecurrenceType.olRecursWeekly
        Public Property Interval As Integer = 1
        Public Property DayOfMonth As Integer
        Public Property MonthOfYear As Integer
        Public Property DayOfWeekMask As Enums.OlDaysOfWeek
        Public Property NoEndDate As Boolean = True
        Public Property PatternStartDate As Date
        Public Property PatternEndDate As Date
        Public Property Occurrences As Integer
        ''' <summary>Minutes.</summary>
        Public Property Duration As Integer
    End Class

End Namespace

Namespace NetOffice.OutlookApi.Enums

    Public Enum OlRecurrenceType
        olRecursDaily = 0
        olRecursWeekly = 1
        olRecursMonthly = 2
        olRecursMonthNth = 3
        olRecursYearly = 5
        olRecursYearNth = 6
    End Enum

    <Flags>
    Public Enum OlDaysOfWeek
        olSunday = 1
        olMonday = 2
        olTuesday = 4
        olWednesday = 8
        olThursday = 16
        olFriday = 32
        olSaturday = 64
    End Enum

End Namespace
