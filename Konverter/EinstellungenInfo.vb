Namespace Global.Termin_und_Aufgabenplaner

    ''' <summary>
    ''' Die Programmeinstellungen, wie sie die alte Version serialisiert in Einstellungen.alledaten ablegt.
    ''' </summary>
    <Serializable()>
    Public Class EinstellungenInfo
        Public Property Benutzer As String = String.Empty
        Public Property Passwort As String = String.Empty
        ''' <summary>Sieben Zeichen "0"/"1", Montag bis Sonntag.</summary>
        Public Property Arbeitstage As String = "1111100"
        Public Property Anmeldung As Boolean
        Public Property Titel As String = String.Empty
        ''' <summary>Millisekunden.</summary>
        Public Property SynTime As Integer = 30000
    End Class

End Namespace
