' Stand-in for the licence server of the splash form (meldLaden): it listens on loopback and always refuses.
' A serial query (sn=...) is answered "null", which the form reads as an unknown number; any other
' query (registration, logo) gets an empty answer. Every request is logged.
Imports System.Net
Imports System.Text

Public Class Lizenzserver
    Private ReadOnly listener As New HttpListener()

    ''' <summary>The path and query of every request, in arrival order.</summary>
    Public ReadOnly Property Anfragen As New List(Of String)

    Public Sub New(port As Integer)
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
    End Sub

    Public Sub Starten()
        listener.Start()
        listener.BeginGetContext(AddressOf Beantworten, Nothing)
    End Sub

    Public Sub Beenden()
        listener.Close()
    End Sub

    Private Sub Beantworten(ergebnis As IAsyncResult)
        Dim kontext As HttpListenerContext
        Try
            kontext = listener.EndGetContext(ergebnis)
        Catch ex As Exception
            Return
        End Try
        listener.BeginGetContext(AddressOf Beantworten, Nothing)
        Dim anfrage = kontext.Request.RawUrl
        SyncLock Anfragen
            Anfragen.Add(anfrage)
        End SyncLock
        Console.WriteLine("{0:HH:mm:ss} GET {1}", Now, anfrage)
        Dim antwort = If(kontext.Request.QueryString("sn") IsNot Nothing, "null", "")
        Dim bytes = Encoding.UTF8.GetBytes(antwort)
        kontext.Response.ContentType = "text/plain; charset=utf-8"
        kontext.Response.ContentLength64 = bytes.Length
        kontext.Response.OutputStream.Write(bytes, 0, bytes.Length)
        kontext.Response.Close()
    End Sub
End Class

Module Programm
    ''' <summary>Lizenzserver.exe [port]: serves until it is ended (Ctrl+C).</summary>
    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 8765)
        Dim server As New Lizenzserver(port)
        server.Starten()
        Console.WriteLine("Lizenzserver (Stand-in, lehnt immer ab) auf http://127.0.0.1:{0}/", port)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
