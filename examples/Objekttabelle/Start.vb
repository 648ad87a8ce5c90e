' The host's part for Objekttabelle: the database file (made from schema/Terminplaner.sql) comes from the
' command line; the dialog TabellenFelder is shown on it.
Module Start
    Sub Main(args As String())
        If args.Length < 1 Then
            Console.Error.WriteLine("Aufruf: ObjekttabelleBeispiel.exe <Datenbankdatei>")
            Environment.Exit(2)
        End If
        Application.EnableVisualStyles()
        Dim dialog As New Objekttabelle.TabellenFelder()
        dialog.aktuelleDatenbank = IO.Path.GetFullPath(args(0))
        dialog.ShowDialog()
    End Sub
End Module
