Imports Intro_modul

' IntroBeispiel.exe [Serveradresse] [info]
' Shows meldLaden as the planner does at its start; its licence server is the address given
' (default: the stand-in at http://127.0.0.1:8765/). "info" opens the info view instead (Showinfo).
Module Start
    Private splash As meldLaden

    Sub Main(args As String())
        Dim server = If(args.Length > 0, args(0), "http://127.0.0.1:8765/")
        splash = New meldLaden()
        splash.abfrageSN = server & "cms/front_content.php?idart=104&"
        splash.produkt = server & "cms/front_content.php?idart=102&version="
        splash.logopfad = server & "cms/kundendaten/"
        AddHandler meldLaden.Geladen, AddressOf Geladen
        AddHandler meldLaden.Beenden, AddressOf Beenden
        Console.WriteLine("Version " & splash.Version)
        If args.Contains("info") Then splash.Showinfo()
        Application.Run(splash)
    End Sub

    Private Sub Geladen()
        Console.WriteLine("Geladen (Lizenz: {0}) - der Host macht weiter.", splash.Lizenz)
        splash.Label2.Text = "Geladen"
    End Sub

    Private Sub Beenden()
        Console.WriteLine("Beenden - das Programm wird beendet.")
        Application.Exit()
    End Sub
End Module
