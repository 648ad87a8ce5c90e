' Stand-in for DevExpress.XtraScheduler's Appointment (an interface there), its CustomFields and the imported-event
' arguments: an appointment is a row of the bound table, and every property reads and writes its mapped column.
Namespace DevExpress.XtraScheduler

    ' The stand-in's own form of RecurrenceInfo is the iCalendar RRULE value; EventType 1 marks the pattern.
    Public Enum AppointmentType
        ''' <summary>
        ''' Only Normal and Pattern exist in this stub's enum; in DevExpress it also has Occurrence,
        ''' ChangedOccurrence and DeletedOccurrence.
        ''' </summary>
        Normal = 0
        Pattern = 1
    End Enum

    Public Class Appointment
        Private ReadOnly _storage As AppointmentDataStorage
        Friend ReadOnly Zeile As DataRow
        Public ReadOnly Property CustomFields As CustomFieldCollection

        Friend Sub New(storage As AppointmentDataStorage, zeile As DataRow)
            _storage = storage
            Me.Zeile = zeile
            CustomFields = New CustomFieldCollection(Me)
        End Sub

        Friend Property Feld(spalte As String) As Object
            Get
                If String.IsNullOrEmpty(spalte) OrElse Zeile.IsNull(spalte) Then Return Nothing
                Return Zeile(spalte)
            End Get
            Set(value As Object)
                If Not String.IsNullOrEmpty(spalte) Then Zeile(spalte) = If(value, DBNull.Value)
            End Set
        End Property

        Public Property Start As DateTime
            Get
                Return CDate(Feld(_storage.Mappings.Start))
            End Get
            Set(value As DateTime)
                ' This writes only the start column, so End stays where it was; in DevExpress,
                ' setting Start moves End as well, which keeps the duration.
                Feld(_storage.Mappings.Start) = value
            End Set
        End Property

        Public Property [End] As DateTime
            Get
                Return CDate(Feld(_storage.Mappings.End))
            End Get
            Set(value As DateTime)
                Feld(_storage.Mappings.End) = value
            End Set
        End Property

        Public Property Subject As String
            Get
                Return CStr(Feld(_storage.Mappings.Subject))
            End Get
            Set(value As String)
                Feld(_storage.Mappings.Subject) = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return CStr(Feld(_storage.Mappings.Description))
            End Get
            Set(value As String)
                Feld(_storage.Mappings.Description) = value
            End Set
        End Property

        Public Property Location As String
            Get
                Return CStr(Feld(_storage.Mappings.Location))
            End Get
            Set(value As String)
                Feld(_storage.Mappings.Location) = value
            End Set
        End Property

        Public Property AllDay As Boolean
            Get
                Return CBool(Feld(_storage.Mappings.AllDay))
            End Get
            Set(value As Boolean)
                Feld(_storage.Mappings.AllDay) = value
            End Set
        End Property

        Public Property LabelKey As Object
            Get
                Return Feld(_storage.Mappings.Label)
            End Get
            Set(value As Object)
                Feld(_storage.Mappings.Label) = value
            End Set
        End Property

        Public Property StatusKey As Object
            Get
                Return Feld(_storage.Mappings.Status)
            End Get
            Set(value As Object)
                Feld(_storage.Mappings.Status) = value
            End Set
        End Property

        Public Property ResourceId As Object
            Get
                Return Feld(_storage.Mappings.ResourceId)
            End Get
            Set(value As Object)
                Feld(_storage.Mappings.ResourceId) = value
            End Set
        End Property

        Public Property Type As AppointmentType
            Get
                Return CType(CInt(Feld(_storage.Mappings.Type)), AppointmentType)
            End Get
            Set(value As AppointmentType)
                Feld(_storage.Mappings.Type) = CInt(value)
            End Set
        End Property

        Public Property RecurrenceInfo As String
            Get
                Return CStr(Feld(_storage.Mappings.RecurrenceInfo))
            End Get
            Set(value As String)
                Feld(_storage.Mappings.RecurrenceInfo) = value
            End Set
        End Property

        Public Property ReminderInfo As String
            Get
                Return CStr(Feld(_storage.Mappings.ReminderInfo))
            End Get
            Set(value As String)
                Feld(_storage.Mappings.ReminderInfo) = value
            End Set
        End Property

        Public Class CustomFieldCollection
            Private ReadOnly _app As Appointment

            Friend Sub New(app As Appointment)
                _app = app
            End Sub

            Default Public Property Item(name As String) As Object
                Get
                    Return _app.Feld(_app._storage.Spalte(name))
                End Get
                Set(value As Object)
                    _app.Feld(_app._storage.Spalte(name)) = value
                End Set
            End Property
        End Class
    End Class

    Public Class AppointmentEventArgs
        Inherits EventArgs
        Public ReadOnly Property Appointment As Appointment

        Public Sub New(appointment As Appointment)
            Me.Appointment = appointment
        End Sub
    End Class

    Public Class AppointmentImportedEventArgs
        Inherits AppointmentEventArgs
        Public Sub New(appointment As Appointment)
            MyBase.New(appointment)
        End Sub
    End Class

    Public Delegate Sub AppointmentImportedEventHandler(sender As Object, e As AppointmentImportedEventArgs)

End Namespace
