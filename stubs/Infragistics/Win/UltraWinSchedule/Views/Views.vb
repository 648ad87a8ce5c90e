' Stand-in for the schedule views of Infragistics.Win.UltraWinSchedule (UltraCalendarLook, UltraDayView, UltraWeekView,
' UltraMonthViewSingle, UltraTimelineView, DateInterval, their enums and the appointment/owner UI elements the print
' document lays out). The views show nothing on screen; they carry the settings the print document reads.
Namespace Infragistics.Win.UltraWinSchedule

    Public Enum DayViewGroupingStyle
        AppointmentsOnly
        OwnersWithinDates
    End Enum

    Public Enum OwnerDisplayStyle
        Merged
        Separate
    End Enum

    Public Enum DateIntervalUnits
        Minute
        Hour
        Day
        Week
        Month
        Year
    End Enum

    ''' <summary>
    ''' An empty class in this stub, unlike Infragistics' UltraCalendarLook, which carries the view
    ''' style and appearances that the schedule controls draw with.
    ''' </summary>
    Public Class UltraCalendarLook
        Inherits System.ComponentModel.Component
    End Class

    Public Class UltraDayView
        Inherits Control
        Public Property CalendarInfo As UltraCalendarInfo
        Public Property CalendarLook As UltraCalendarLook
        Public Property GroupingStyle As DayViewGroupingStyle = DayViewGroupingStyle.OwnersWithinDates
        Public Property PreferredInViewColumnCount As Integer
    End Class

    Public Class UltraWeekView
        Inherits Control
        Public Property CalendarInfo As UltraCalendarInfo
        Public Property OwnerDisplayStyle As OwnerDisplayStyle = OwnerDisplayStyle.Merged
        Public Property MaximumOwnersInView As Integer
    End Class

    Public Class UltraMonthViewSingle
        Inherits UltraWeekView
    End Class

    Public Class UltraTimelineView
        Inherits Control
        Public Property CalendarInfo As UltraCalendarInfo
        Public Property CalendarLook As UltraCalendarLook
        Public Property MaximumOwnersInView As Integer = 10
        Public Property PrimaryInterval As New DateInterval(1, DateIntervalUnits.Day)
        Public ReadOnly Property AdditionalIntervals As New DateIntervalsCollection()
        Public Property OwnerHeaderTextOrientation As TextOrientationInfo
        Public ReadOnly Property ColumnHeaderAppearance As New Appearance()
    End Class

    Public Class DateInterval
        Public Property Interval As Integer
        Public Property Units As DateIntervalUnits
        Public Property HeaderTextFormat As String = ""

        ''' <summary>Keeps Visual Basic's DateInterval.Day working in files that import this namespace.</summary>
        Public Shared ReadOnly Day As Microsoft.VisualBasic.DateInterval = Microsoft.VisualBasic.DateInterval.Day

        Public Sub New(interval As Integer, units As DateIntervalUnits)
            Me.Interval = interval
            Me.Units = units
        End Sub
    End Class

    Public Class DateIntervalsCollection
        Inherits System.Collections.ObjectModel.Collection(Of DateInterval)

        Public Overloads Function Add(interval As Integer, units As DateIntervalUnits) As DateInterval
            Dim neu As New DateInterval(interval, units)
            Add(neu)
            Return neu
        End Function
    End Class

    Public Class AppointmentLocationTextUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Partial Public Class UltraCalendarInfo
        ''' <summary>The day the planner shows; printing "as in the planner" prints around it.</summary>
        Public Property ActiveDay As Date = Date.Today
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinSchedule.DayView
    Public Class AppointmentUIElement
        Inherits UIElement
        Public Sub New(parent As UIElement, appointment As Appointment)
            MyBase.New(parent)
            Context = appointment
            BorderStyle = UIElementBorderStyle.Solid
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinSchedule.TimelineView
    Public Class AppointmentUIElement
        Inherits UIElement
        Public Sub New(parent As UIElement, appointment As Appointment)
            MyBase.New(parent)
            Context = appointment
            BorderStyle = UIElementBorderStyle.Solid
        End Sub
    End Class

    Public Class OwnerUIElement
        Inherits UIElement
        Public Sub New(parent As UIElement, owner As Owner)
            MyBase.New(parent)
            Context = owner
            BorderStyle = UIElementBorderStyle.Solid
        End Sub
    End Class
End Namespace
