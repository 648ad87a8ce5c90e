' Stand-in for Google.Apis.Calendar.v3 (the Calendar API client, not served on NuGet): CalendarService with the
' resources and requests GoogleSyn calls, built on the served Google.Apis packages. Its base address comes from the
' environment variable GOOGLE_CALENDAR_BASEURI or the appSettings key GoogleCalendarBaseUri of the host's config,
' so runs and tests point it at the loopback stand-in server (stubs/GoogleServer).
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis.Discovery
Imports Google.Apis.Requests
Imports Google.Apis.Services
Imports Google.Apis.Util

Namespace Google.Apis.Calendar.v3

    Public Class CalendarService
        Inherits BaseClientService

        Public Class Scope
            Public Const Calendar As String = "https://www.googleapis.com/auth/calendar"
        End Class

        Public Sub New(initializer As BaseClientService.Initializer)
            MyBase.New(initializer)
            CalendarList = New CalendarListResource(Me)
            Calendars = New CalendarsResource(Me)
            Events = New EventsResource(Me)
        End Sub

        Public ReadOnly Property CalendarList As CalendarListResource
        Public ReadOnly Property Calendars As CalendarsResource
        Public ReadOnly Property Events As EventsResource

        Public Overrides ReadOnly Property Name As String
            Get
                Return "calendar"
            End Get
        End Property

        Public Overrides ReadOnly Property BaseUri As String
            Get
                ' The generated client gives BaseUriOverride or its fixed Google address here and
                ' reads neither the environment nor the config.
                If BaseUriOverride IsNot Nothing Then Return BaseUriOverride
                Dim adresse = Environment.GetEnvironmentVariable("GOOGLE_CALENDAR_BASEURI")
                If String.IsNullOrEmpty(adresse) Then adresse = System.Configuration.ConfigurationManager.AppSettings("GoogleCalendarBaseUri")
                Return If(String.IsNullOrEmpty(adresse), "https://www.googleapis.com/calendar/v3/", adresse)
            End Get
        End Property

        Public Overrides ReadOnly Property BasePath As String
            Get
                Return "calendar/v3/"
            End Get
        End Property

        Public Overrides ReadOnly Property Features As IList(Of String)
            Get
                Return New String() {}
            End Get
        End Property
    End Class

    ''' <summary>Base of the requests: method, path and the path parameters they fill in.</summary>
    Public MustInherit Class CalendarBaseServiceRequest(Of TResponse)
        Inherits ClientServiceRequest(Of TResponse)

        Private ReadOnly _methode As String, _pfad As String, _koerper As Object

        Protected Sub New(service As IClientService, methode As String, pfad As String, koerper As Object)
            MyBase.New(service)
            _methode = methode
            _pfad = pfad
            _koerper = koerper
            InitParameters()
        End Sub

        Public Overrides ReadOnly Property MethodName As String
            Get
                ' This gives the HTTP verb in lower case ("get", "post", "put", "delete"), whereas
                ' the generated requests name the API method ("list", "insert", "update",
                ' "delete").
                Return _methode.ToLowerInvariant()
            End Get
        End Property

        Public Overrides ReadOnly Property HttpMethod As String
            Get
                Return _methode
            End Get
        End Property

        Public Overrides ReadOnly Property RestPath As String
            Get
                Return _pfad
            End Get
        End Property

        Protected Overrides Function GetBody() As Object
            Return _koerper
        End Function

        Protected Sub PfadParameter(ParamArray namen As String())
            For Each n In namen
                RequestParameters.Add(n, New Parameter With {.Name = n, .IsRequired = True, .ParameterType = "path"})
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Only List exists here; the real resource also has Get, Insert, Patch, Update, Delete and
    ''' Watch.
    ''' </summary>
    Public Class CalendarListResource
        Private ReadOnly _service As IClientService
        Public Sub New(service As IClientService)
            _service = service
        End Sub

        Public Function List() As ListRequest
            Return New ListRequest(_service)
        End Function

        Public Class ListRequest
            Inherits CalendarBaseServiceRequest(Of CalendarList)
            Public Sub New(service As IClientService)
                MyBase.New(service, "GET", "users/me/calendarList", Nothing)
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' Only Insert exists here; the real resource also has Get, Update, Patch, Delete and Clear.
    ''' </summary>
    Public Class CalendarsResource
        Private ReadOnly _service As IClientService
        Public Sub New(service As IClientService)
            _service = service
        End Sub

        Public Function Insert(body As Data.Calendar) As InsertRequest
            Return New InsertRequest(_service, body)
        End Function

        Public Class InsertRequest
            Inherits CalendarBaseServiceRequest(Of Data.Calendar)
            Public Sub New(service As IClientService, body As Data.Calendar)
                MyBase.New(service, "POST", "calendars", body)
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' The real resource also has Get, Patch, Move, Import, QuickAdd, Instances and Watch.
    ''' </summary>
    Public Class EventsResource
        Private ReadOnly _service As IClientService
        Public Sub New(service As IClientService)
            _service = service
        End Sub

        Public Function List(calendarId As String) As ListRequest
            Return New ListRequest(_service, calendarId)
        End Function

        Public Function Insert(body As [Event], calendarId As String) As InsertRequest
            Return New InsertRequest(_service, body, calendarId)
        End Function

        Public Function Update(body As [Event], calendarId As String, eventId As String) As UpdateRequest
            Return New UpdateRequest(_service, body, calendarId, eventId)
        End Function

        Public Function Delete(calendarId As String, eventId As String) As DeleteRequest
            Return New DeleteRequest(_service, calendarId, eventId)
        End Function

        Public Class ListRequest
            Inherits CalendarBaseServiceRequest(Of Events)
            <RequestParameter("calendarId", RequestParameterType.Path)>
            Public ReadOnly Property CalendarId As String
            ''' <summary>Which page of the list to get: the previous page's NextPageToken.</summary>
            <RequestParameter("pageToken", RequestParameterType.Query)>
            Public Property PageToken As String
            Public Sub New(service As IClientService, calendarId As String)
                MyBase.New(service, "GET", "calendars/{calendarId}/events", Nothing)
                Me.CalendarId = calendarId
                PfadParameter("calendarId")
                ' pageToken is the only query parameter registered here; the real request also
                ' takes maxResults, timeMin, timeMax, singleEvents, syncToken and others.
                RequestParameters.Add("pageToken", New Parameter With {.Name = "pageToken", .IsRequired = False, .ParameterType = "query"})
            End Sub
        End Class

        Public Class InsertRequest
            Inherits CalendarBaseServiceRequest(Of [Event])
            <RequestParameter("calendarId", RequestParameterType.Path)>
            Public ReadOnly Property CalendarId As String
            Public Sub New(service As IClientService, body As [Event], calendarId As String)
                MyBase.New(service, "POST", "calendars/{calendarId}/events", body)
                Me.CalendarId = calendarId
                PfadParameter("calendarId")
            End Sub
        End Class

        Public Class UpdateRequest
            Inherits CalendarBaseServiceRequest(Of [Event])
            <RequestParameter("calendarId", RequestParameterType.Path)>
            Public ReadOnly Property CalendarId As String
            <RequestParameter("eventId", RequestParameterType.Path)>
            Public ReadOnly Property EventId As String
            Public Sub New(service As IClientService, body As [Event], calendarId As String, eventId As String)
                MyBase.New(service, "PUT", "calendars/{calendarId}/events/{eventId}", body)
                Me.CalendarId = calendarId
                Me.EventId = eventId
                PfadParameter("calendarId", "eventId")
            End Sub
        End Class

        Public Class DeleteRequest
            Inherits CalendarBaseServiceRequest(Of String)
            <RequestParameter("calendarId", RequestParameterType.Path)>
            Public ReadOnly Property CalendarId As String
            <RequestParameter("eventId", RequestParameterType.Path)>
            Public ReadOnly Property EventId As String
            Public Sub New(service As IClientService, calendarId As String, eventId As String)
                MyBase.New(service, "DELETE", "calendars/{calendarId}/events/{eventId}", Nothing)
                Me.CalendarId = calendarId
                Me.EventId = eventId
                PfadParameter("calendarId", "eventId")
            End Sub
        End Class
    End Class

End Namespace
