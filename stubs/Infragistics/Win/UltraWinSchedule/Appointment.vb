' Stand-in for Infragistics.Win.UltraWinSchedule.Appointment, AppointmentsCollection, Reminder and
' AppointmentRecurrence (calendar model): an appointment with its owner, reminder and recurrence pattern.
Namespace Infragistics.Win.UltraWinSchedule

    Partial Public Class Appointment
        Private _owner As Owner
        Private _ownerKey As String = Owner.UnassignedOwnerKey
        Private _reminder As Reminder
        Friend CalendarInfo As UltraCalendarInfo
        Friend ReadOnly Uid As String = Guid.NewGuid().ToString()

        Public Property StartDateTime As DateTime
        Public Property EndDateTime As DateTime
        Public Property AllDayEvent As Boolean
        Public Property Subject As String = String.Empty
        Public Property Location As String = String.Empty
        Private _description As String = String.Empty
        ' Nothing is kept as an empty text, as the appointment's readers expect.
        Public Property Description As String
            Get
                Return _description
            End Get
            Set(value As String)
                _description = If(value, String.Empty)
            End Set
        End Property
        Public Property DataKey As Object
        Public Property Tag As Object
        Public Property Recurrence As AppointmentRecurrence
        Public ReadOnly Property Appearance As New Appearance()
        Public Property BarColor As Color = Color.Empty

        Public Sub New(startDateTime As DateTime, endDateTime As DateTime)
            Me.StartDateTime = startDateTime
            Me.EndDateTime = endDateTime
        End Sub

        ' The owner is looked up by key in the calendar the appointment belongs to; the unassigned owner when none fits.
        Public Property Owner As Owner
            Get
                If CalendarInfo IsNot Nothing Then
                    Dim o As Owner = CalendarInfo.Owners(_ownerKey)
                    If o IsNot Nothing Then Return o
                    If _owner Is Nothing Then Return CalendarInfo.Owners.UnassignedOwner
                End If
                Return _owner
            End Get
            Set(value As Owner)
                _owner = value
                _ownerKey = If(value Is Nothing, Owner.UnassignedOwnerKey, value.Key)
            End Set
        End Property

        Public Property OwnerKey As String
            Get
                Return _ownerKey
            End Get
            Set(value As String)
                _ownerKey = value
                _owner = Nothing
            End Set
        End Property

        ' Like the real model, a reminder exists as soon as it is asked for.
        Public Property Reminder As Reminder
            Get
                If _reminder Is Nothing Then _reminder = New Reminder()
                Return _reminder
            End Get
            Set(value As Reminder)
                _reminder = value
            End Set
        End Property
    End Class

    Partial Public Class Reminder
        Public Property Enabled As Boolean
        Public Property DisplayInterval As Integer = 15
        Public Property DisplayIntervalUnits As DisplayIntervalUnits = DisplayIntervalUnits.Minutes
    End Class

    Partial Public Class AppointmentRecurrence
        Public Property OccurrenceStartTime As DateTime
        Public Property OccurrenceDuration As TimeSpan
        Public Property PatternFrequency As RecurrencePatternFrequency
        Public Property PatternType As RecurrencePatternType
        Public Property PatternInterval As Integer = 1
        Public Property PatternDaysOfWeek As RecurrencePatternDaysOfWeek
        Public Property PatternDayOfMonth As Integer
        Public Property PatternMonthOfYear As Integer
        Public Property PatternOccurrenceOfDayInMonth As RecurrencePatternOccurrenceOfDayInMonth
        Public Property RangeLimit As RecurrenceRangeLimit
        Public Property RangeStartDate As DateTime
        Public Property RangeEndDate As DateTime
        Public Property RangeMaxOccurrences As Integer
    End Class

    Partial Public Class AppointmentsCollection
        Implements IEnumerable

        Private ReadOnly _info As UltraCalendarInfo
        Private ReadOnly _liste As New List(Of Appointment)

        Friend Sub New(info As UltraCalendarInfo)
            _info = info
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _liste.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Appointment
            Get
                Return _liste(index)
            End Get
        End Property

        ''' <summary>
        ''' Only the overload taking a finished appointment; the Infragistics collection can also
        ''' create one from a start, an end and a subject. Adding here also links the appointment to
        ''' this calendar, which its Owner lookup needs.
        ''' </summary>
        Public Function Add(appointment As Appointment) As Appointment
            appointment.CalendarInfo = _info
            _liste.Add(appointment)
            Return appointment
        End Function

        Public Sub Remove(appointment As Appointment)
            _liste.Remove(appointment)
        End Sub

        Public Function GetEnumerator() As List(Of Appointment).Enumerator
            Return _liste.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
