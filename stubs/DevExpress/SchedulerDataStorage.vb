' Stand-in for DevExpress.XtraScheduler.SchedulerDataStorage and its storages (Appointments, Resources, Labels,
' Statuses): each storage is bound to a table through its DataSource (a BindingSource or DataTable), its Mappings
' (property -> column) and CustomFieldMappings (custom field name -> column).
Imports System.ComponentModel

Namespace DevExpress.XtraScheduler

    Public Enum DXColorSavingType
        [Default] = 0
        OleColor = 1
        ArgbColor = 2
        ColorString = 3
    End Enum

    Public Class SchedulerDataStorage
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Appointments As New AppointmentDataStorage()
        Public ReadOnly Property Resources As New ResourceDataStorage()
        Public ReadOnly Property Labels As New DataStorage(Of AppointmentLabelMappingInfo)()
        Public ReadOnly Property Statuses As New DataStorage(Of AppointmentStatusMappingInfo)()
        Public ReadOnly Property AppointmentDependencies As New AppointmentDependencyDataStorage()
        Public Property EnableTimeZones As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DataStorage(Of TMappings As New)
        Public Property DataSource As Object
        Public ReadOnly Property Mappings As New TMappings()
        Public ReadOnly Property CustomFieldMappings As New List(Of CustomFieldMapping)

        ' The bound table behind DataSource.
        Friend Function Tabelle() As DataTable
            Dim quelle = DataSource
            If TypeOf quelle Is BindingSource Then quelle = DirectCast(quelle, BindingSource).List
            ' Only a source that resolves to a DataView works here, such as a DataTable or a
            ' BindingSource over one. Any other list fails the DirectCast, whereas DevExpress
            ' storages also bind other lists and object collections.
            Return DirectCast(ListBindingHelper.GetList(quelle), DataView).Table
        End Function

        ' The column of a custom field.
        Friend Function Spalte(name As String) As String
            Dim m = CustomFieldMappings.Find(Function(c) c.Name = name)
            If m Is Nothing Then Throw New ArgumentException("Kein CustomField " & name)
            Return m.Member
        End Function
    End Class

    Public Class AppointmentDataStorage
        Inherits DataStorage(Of AppointmentMappingInfo)

        ' A new appointment: a new row added to the bound table.
        Friend Function Neu() As Appointment
            Dim t = Tabelle()
            Dim zeile = t.NewRow()
            t.Rows.Add(zeile)
            Return New Appointment(Me, zeile)
        End Function
    End Class

    Public Class ResourceDataStorage
        Inherits DataStorage(Of ResourceMappingInfo)
        Public Property ColorSaving As DXColorSavingType
    End Class

    Public Class AppointmentDependencyDataStorage
        Public Property AutoReload As Boolean = True
    End Class

    Public Class AppointmentMappingInfo
        Public Property AllDay As String
        Public Property AppointmentId As String
        Public Property Description As String
        Public Property [End] As String
        Public Property Label As String
        Public Property Location As String
        Public Property RecurrenceInfo As String
        Public Property ReminderInfo As String
        Public Property ResourceId As String
        Public Property Start As String
        Public Property Status As String
        Public Property Subject As String
        Public Property Type As String
    End Class

    Public Class ResourceMappingInfo
        Public Property Caption As String
        Public Property Color As String
        Public Property Id As String
        Public Property Image As String
        Public Property ParentId As String
    End Class

    Public Class AppointmentLabelMappingInfo
        Public Property Color As String
        Public Property DisplayName As String
        Public Property Id As String
        Public Property MenuCaption As String
    End Class

    Public Class AppointmentStatusMappingInfo
        Public Property Brush As String
        Public Property DisplayName As String
        Public Property Id As String
        Public Property MenuCaption As String
    End Class

    Public Class CustomFieldMapping
        Public ReadOnly Property Name As String
        Public ReadOnly Property Member As String

        Public Sub New(name As String, member As String)
            Me.Name = name
            Me.Member = member
        End Sub
    End Class

    Public Class AppointmentCustomFieldMapping
        Inherits CustomFieldMapping
        Public Sub New(name As String, member As String)
            MyBase.New(name, member)
        End Sub
    End Class

    Public Class AppointmentLabelCustomFieldMapping
        Inherits CustomFieldMapping
        Public Sub New(name As String, member As String)
            MyBase.New(name, member)
        End Sub
    End Class

    Public Class ResourceCustomFieldMapping
        Inherits CustomFieldMapping
        Public Sub New(name As String, member As String)
            MyBase.New(name, member)
        End Sub
    End Class

End Namespace
