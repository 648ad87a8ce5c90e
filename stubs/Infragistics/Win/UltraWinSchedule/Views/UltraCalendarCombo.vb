' Stand-in for Infragistics.Win.UltraWinSchedule.UltraCalendarCombo and CalendarCombo.DateButton: a Windows Forms
' date picker whose Value is an Object (empty until a date is set) and whose Format is a date format string.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinSchedule

    Public Class UltraCalendarCombo
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private _gesetzt As Boolean

        Public ReadOnly Property DateButtons As New List(Of CalendarCombo.DateButton)
        Public Property NonAutoSizeHeight As Integer

        Public Shadows Property Format As String
            Get
                Return CustomFormat
            End Get
            Set(value As String)
                MyBase.Format = DateTimePickerFormat.Custom
                CustomFormat = value
            End Set
        End Property

        Public Shadows Property Value As Object
            Get
                Return If(_gesetzt, CObj(MyBase.Value), "")
            End Get
            Set(value As Object)
                If IsDate(value) Then
                    _gesetzt = True
                    MyBase.Value = CDate(value)
                End If
            End Set
        End Property

        ''' <summary>Setting a date text shows that date.</summary>
        Public Shadows Property SelectedText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinSchedule.CalendarCombo
    Public Class DateButton
        Public Property Caption As String
    End Class
End Namespace
