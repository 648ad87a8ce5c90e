Imports Intro_modul

Public Class MeldLadenTests
    <Fact>
    Public Sub Probe()
        Dim f As New meldLaden()
        f.Version = "10.1.1.5"
        Dim texte = Meldungen(Sub() MessageBox.Show("hallo", "t"))
        Assert.Equal({"hallo"}, texte)
    End Sub
End Class
