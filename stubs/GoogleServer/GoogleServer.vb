' Stand-in for the Google Calendar API v3 server: listens on 127.0.0.1 and serves the calls of the Calendar client
' stand-in (calendarList, calendars insert, events list/insert/update/delete) from its own store: calendars with id
' and summary, events per calendar. What it does not hold gets 404. With a file name the store is loaded from and
' saved to that JSON file after every change.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class GoogleServer
    Private ReadOnly listener As New HttpListener()
    Private ReadOnly datei As String
    ''' <summary>The store: {"calendars":[{"id","summary","location","timeZone","events":[...]}]}.</summary>
    Public ReadOnly Property Ablage As JObject
    ''' <summary>Events per page of an events list, as Google's default.</summary>
    Public Property Seitengroesse As Integer = 250

    Public Sub New(port As Integer, Optional datei As String = Nothing)
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        Me.datei = datei
        If datei IsNot Nothing AndAlso File.Exists(datei) Then
            Ablage = Lesen(File.ReadAllText(datei))
        Else
            Ablage = New JObject(New JProperty("calendars", New JArray()))
        End If
    End Sub

    ' Date strings stay as they were sent.
    Private Shared Function Lesen(text As String) As JObject
        Return JsonConvert.DeserializeObject(Of JObject)(text, New JsonSerializerSettings With {.DateParseHandling = DateParseHandling.None})
    End Function

    Public Sub Starten()
        listener.Start()
        listener.BeginGetContext(AddressOf Beantworten, Nothing)
    End Sub

    Public Sub Beenden()
        listener.Close()
    End Sub

    ''' <summary>The calendar with this id, or Nothing.</summary>
    Public Function Kalender(id As String) As JObject
        Return Ablage("calendars").Cast(Of JObject).FirstOrDefault(Function(k) CStr(k("id")) = id)
    End Function

    Private Sub Beantworten(ergebnis As IAsyncResult)
        Dim kontext As HttpListenerContext
        Try
            kontext = listener.EndGetContext(ergebnis)
        Catch ex As Exception
            Return
        End Try
        listener.BeginGetContext(AddressOf Beantworten, Nothing)
        Dim anfrage = kontext.Request
        Dim koerper As JObject = Nothing
        If anfrage.HasEntityBody Then
            Dim strom As Stream = anfrage.InputStream
            If anfrage.Headers("Content-Encoding") = "gzip" Then strom = New GZipStream(strom, CompressionMode.Decompress)
            Using leser As New StreamReader(strom, Encoding.UTF8)
                koerper = Lesen(leser.ReadToEnd())
            End Using
        End If
        Dim pfad = anfrage.Url.AbsolutePath
        Dim status As Integer = 200
        Dim antwort As JToken
        SyncLock Ablage
            Try
                ' Only the pageToken query value is read here; maxResults, timeMin, timeMax, q,
                ' showDeleted and the like are ignored, whereas the real Calendar API filters and
                ' sizes the list by them.
                antwort = Bearbeiten(anfrage.HttpMethod, pfad, koerper, status, anfrage.QueryString("pageToken"))
            Catch ex As Exception
                status = 400
                antwort = Nothing
            End Try
            If status < 300 AndAlso anfrage.HttpMethod <> "GET" AndAlso datei IsNot Nothing Then File.WriteAllText(datei, Ablage.ToString())
        End SyncLock
        Console.WriteLine("{0:HH:mm:ss} {1} {2} -> {3}", Now, anfrage.HttpMethod, pfad, status)
        ' Error bodies here carry only code and message, whereas the real API's error object also
        ' holds an errors array.
        If status >= 400 Then antwort = JObject.FromObject(New With {.error = New With {.code = status, .message = If(status = 404, "Not Found", "Bad Request")}})
        kontext.Response.StatusCode = status
        If antwort IsNot Nothing Then
            Dim bytes = Encoding.UTF8.GetBytes(antwort.ToString(Formatting.None))
            kontext.Response.ContentType = "application/json; charset=utf-8"
            kontext.Response.ContentLength64 = bytes.Length
            kontext.Response.OutputStream.Write(bytes, 0, bytes.Length)
        End If
        kontext.Response.Close()
    End Sub

    Private Function Bearbeiten(methode As String, pfad As String, koerper As JObject, ByRef status As Integer, seite As String) As JToken
        Const basis As String = "/calendar/v3/"
        status = 404
        If Not pfad.StartsWith(basis) Then Return Nothing
        Dim teile = pfad.Substring(basis.Length).Split("/"c).Select(Function(t) Uri.UnescapeDataString(t)).ToArray()
        Dim kalenderListe = CType(Ablage("calendars"), JArray)
        status = 200
        If methode = "GET" AndAlso String.Join("/", teile) = "users/me/calendarList" Then
            ' Calendar-list entries here carry only id and summary, without the accessRole and
            ' other fields the real calendarList returns.
            Return New JObject(New JProperty("kind", "calendar#calendarList"),
                New JProperty("items", New JArray(kalenderListe.Select(Function(k) New JObject(New JProperty("id", k("id")), New JProperty("summary", k("summary")))))))
        End If
        If teile(0) <> "calendars" Then status = 404 : Return Nothing
        If teile.Length = 1 AndAlso methode = "POST" Then
            Dim neu = CType(koerper.DeepClone(), JObject)
            neu("id") = Guid.NewGuid().ToString("N") & "@group.calendar.google.com"
            kalenderListe.Add(neu)
            Dim ergebnis = CType(neu.DeepClone(), JObject)
            neu("events") = New JArray()
            Return ergebnis
        End If
        Dim kal = If(teile.Length >= 3 AndAlso teile(2) = "events", Kalender(teile(1)), Nothing)
        If kal Is Nothing Then status = 404 : Return Nothing
        Dim termine = CType(kal("events"), JArray)
        If teile.Length = 3 AndAlso methode = "GET" Then
            ' A page of the events; the token of the next page is where it starts.
            Dim ab = If(seite Is Nothing, 0, CInt(seite))
            Dim liste = New JObject(New JProperty("kind", "calendar#events"), New JProperty("summary", kal("summary")), New JProperty("items", New JArray(termine.Skip(ab).Take(Seitengroesse))))
            ' The next-page token is the offset of the next event written as text, so 250 events
            ' per page give the token "250"; Google's tokens are opaque.
            If ab + Seitengroesse < termine.Count Then liste("nextPageToken") = CStr(ab + Seitengroesse)
            Return liste
        End If
        If teile.Length = 3 AndAlso methode = "POST" Then
            Dim neu = Vervollstaendigen(koerper, Guid.NewGuid().ToString("N"), kal, Nothing)
            termine.Add(neu)
            Return neu
        End If
        Dim alt = If(teile.Length = 4, termine.Cast(Of JObject).FirstOrDefault(Function(t) CStr(t("id")) = teile(3)), Nothing)
        If alt Is Nothing Then status = 404 : Return Nothing
        Select Case methode
            Case "GET"
                Return alt
            Case "PUT"
                Dim neu = Vervollstaendigen(koerper, teile(3), kal, CStr(alt("iCalUID")))
                alt.Replace(neu)
                Return neu
            Case "DELETE"
                alt.Remove()
                status = 204
                Return Nothing
        End Select
        status = 404
        Return Nothing
    End Function

    ' What Google adds to a stored event: its id, an iCalUID when none was sent (the old one on update), the calendar as organizer and
    ' the default reminders when none were sent.
    Private Function Vervollstaendigen(koerper As JObject, id As String, kal As JObject, uid As String) As JObject
        Dim neu = CType(koerper.DeepClone(), JObject)
        neu("kind") = "calendar#event"
        neu("id") = id
        If neu("iCalUID") Is Nothing Then neu("iCalUID") = If(uid, id & "@google.com")
        neu("organizer") = New JObject(New JProperty("email", kal("id")), New JProperty("displayName", kal("summary")), New JProperty("self", True))
        If neu("reminders") Is Nothing Then neu("reminders") = New JObject(New JProperty("useDefault", True))
        Return neu
    End Function
End Class

Module Programm
    ''' <summary>GoogleServer.exe [port] [store.json]: puts the sign-in token in place, then serves until ended (Ctrl+C).</summary>
    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 8790)
        Anmeldung.TokenAblegen()
        Dim server As New GoogleServer(port, If(args.Length > 1, args(1), Nothing))
        server.Starten()
        Console.WriteLine("Google-Kalender-Server (Stand-in) auf http://127.0.0.1:{0}/calendar/v3/", port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
