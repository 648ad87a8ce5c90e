' Stand-in for Google.Apis.Calendar.v3.Data (the Calendar API's JSON resources), with the fields GoogleSyn reads and writes.
Imports Newtonsoft.Json

Namespace Google.Apis.Calendar.v3.Data

    Public Class CalendarList
        <JsonProperty("items")> Public Property Items As IList(Of CalendarListEntry)
    End Class

    Public Class CalendarListEntry
        <JsonProperty("id")> Public Property Id As String
        <JsonProperty("summary")> Public Property Summary As String
    End Class

    Public Class Calendar
        <JsonProperty("id")> Public Property Id As String
        <JsonProperty("summary")> Public Property Summary As String
        <JsonProperty("location")> Public Property Location As String
        <JsonProperty("timeZone")> Public Property TimeZone As String
    End Class

    Public Class Events
        <JsonProperty("items")> Public Property Items As IList(Of [Event])
        <JsonProperty("nextPageToken")> Public Property NextPageToken As String
    End Class

    ''' <summary>
    ''' Only some of the Calendar API's event fields exist here; any other fields in the JSON, such
    ''' as status or attendees, are dropped when the JSON is read, so an event that is read, changed
    ''' and sent back loses them, unlike with the library's Event.
    ''' </summary>
    Public Class [Event]
        <JsonProperty("id")> Public Property Id As String
        <JsonProperty("iCalUID")> Public Property ICalUID As String
        <JsonProperty("summary")> Public Property Summary As String
        <JsonProperty("location")> Public Property Location As String
        <JsonProperty("description")> Public Property Description As String
        <JsonProperty("start")> Public Property Start As EventDateTime
        <JsonProperty("end")> Public Property [End] As EventDateTime
        <JsonProperty("recurrence")> Public Property Recurrence As IList(Of String)
        <JsonProperty("reminders")> Public Property Reminders As RemindersData
        <JsonProperty("organizer")> Public Property Organizer As OrganizerData

        Public Class RemindersData
            <JsonProperty("useDefault")> Public Property UseDefault As Boolean?
            <JsonProperty("overrides")> Public Property [Overrides] As IList(Of EventReminder)
        End Class

        Public Class OrganizerData
            <JsonProperty("displayName")> Public Property DisplayName As String
        End Class
    End Class

    Public Class EventReminder
        <JsonProperty("method")> Public Property Method As String
        <JsonProperty("minutes")> Public Property Minutes As Integer?
    End Class

    Public Class EventDateTime
        <JsonProperty("date")> Public Property [Date] As String
        <JsonProperty("dateTime")> Public Property DateTimeRaw As String
        <JsonProperty("timeZone")> Public Property TimeZone As String

        ''' <summary>The "dateTime" value as a DateTime (RFC 3339 in the JSON), as in the real library.</summary>
        <JsonIgnore> Public Property DateTime As System.DateTime?
            Get
                Return Google.Apis.Util.Utilities.GetDateTimeFromString(DateTimeRaw)
            End Get
            Set(value As System.DateTime?)
                DateTimeRaw = Google.Apis.Util.Utilities.GetStringFromDateTime(value)
            End Set
        End Property
    End Class

End Namespace
