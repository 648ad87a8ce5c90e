''' <summary>
''' Holds extra data attached to a scheduler appointment: an ID, an owner, a label, several
''' free-text fields, two creation date and time values and two check states. Each field starts at a
''' default (String.Empty, DateTime.MinValue, Unchecked or Nothing), so a new instance has no null
''' strings until a caller assigns Nothing. The appointment reference can only be supplied through
''' the constructor. InitializeFrom copies the plain data fields from another instance and keeps the
''' target's own appointment and label.
''' </summary>
<Serializable()> _
Public Class ExtendedAppointmentInfo

#Region "Member Variables"

	''' <summary>
	''' The parameterless constructor leaves this Nothing, and no setter changes it afterwards.
	''' </summary>
	Private _appointment As Infragistics.Win.UltraWinSchedule.Appointment = Nothing
       Private _appointmentLabel As AppointmentLabel = Nothing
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
       ''' Both creation values default to DateTime.MinValue and keep it until a setter or
       ''' InitializeFrom assigns a real value.
       ''' </summary>
       Private _angelegtam As DateTime = DateTime.MinValue
       Private _angelegtum As DateTime = DateTime.MinValue
       ''' <summary>
       ''' The two check states start Unchecked; their setters accept any CheckState, including
       ''' Indeterminate, without checks.
       ''' </summary>
       Private _liegend As CheckState = System.Windows.Forms.CheckState.Unchecked
       Private _sitzend As CheckState = System.Windows.Forms.CheckState.Unchecked
       Private _ID As String = String.Empty

#End Region 'Member Variables

       ''' <summary>
       ''' An instance built this way has no appointment, so the Appointment property returns
       ''' Nothing for its whole life.
       ''' </summary>
       Public Sub New()
       End Sub

       ' Added an overload for the constructor that accepts the appointment.
       '
       Public Sub New(ByVal appointment As Infragistics.Win.UltraWinSchedule.Appointment)
           Me._appointment = appointment
       End Sub

       Public Property ID() As String
           Get
               Return Me._ID
           End Get

           Set(ByVal Value As String)
               Me._ID = Value
           End Set
       End Property
       Public Property RepOwner() As String
           Get
               Return Me._RepOwner
           End Get

           Set(ByVal Value As String)
               Me._RepOwner = Value
           End Set
       End Property

       ''' <summary>
       ''' Read-only, so the appointment an instance was built with cannot be swapped later, not
       ''' even by InitializeFrom.
       ''' </summary>
       Public ReadOnly Property Appointment() As Infragistics.Win.UltraWinSchedule.Appointment
           Get
               Return Me._appointment
           End Get
       End Property

       Public Property locationnach() As String
           Get
               Return Me._locationnach
           End Get

           Set(ByVal Value As String)
               Me._locationnach = Value
           End Set
       End Property
	Public Property Strassenach() As String
		Get
			Return Me._strassenach
		End Get

		Set(ByVal Value As String)
			Me._strassenach = Value
		End Set
	End Property

	Public Property Telefonnach() As String
		Get
			Return Me._telefonnach
		End Get

		Set(ByVal Value As String)
			Me._telefonnach = Value
		End Set
       End Property
       Public Property ANamenach() As String
           Get
               Return Me._anamenach
           End Get

           Set(ByVal Value As String)
               Me._anamenach = Value
           End Set
       End Property
       Public Property angelegtam() As Date
           Get
               Return Me._angelegtam
           End Get

           Set(ByVal Value As Date)
               Me._angelegtam = Value
           End Set
       End Property
       Public Property angelegtum() As Date
           Get
               Return Me._angelegtum
           End Get

           Set(ByVal Value As Date)
               Me._angelegtum = Value
           End Set
       End Property
       Public Property liegend() As CheckState
           Get
               Return Me._liegend
           End Get

           Set(ByVal Value As CheckState)
               Me._liegend = Value
           End Set
       End Property
       Public Property sitzend() As CheckState
           Get
               Return Me._sitzend
           End Get

           Set(ByVal Value As CheckState)
               Me._sitzend = Value
           End Set
       End Property
       ''' <summary>
       ''' Stores the AppointmentLabel reference as given, so several instances can share one label
       ''' and its cached swatch image; Nothing is accepted.
       ''' </summary>
       Public Property Label() As AppointmentLabel
           Get
               Return Me._appointmentLabel
           End Get

           Set(ByVal value As AppointmentLabel)
               Me._appointmentLabel = value
           End Set
       End Property

       Public Property PersonWer() As String
           Get
               Return Me._personLabel
           End Get

           Set(ByVal value As String)
               Me._personLabel = value
           End Set
       End Property

       Public Property ArtTermin() As String
           Get
               Return Me._arttermin
           End Get

           Set(ByVal value As String)
               Me._arttermin = value
           End Set
       End Property

       Public Property Strasse() As String
           Get
               Return Me._strasse
           End Get

           Set(ByVal value As String)
               Me._strasse = value
           End Set
       End Property

       Public Property KWert() As String
           Get
               Return Me._kwert
           End Get

           Set(ByVal value As String)
               Me._kwert = value
           End Set
       End Property

       Public Property Telefon() As String
           Get
               Return Me._telefon
           End Get

           Set(ByVal value As String)
               Me._telefon = value
           End Set
       End Property

       Public Property AName() As String
           Get
               Return Me._aname
           End Get

           Set(ByVal value As String)
               Me._aname = value
           End Set
       End Property

       ''' <summary>
       ''' Does nothing when source is Nothing. Otherwise it assigns each string, date and
       ''' check-state field from source. The strings are immutable, so later changes to either
       ''' instance do not affect the other. The appointment and label fields are not copied, so the
       ''' target keeps its own.
       ''' </summary>
       Public Sub InitializeFrom(ByVal source As ExtendedAppointmentInfo)
           If Not source Is Nothing Then
               Me._strasse = source._strasse
               Me._aname = source._aname
               Me._arttermin = source._arttermin
               Me._personLabel = source._personLabel
               Me._RepOwner = source._RepOwner
               Me._telefon = source._telefon
               Me._kwert = source._kwert
               Me._strassenach = source._strassenach
               Me._anamenach = source._anamenach
               Me._telefonnach = source._telefonnach
               Me._locationnach = source._locationnach
               Me._angelegtam = source._angelegtam
               Me._angelegtum = source._angelegtum
               Me._sitzend = source._sitzend
               Me._liegend = source._liegend
               ' The ID is copied as well, so after the call both instances carry the same ID
               ' value.
               Me._ID = source._ID
           End If
       End Sub

End Class 
