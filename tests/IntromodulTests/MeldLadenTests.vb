Imports System.IO
Imports System.Resources
Imports Intro_modul

' The splash and licence form as the host uses it: New, public address fields set, Show; shared events Geladen/Beenden.
Public Class MeldLadenTests
    Implements IDisposable

    ''' <summary>
    ''' The server and every URL set in Neu use this same port.
    ''' </summary>
    Private Shared ReadOnly port As Integer = 18765
    ''' <summary>
    ''' A local server; its Anfragen list records the requested paths and queries that the tests
    ''' inspect.
    ''' </summary>
    Private ReadOnly server As New Lizenzserver.Lizenzserver(port)
    Private ReadOnly ordner As String = Path.Combine(Path.GetTempPath(), "intro" & Guid.NewGuid().ToString("N"))
    Private form As meldLaden
    Private geladen As Integer
    Private beendet As Integer

    Public Sub New()
        Directory.CreateDirectory(ordner)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(ordner, "cfg"))
        server.Starten()
        ' Geladen and Beenden are Shared, so the handlers are removed in Dispose or they would
        ' keep counting for later tests.
        AddHandler meldLaden.Geladen, AddressOf BeiGeladen
        AddHandler meldLaden.Beenden, AddressOf BeiBeenden
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler meldLaden.Geladen, AddressOf BeiGeladen
        RemoveHandler meldLaden.Beenden, AddressOf BeiBeenden
        ' The form is Nothing when a test never called Neu.
        form?.Dispose()
        server.Beenden()
    End Sub

    Private Sub BeiGeladen()
        geladen += 1
    End Sub

    Private Sub BeiBeenden()
        beendet += 1
    End Sub

    Private Function Neu() As meldLaden
        form = New meldLaden()
        Dim basis = "http://127.0.0.1:" & port & "/"
        form.Version = "10.1.1.5"
        form.abfrageSN = basis & "cms/front_content.php?idart=104&"
        form.produkt = basis & "cms/front_content.php?idart=102&version="
        form.logopfad = basis & "cms/kundendaten/"
        Return form
    End Function

    Private Function Teil(name As String) As Control
        ' Searches nested controls and takes the first match; an unknown name throws.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Sub Klicken(name As String)
        CType(Teil(name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub OhneNummer_ZeigtDemoUndRegistriert()
        Neu().Show()
        Assert.True(Teil("PanelDemo").Visible)
        Assert.Equal("DEMO Version 10.1.1", Teil("Label3").Text)
        Assert.True(Warten(Function() server.Anfragen.Count > 0))
        Assert.StartsWith("/cms/front_content.php?idart=104&kdnr=0&user=", server.Anfragen(0))
        Assert.EndsWith("&version=10.1.1.5", server.Anfragen(0))
        ' Geladen is not raised while the demo panel waits for a choice.
        Assert.Equal(0, geladen)
    End Sub

    <Fact>
    Public Sub WeiterAlsDemo_FortschrittLäuftUndGeladenKommtEinmal()
        Neu().Show()
        Klicken("ButtonweiterDemo")
        Assert.True(Teil("PictureBoxLogo").Visible)
        Assert.False(Teil("PanelDemo").Visible)
        Assert.True(form.Label2.Visible)
        Assert.False(form.Lizenz)
        ' The bar must first reach its maximum and then show 3, and Geladen must have come exactly
        ' once.
        Assert.True(Warten(Function() form.ProgressBar1.Value = form.ProgressBar1.Maximum))
        Assert.True(Warten(Function() form.ProgressBar1.Value = 3))
        Assert.Equal(1, geladen)
    End Sub

    <Fact>
    Public Sub Kaufen_ÖffnetProduktseiteUndBeendet()
        Dim protokoll = Path.Combine(ordner, "geöffnet.txt")
        Dim öffner = Path.Combine(ordner, "xdg-open")
        ' A script named xdg-open is placed first on PATH. It writes its first argument to the
        ' log, which must equal produkt plus the three-part version.
        File.WriteAllText(öffner, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & protokoll & "'" & vbLf)
        Process.Start("chmod", "+x " & öffner).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", ordner & ":" & Environment.GetEnvironmentVariable("PATH"))
        Neu().Show()
        Klicken("Buttonkaufen")
        Assert.Equal(1, beendet)
        Assert.True(Warten(Function() File.Exists(protokoll)))
        Assert.Equal(form.produkt & "10.1.1", File.ReadAllText(protokoll).Trim())
    End Sub

    <Fact>
    Public Sub Freischalten_NurMit32Zeichen_AbgelehntOderOhneServer()
        Neu().Show()
        Klicken("ButtonhabeNummer")
        Assert.True(Teil("Panelfreischaltung").Visible)
        Assert.False(Teil("PanelDemo").Visible)
        ' 31 characters leave Buttonfreischalten disabled, 32 enable it.
        Teil("TextBoxSeriennummer").Text = New String("A"c, 31)
        Assert.False(Teil("Buttonfreischalten").Enabled)
        Teil("TextBoxSeriennummer").Text = New String("A"c, 32)
        Assert.True(Teil("Buttonfreischalten").Enabled)

        Assert.Equal({"Die Seriennummer ist nicht bekannt."}, Meldungen(Sub() Klicken("Buttonfreischalten")))
        Assert.Contains("sn=" & New String("A"c, 32), server.Anfragen.Last())

        ' With the server stopped, the same click yields the connection message, and Lizenz stays
        ' False.
        server.Beenden()
        Dim texte = Meldungen(Sub() Klicken("Buttonfreischalten"))
        Assert.Equal({"Keine Verbindung zum Lizenzserver. Bitte die Internetverbindung prüfen."}, texte)
        Assert.False(form.Lizenz)
    End Sub

    <Fact>
    Public Sub GespeicherteNummer_UnbezahltUndÄlterAls20Tage_Gesperrt()
        Dim datei = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\-DorneRio- Software\Terminplaner\MyResources.res"
        ' Thirty days back, with bezahlt 0, is the case the test name calls older than 20 days.
        Dim gekauft = Date.Today.AddDays(-30)
        Using schreiber As New ResourceWriter(datei)
            schreiber.AddResource("Seriennummer", New String("B"c, 32))
            schreiber.AddResource("Kunden-Nr", 42)
            schreiber.AddResource("bezahlt", 0)
            schreiber.AddResource("gekauft", gekauft)
            schreiber.AddResource("Logoname", "")
        End Using
        ' Show alone raises the message; it starts with the purchase date in short date form.
        Dim texte = Meldungen(Sub() Neu().Show())
        Assert.Equal(1, texte.Count)
        Assert.StartsWith(String.Format("Die am {0} gekaufte Lizenz", gekauft.ToShortDateString()), texte(0))
        Assert.Contains("sn=" & New String("B"c, 32), server.Anfragen(0))
        Assert.False(form.Lizenz)
        Assert.True(Teil("PictureBoxLogo").Visible)
        Assert.False(Teil("PanelDemo").Visible)
    End Sub

    <Fact>
    Public Sub Showinfo_ZeigtInfoUndSchließt()
        Neu().Showinfo()
        Assert.True(Teil("Panelinfo").Visible)
        Assert.False(form.ProgressBar1.Visible)
        Assert.True(Teil("Buttonzu").Visible)
        Klicken("Buttonzu")
        ' Buttonzu either disposes or hides the form; both pass.
        Assert.True(form.IsDisposed OrElse Not form.Visible)
    End Sub
End Class
