#Region "ExtendedAppointmentInfo"

' This holds the appropriate Custom AppointmentInfo for this appointment.
<Serializable()>
Public Class ExtendedAppointmentInfo

#Region "Constructors"
    ''' <summary>
    ''' Leaves Appointment as Nothing and every text field empty, so an instance made this way has
    ''' only what its setters or InitializeFrom put in.
    ''' </summary>
    Public Sub New()


    End Sub

    ''' <summary>
    ''' Keeps a reference to the given appointment. Appointment has no setter, so this constructor
    ''' is the only way to bind one.
    ''' </summary>
    Public Sub New(appointment As Infragistics.Win.UltraWinSchedule.Appointment)
        _appointment = appointment

    End Sub

#End Region ' Constructors


#Region "Private Variables"

    ''' <summary>
    ''' Set only by the constructor. InitializeFrom never touches it, so a copy stays bound to its
    ''' own appointment.
    ''' </summary>
    Dim _appointment As Infragistics.Win.UltraWinSchedule.Appointment = Nothing
    ''' <summary>
    ''' Not copied by InitializeFrom. A target keeps whatever label it already had until Label is
    ''' assigned.
    ''' </summary>
    Dim _appointmentLabel As AppointmentLabel = Nothing
    Dim _playReminderSound As Boolean = False
    Private _RepOwner As String = String.Empty
    Private _strasse As String = String.Empty
    Private _aname As String = String.Empty
    Private _personLabel As String = String.Empty
    Private _arttermin As String = String.Empty
    Private _telefon As String = String.Empty
    Private _kwert As String = String.Empty
    Private _strassenach As String = String.Empty
    Private _anamenach As String = String.Empty
    Private _telefonnach As String = String.Empty
    Private _locationnach As String = String.Empty
    ''' <summary>
    ''' Assigning Nothing to a Date gives its default value, Date.MinValue, so an unset value can be
    ''' told apart by comparing against that.
    ''' </summary>
    Private _angelegtam As Date = Nothing
    Private _angelegtum As Date = Nothing
    ''' <summary>
    ''' CheckState also has an Indeterminate value, so callers may see three states here and in
    ''' sitzend, not just two.
    ''' </summary>
    Private _liegend As CheckState = CheckState.Unchecked
    Private _sitzend As CheckState = CheckState.Unchecked
#End Region ' Private Variables

#Region "Properties"
    Public Property RepOwner As String
        Get
            Return Me._RepOwner
        End Get
        Set(value As String)
            Me._RepOwner = value
        End Set
    End Property
    Public ReadOnly Property Appointment As Infragistics.Win.UltraWinSchedule.Appointment
        Get
            Return _appointment
        End Get
    End Property

    ''' <summary>
    ''' The four properties ending in nach are stored separately from Strasse, AName and Telefon,
    ''' and all of them are copied by InitializeFrom.
    ''' </summary>
    Public Property locationnach As String
        Get
            Return Me._locationnach
        End Get
        Set(value As String)
            Me._locationnach = value
        End Set
    End Property

    Public Property Strassenach As String
        Get
            Return Me._strassenach
        End Get
        Set(value As String)
            Me._strassenach = value
        End Set
    End Property
    Public Property Telefonnach As String
        Get
            Return Me._telefonnach
        End Get
        Set(value As String)
            Me._telefonnach = value
        End Set
    End Property
    Public Property ANamenach As String
        Get
            Return Me._anamenach
        End Get
        Set(value As String)
            Me._anamenach = value
        End Set
    End Property
    Public Property angelegtam As Date
        Get
            Return Me._angelegtam
        End Get
        Set(value As Date)
            Me._angelegtam = value
        End Set
    End Property

    Public Property angelegtum As Date
        Get
            Return Me._angelegtum
        End Get
        Set(value As Date)
            Me._angelegtum = value
        End Set
    End Property
    Public Property liegend As CheckState
        Get
            Return Me._liegend
        End Get
        Set(value As CheckState)
            Me._liegend = value
        End Set
    End Property
    Public Property sitzend As CheckState
        Get
            Return Me._sitzend
        End Get
        Set(value As CheckState)
            Me._sitzend = value
        End Set
    End Property


    ''' <summary>
    ''' Holds a reference to an AppointmentLabel, whose swatch image is cached inside that label.
    ''' Assigning the same label to several infos shares one bitmap.
    ''' </summary>
    Public Property Label As AppointmentLabel
        Get
            Return _appointmentLabel
        End Get
        Set(value As AppointmentLabel)
            _appointmentLabel = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the field _personLabel. Despite that field name, it is a plain string,
    ''' unrelated to Label.
    ''' </summary>
    Public Property PersonWer As String
        Get
            Return _personLabel
        End Get
        Set(value As String)
            _personLabel = value
        End Set
    End Property

    Public Property ArtTermin As String
        Get
            Return _arttermin
        End Get
        Set(value As String)
            _arttermin = value
        End Set
    End Property
    Public Property Strasse As String
        Get
            Return _strasse
        End Get
        Set(value As String)
            _strasse = value
        End Set
    End Property
    Public Property KWert As String
        Get
            Return _kwert
        End Get
        Set(value As String)
            _kwert = value
        End Set
    End Property

    Public Property Telefon As String
        Get
            Return _telefon
        End Get
        Set(value As String)
            _telefon = value
        End Set
    End Property

    Public Property AName As String
        Get
            Return _aname
        End Get
        Set(value As String)
            _aname = value
        End Set
    End Property

    Public Property PlayReminderSound As Boolean
        Get
            Return _playReminderSound
        End Get
        Set(value As Boolean)
            _playReminderSound = value
        End Set
    End Property
#End Region ' Properties

#Region "Methods"
    ''' <summary>
    ''' Overwrites this instance's sixteen detail fields with the values from source, reading its
    ''' private fields directly as allowed within the same class. The appointment reference and the
    ''' label are left as they were, so a caller copying between two appointments must set Label
    ''' separately. String fields end up sharing references with source, which is harmless because
    ''' strings are immutable. Dates and check states are value types and are copied outright.
    ''' </summary>
    Public Sub InitializeFrom(source As ExtendedAppointmentInfo)
        ' A Nothing source is ignored without error and leaves every field unchanged.
        If Not (source Is Nothing) Then
            _strasse = source._strasse
            _aname = source._aname
            _arttermin = source._arttermin
            _personLabel = source._personLabel
            _playReminderSound = source._playReminderSound
            _RepOwner = source._RepOwner
            _telefon = source._telefon
            _kwert = source._kwert
            _strassenach = source._strassenach
            _anamenach = source._anamenach
            _telefonnach = source._telefonnach
            _locationnach = source._locationnach
            _angelegtam = source._angelegtam
            _angelegtum = source._angelegtum
            _sitzend = source._sitzend
            _liegend = source._liegend
        End If
    End Sub
#End Region ' Methods

End Class

#End Region ' ExtendedAppointmentInfo
