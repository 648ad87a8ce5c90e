' Stand-in for Infragistics.Win.UltraWinSchedule.Printing: the Initialize* event arguments of the print document and
' the UI elements it lays its pages out with (the kinds a creation filter looks at).
Namespace Infragistics.Win.UltraWinSchedule.Printing

    Public Class InitializeDayViewEventArgs
        Inherits EventArgs
        Public ReadOnly Property Control As UltraDayView
        Public Sub New(control As UltraDayView)
            Me.Control = control
        End Sub
    End Class

    Public Class InitializeWeekViewEventArgs
        Inherits EventArgs
        Public ReadOnly Property Control As UltraWeekView
        Public Sub New(control As UltraWeekView)
            Me.Control = control
        End Sub
    End Class

    Public Class InitializeMonthViewSingleEventArgs
        Inherits EventArgs
        Public ReadOnly Property Control As UltraMonthViewSingle
        Public Sub New(control As UltraMonthViewSingle)
            Me.Control = control
        End Sub
    End Class

    Public Class SchedulePrintControlUIElement
        Inherits UIElement
        Public Sub New()
            MyBase.New(Nothing)
        End Sub
    End Class

    Public Class DateHeaderAreaUIElement
        Inherits UIElement
        Public Sub New(parent As UIElement)
            MyBase.New(parent)
        End Sub
    End Class

    Public Class DateHeaderAreaDateUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Public Class DateHeaderDayNameUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Public Class CalendarDetailsAppointmentUIElement
        Inherits UIElement
        Public Sub New(parent As UIElement, appointment As Appointment)
            MyBase.New(parent)
            Context = appointment
        End Sub
        Public ReadOnly Property Appointment As Appointment
            Get
                Return DirectCast(Context, Appointment)
            End Get
        End Property
    End Class

    Public Class CalendarDetailsAppointmentTimeUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Public Class CalendarDetailsAppointmentInfoUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Public Class CalendarDetailsAppointmentDetailsUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Public Class MemoItemUIElement
        Inherits UIElement
        Public Sub New(parent As UIElement, appointment As Appointment)
            MyBase.New(parent)
            Context = appointment
            BorderStyle = UIElementBorderStyle.Solid
        End Sub
    End Class

    Public Class MemoFieldLabelUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
            Appearance.FontData.Bold = DefaultableBoolean.True
        End Sub
    End Class

    Public Class MemoFieldValueUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

    Public Class MemoFieldDescriptionUIElement
        Inherits TextUIElement
        Public Sub New(parent As UIElement, text As String)
            MyBase.New(parent, text)
        End Sub
    End Class

End Namespace
