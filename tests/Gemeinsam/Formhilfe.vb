' Test helpers shared by every module's tests: wait while the message loop runs, and answer message boxes.
Imports System.Reflection

Public Module Formhilfe

    ''' <summary>Runs the message loop until the condition holds or the time is up; returns the condition.</summary>
    Public Function Warten(bedingung As Func(Of Boolean), Optional millisekunden As Integer = 5000) As Boolean
        Dim ende = Date.Now.AddMilliseconds(millisekunden)
        While Not bedingung() AndAlso Date.Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return bedingung()
    End Function

    ''' <summary>Runs the action; every message box it opens is read and answered with the given result.
    ''' Returns the texts of the message boxes in order.</summary>
    Public Function Meldungen(aktion As Action, Optional antwort As DialogResult = DialogResult.OK) As List(Of String)
        Dim texte As New List(Of String)
        Dim uhr As New Timer With {.Interval = 50}
        AddHandler uhr.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                        Dim feld = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        texte.Add(CStr(feld.GetValue(f)))
                        f.DialogResult = antwort
                    End If
                Next
            End Sub
        uhr.Start()
        Try
            aktion()
        Finally
            uhr.Stop()
            uhr.Dispose()
        End Try
        Return texte
    End Function

End Module
