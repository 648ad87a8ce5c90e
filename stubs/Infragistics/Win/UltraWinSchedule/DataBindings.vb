' Stand-in for Infragistics.Win.UltraWinSchedule's data binding (DataBindingsForAppointments, ...ForOwners,
' ...ForNotes), Note, Holiday and their collections, and the Owner and UltraCalendarInfo members the converter uses.
' A binding reads the bound table's rows into the calendar through its *Member names. The AllPropertiesMember (and
' the RecurrenceMember) column holds this stand-in's own form: a BinaryFormatter-serialized Hashtable of property
' paths ("Tag", "Appearance.BackColor", ...) and their values, written by CalendarDataBinding.AllPropertiesBytes.
Imports System.Collections
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Infragistics.Win.UltraWinSchedule

    Public Enum FirstDayOfWeek
        [Default] = 0
        Sunday = 1
        Monday = 2
        Tuesday = 3
        Wednesday = 4
        Thursday = 5
        Friday = 6
        Saturday = 7
    End Enum

    <Flags>
    Public Enum CalendarInfoCategories
        None = 0
        ''' <summary>
        ''' Only None and All exist here; the Infragistics enum has a separate flag for each kind of
        ''' calendar data.
        ''' </summary>
        All = -1
    End Enum

    Partial Public Class UltraCalendarInfo
        Public ReadOnly Property Notes As New NotesCollection(Me)
        Public ReadOnly Property Holidays As New HolidaysCollection()
        Public ReadOnly Property DataBindingsForAppointments As New AppointmentsDataBinding(Me)
        Public ReadOnly Property DataBindingsForOwners As New OwnersDataBinding(Me)
        Public ReadOnly Property DataBindingsForNotes As New NotesDataBinding(Me)
        Public Property AllowRecurringAppointments As Boolean = True
        Public Property FirstDayOfWeek As FirstDayOfWeek
        Public Property MaxSelectedDays As Integer
        Public Property MaxAlternateSelectedDays As Integer
        Public Property ReminderImage As Image
        Public Property SaveSettingsCategories As CalendarInfoCategories
        Public Property SettingsKey As String = String.Empty
    End Class

    ' Serializable like the real one: ExtendedAppointmentInfo, stored in blobs, holds a reference to its appointment.
    <Serializable>
    Partial Public Class Appointment
    End Class

    Partial Public Class Owner
        Public ReadOnly Property HeaderAppearance As New Appearance()
        Public Property Locked As Boolean
        Public Property AppointmentActionsEnabled As DefaultableBoolean

        ' Default resolves to the calendar's setting, which allows the actions.
        Public ReadOnly Property AppointmentActionsEnabledResolved As Boolean
            Get
                Return AppointmentActionsEnabled <> DefaultableBoolean.False
            End Get
        End Property
    End Class

    Public Class Note
        Friend CalendarInfo As UltraCalendarInfo
        Public Property [Date] As DateTime
        Public Property Text As String = String.Empty
        Public Property OwnerKey As String = Owner.UnassignedOwnerKey
        Public Property DataKey As Object
        Public ReadOnly Property Appearance As New Appearance()

        ' The note's text; Description is the name its binding uses.
        Public Property Description As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public ReadOnly Property Owner As Owner
            Get
                Dim o As Owner = CalendarInfo.Owners(OwnerKey)
                Return If(o, CalendarInfo.Owners.UnassignedOwner)
            End Get
        End Property
    End Class

    Public Class NotesCollection
        Inherits List(Of Note)
        Private ReadOnly _info As UltraCalendarInfo

        Friend Sub New(info As UltraCalendarInfo)
            _info = info
        End Sub

        Public Overloads Function Add(datum As DateTime, text As String, owner As Owner) As Note
            Dim n As New Note With {.CalendarInfo = _info, .Date = datum, .Text = text, .OwnerKey = owner.Key}
            MyBase.Add(n)
            Return n
        End Function
    End Class

    Public Class Holiday
        Public Property [Date] As DateTime
        Public Property Name As String
        Public Property NumberOfDays As Integer = 1
        Public ReadOnly Property Appearance As New Appearance()
    End Class

    Public Class HolidaysCollection
        Inherits List(Of Holiday)

        Public Overloads Function Add(datum As DateTime, name As String) As Holiday
            Dim h As New Holiday With {.Date = datum, .Name = name}
            MyBase.Add(h)
            Return h
        End Function
    End Class

    ' What the three bindings share: the data source, the all-properties column and the property bag.
    Public MustInherit Class CalendarDataBinding
        Protected ReadOnly CalendarInfo As UltraCalendarInfo
        Public Property DataSource As Object
        Public Property DataMember As String = String.Empty
        Public Property AllPropertiesMember As String = String.Empty
        Public Property DataKeyMember As String = String.Empty
        Public Property DateTimeFormatInfo As IFormatProvider
        Public Property BindingContextControl As Control

        Protected Sub New(info As UltraCalendarInfo)
            CalendarInfo = info
        End Sub

        ' Binds to the table dataMember of dataSource and reads its rows into the calendar.
        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            ' The rows are read once, into new objects. Unlike the Infragistics binding, later
            ' changes to the table are not picked up, edits in the calendar are not written back,
            ' and DateTimeFormatInfo and BindingContextControl are never used.
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            For Each zeile As Object In ListBindingHelper.GetList(dataSource, dataMember)
                ' Each item must be a DataRowView, so only sources such as a DataTable, a DataView
                ' or a DataSet table work here, where Infragistics also binds other lists.
                Einlesen(DirectCast(zeile, System.Data.DataRowView).Row)
            Next
        End Sub

        Protected MustOverride Sub Einlesen(zeile As System.Data.DataRow)

        ' The column's value, or Nothing for DBNull or an unset member.
        Protected Shared Function Wert(zeile As System.Data.DataRow, member As String) As Object
            If String.IsNullOrEmpty(member) OrElse Not zeile.Table.Columns.Contains(member) Then Return Nothing
            Return If(zeile.IsNull(member), Nothing, zeile(member))
        End Function

        ' Sets every property path of the serialized bag in member's column on ziel.
        Protected Shared Sub Eigenschaften(zeile As System.Data.DataRow, member As String, ziel As Object)
            Dim daten = TryCast(Wert(zeile, member), Byte())
            If daten Is Nothing OrElse daten.Length = 0 Then Return
            Dim bag = DirectCast(New BinaryFormatter().Deserialize(New MemoryStream(daten)), Hashtable)
            For Each e As DictionaryEntry In bag
                Dim teile = CStr(e.Key).Split("."c), obj As Object = ziel
                For i = 0 To teile.Length - 2
                    obj = obj.GetType().GetProperty(teile(i)).GetValue(obj, Nothing)
                Next
                obj.GetType().GetProperty(teile(teile.Length - 1)).SetValue(obj, e.Value, Nothing)
            Next
        End Sub

        ' This stand-in's all-properties form of the given property paths of quelle.
        Public Shared Function AllPropertiesBytes(quelle As Object, ParamArray pfade() As String) As Byte()
            Dim bag As New Hashtable
            For Each pfad In pfade
                Dim obj As Object = quelle
                For Each teil In pfad.Split("."c)
                    obj = obj.GetType().GetProperty(teil).GetValue(obj, Nothing)
                Next
                bag(pfad) = obj
            Next
            Dim ms As New MemoryStream
            Call New BinaryFormatter().Serialize(ms, bag)
            Return ms.ToArray()
        End Function
    End Class

    Public Class AppointmentsDataBinding
        Inherits CalendarDataBinding
        Public Property StartDateTimeMember As String = String.Empty
        Public Property EndDateTimeMember As String = String.Empty
        Public Property SubjectMember As String = String.Empty
        Public Property DescriptionMember As String = String.Empty
        Public Property AllDayEventMember As String = String.Empty
        Public Property OwnerKeyMember As String = String.Empty
        ''' <summary>
        ''' OriginalStartDateTimeMember and RecurrenceIdMember are never read. Changed occurrences
        ''' of a recurring appointment are therefore not tied to their series, as they are in the
        ''' Infragistics binding. Each such row is read as a separate appointment.
        ''' </summary>
        Public Property OriginalStartDateTimeMember As String = String.Empty
        Public Property RecurrenceIdMember As String = String.Empty
        Public Property RecurrenceMember As String = String.Empty
        Public Property ReminderEnabledMember As String = String.Empty
        Public Property ReminderIntervalMember As String = String.Empty
        Public Property ReminderUnitsMember As String = String.Empty

        Friend Sub New(info As UltraCalendarInfo)
            MyBase.New(info)
        End Sub

        Protected Overrides Sub Einlesen(zeile As System.Data.DataRow)
            Dim a As New Appointment(CDate(Wert(zeile, StartDateTimeMember)), CDate(Wert(zeile, EndDateTimeMember)))
            a.Subject = CStr(Wert(zeile, SubjectMember))
            a.Description = CStr(Wert(zeile, DescriptionMember))
            a.AllDayEvent = CBool(Wert(zeile, AllDayEventMember))
            a.DataKey = Wert(zeile, DataKeyMember)
            If Wert(zeile, OwnerKeyMember) IsNot Nothing Then a.OwnerKey = CStr(Wert(zeile, OwnerKeyMember))
            a.Reminder.Enabled = CBool(Wert(zeile, ReminderEnabledMember))
            If Wert(zeile, ReminderIntervalMember) IsNot Nothing Then a.Reminder.DisplayInterval = CInt(Wert(zeile, ReminderIntervalMember))
            a.Reminder.DisplayIntervalUnits = CType(CInt(Wert(zeile, ReminderUnitsMember)), DisplayIntervalUnits)
            If Wert(zeile, RecurrenceMember) IsNot Nothing Then
                a.Recurrence = New AppointmentRecurrence()
                Eigenschaften(zeile, RecurrenceMember, a.Recurrence)
            End If
            Eigenschaften(zeile, AllPropertiesMember, a)
            CalendarInfo.Appointments.Add(a)
        End Sub
    End Class

    Public Class OwnersDataBinding
        Inherits CalendarDataBinding
        Public Property KeyMember As String = String.Empty
        Public Property NameMember As String = String.Empty
        Public Property EmailAddressMember As String = String.Empty
        Public Property VisibleMember As String = String.Empty

        Friend Sub New(info As UltraCalendarInfo)
            MyBase.New(info)
        End Sub

        Protected Overrides Sub Einlesen(zeile As System.Data.DataRow)
            Dim o = CalendarInfo.Owners.Add(CStr(Wert(zeile, KeyMember)), CStr(Wert(zeile, NameMember)))
            o.EmailAddress = CStr(Wert(zeile, EmailAddressMember))
            If Wert(zeile, VisibleMember) IsNot Nothing Then o.Visible = CBool(Wert(zeile, VisibleMember))
            Eigenschaften(zeile, AllPropertiesMember, o)
        End Sub
    End Class

    Public Class NotesDataBinding
        Inherits CalendarDataBinding
        Public Property DateMember As String = String.Empty
        Public Property DescriptionMember As String = String.Empty
        Public Property OwnerKeyMember As String = String.Empty

        Friend Sub New(info As UltraCalendarInfo)
            MyBase.New(info)
        End Sub

        Protected Overrides Sub Einlesen(zeile As System.Data.DataRow)
            Dim n As New Note With {.CalendarInfo = CalendarInfo, .Date = CDate(Wert(zeile, DateMember)),
                                    .Text = CStr(Wert(zeile, DescriptionMember)), .DataKey = Wert(zeile, DataKeyMember)}
            If Wert(zeile, OwnerKeyMember) IsNot Nothing Then n.OwnerKey = CStr(Wert(zeile, OwnerKeyMember))
            Eigenschaften(zeile, AllPropertiesMember, n)
            CalendarInfo.Notes.Add(n)
        End Sub
    End Class

End Namespace
