Namespace My

    Partial Friend Class MyApplication

        ' Unter Mono verschluckt ein Application.DoEvents nach dem Schließen des Hauptfensters das Ende der
        ' Nachrichtenschleife; ein Zeitgeber beendet das Programm dann, sobald das Hauptfenster geschlossen ist.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim uhr As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler uhr.Tick,
                Sub()
                    If MainForm IsNot Nothing AndAlso MainForm.IsDisposed Then Environment.Exit(0)
                End Sub
            uhr.Start()
        End Sub

    End Class

End Namespace
