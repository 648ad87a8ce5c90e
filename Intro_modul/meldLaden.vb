Imports System.IO
Imports System.Net
Imports System.Resources

''' <summary>
''' Splash and licensing form. On load it reads the stored licence entries from a resource file in
''' the user's application data folder and arranges the layout for the product module. It then shows
''' the demo panel if no serial is stored, or checks the serial against the server. Geladen is
''' raised once from the progress timer, and Beenden is raised after the buy page opens.
''' </summary>
Public NotInheritable Class meldLaden
    Public appData As String
    ''' <summary>
    ''' Stays Nothing when the resource file is missing or has no Seriennummer entry, which sends
    ''' the load to the demo path.
    ''' </summary>
    Public Nummer As String = Nothing
    Public Version As String = Application.ProductVersion.ToString
    Public ModulZaehler As Integer = 0
    ''' <summary>
    ''' Fourth part of the product version; it only appears in the licensed label text.
    ''' </summary>
    Public aktuelleVersionsNr As Integer = Nothing
    ''' <summary>
    ''' First three parts of the product version; this is the string compared with the version field
    ''' the server returns.
    ''' </summary>
    Public aktuelleVersion As String = Nothing
    Public gekaufteversion As String = Nothing
    Public Lizenz As Boolean = Nothing
    Public kdnr As Integer = Nothing
    Public gekauft As Date
    ''' <summary>
    ''' Stored paid flag. The value 0 counts as unpaid and triggers the 20-day grace check.
    ''' </summary>
    Public bezahlt As Integer = Nothing
    Public logo As Image = My.Resources.logo_ohne
    Public logoname As String = Nothing
    ''' <summary>
    ''' Shared events are raised from the instance, but handlers attach to the type rather than to a
    ''' particular form.
    ''' </summary>
    Public Shared Event Geladen()
    Public Shared Event Beenden()
    ''' <summary>
    ''' Guards Geladen so it is raised only once per form instance, even when the progress bar wraps
    ''' past 2 again.
    ''' </summary>
    Public Habe As Boolean = False


    ''' <summary>
    ''' Base query address. Callers append either "sn=" plus the serial to look it up, or
    ''' "kdnr=...&amp;user=...&amp;pc=...&amp;version=..." to register this machine.
    ''' </summary>
    Public abfrageSN As String = "http://www.vendor.example/cms/front_content.php?idart=104&"
    Public produkt As String = "http://www.vendor.example/cms/front_content.php?idart=102&version="
    ''' <summary>
    ''' Logo files are fetched from this base plus the customer number as folder and the logo name
    ''' as file.
    ''' </summary>
    Public logopfad As String = "http://www.vendor.example/cms/kundendaten/"

    ''' <summary>
    ''' Reuses the form as an info dialog: only the info panel and the close button show, and the
    ''' timer is not started, so Geladen is not raised from here.
    ''' </summary>
    Public Sub Showinfo()

        Panelinfo.Visible = True
        Panelfreischaltung.Visible = False
        PictureBoxLogo.Visible = False
        PanelDemo.Visible = False
        Panelinfo.Location = New Point(4, 287)
        Panelinfo.Size = New Size(446, 202)
        Buttonzu.Visible = True
        Label2.Visible = False
        ProgressBar1.Visible = False
        Me.Show()
    End Sub

    ''' <summary>
    ''' The value is checked before stepping, so Geladen fires on the tick after the bar reaches 2.
    ''' At Maximum the bar resets to 0, so it cycles for as long as the timer runs.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If ProgressBar1.Value = 2 And Habe = False Then
            Habe = True
            RaiseEvent Geladen()
        End If
        If ProgressBar1.Value = ProgressBar1.Maximum Then
            ProgressBar1.Value = 0
        Else
            ProgressBar1.PerformStep()
        End If

    End Sub

    ''' <summary>
    ''' Registers this machine with the server; the reply is ignored and any network error is
    ''' swallowed so the demo start is not blocked.
    ''' </summary>
    Private Sub neuRegistr()
        Dim abfragekdnr As String = abfrageSN & "sn=" & Nummer
        Try
            Dim url As String = abfrageSN & "kdnr=" & kdnr & "&user=" & My.User.Name & "&pc=" & My.Computer.Name & "&version=" & Version
            Dim Ergebnis = ReadInternetFile(url)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub meldLaden_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Every read and write of MyResources.res uses this folder.
        appData = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        appData = appData + "\-DorneRio- Software\Terminplaner\"
        Try
            'Lesen aus Resources
            Dim rsr As New Resources.ResourceReader(appData + "MyResources.res")
            ' Walks every entry and matches keys exactly; unknown keys are ignored. If the file is
            ' missing or unreadable, the empty Catch leaves the defaults in place, so Nummer stays
            ' Nothing.
            Dim dornerio As System.Collections.IDictionaryEnumerator = rsr.GetEnumerator()

            While dornerio.MoveNext
                Select Case dornerio.Key
                    Case "Seriennummer"
                        Nummer = dornerio.Value.ToString
                    Case "Logoname"
                        logoname = dornerio.Value.ToString
                    Case "bezahlt"
                        ' Values are converted implicitly to Integer and Date from whatever type
                        ' was stored.
                        bezahlt = dornerio.Value
                    Case "gekauft"
                        gekauft = dornerio.Value
                    Case "Kunden-Nr"
                        kdnr = dornerio.Value
                End Select
            End While
            rsr.Close()

        Catch ex As Exception
        End Try

        Dim txt() As String = Nothing

        txt = Version.Split("."c)
        ModulZaehler = txt(2)  ' Modulnummer extrahieren
        aktuelleVersionsNr = txt(3)
        aktuelleVersion = (txt(0) & "." & txt(1)) & "." & txt(2)
        Label2.Visible = False


        ' Chooses the layout: module 1 or module 2 when the major part is "10", otherwise the
        ' default logo position.
        If ModulZaehler = 1 And txt(0) = "10" Then
            Label1.Text = "Termin- und Urlaubsplaner für das Netzwerk"
            PictureBoxLogo.Location = New Point(0, 287)
            PictureBoxLogo.Size = New Size(446, 202)
        ElseIf ModulZaehler = 2 And txt(0) = "10" Then

            ' Module 2 layout uses a taller header. The later size and location assignments for
            ' the logo are the ones that take effect.
            Label1.Height = 169
            PictureBoxLogo.Location = New Size(0, 172)
            PictureBoxLogo.Size = New Size(448, 126)

            Label3.Location = New Size(0, 301)
            PictureBoxLogo.Size = New Size(438, 185)
            PictureBoxLogo.Location = New Size(3, 320)

            Label2.Location = New Size(0, 508)

            ProgressBar1.Location = New Size(0, 538)

            Label1.Text = "Termin- und Aufgabenplaner für das Netzwerk inkl." & vbNewLine & "Wartungsverträge und Kundendienst verwalten"
            Label1.Font = New Font("Arial", 18, FontStyle.Bold)
            Label1.TextAlign = ContentAlignment.TopCenter

        Else : PictureBoxLogo.Location = New Point(0, 287)

            PictureBoxLogo.Size = New Size(446, 202)

        End If

        ' A stored serial leads to the online check; without one the demo panel is shown.
        If Nummer Is Nothing Then
            keineNummer()
        Else
            nummervorh()
        End If
    End Sub

    ''' <summary>
    ''' Shows the demo panel with its buy, enter-serial and continue buttons, and registers the
    ''' machine anonymously.
    ''' </summary>
    Private Sub keineNummer()

        Panelfreischaltung.Visible = False
        PictureBoxLogo.Visible = False
        PanelDemo.Visible = True
        PanelDemo.Location = New Point(0, 287)
        PanelDemo.Size = New Size(446, 202)
        Label3.Text = "DEMO Version " & aktuelleVersion
        neuRegistr()

    End Sub

    ''' <summary>
    ''' Acts only when prüfen_lizenz returns True; on False that function has already set the demo
    ''' or blocked view. The custom logo is used only if LogoDatei yields a path and the file
    ''' exists; otherwise the default logo stays.
    ''' </summary>
    Private Sub nummervorh()
        If prüfen_lizenz() = True Then
            Panelfreischaltung.Visible = False
            PictureBoxLogo.Visible = True
            PanelDemo.Visible = False
            Dim pfad As String = LogoDatei(logoname)
            If pfad IsNot Nothing AndAlso File.Exists(pfad) Then
                logo = Image.FromFile(pfad)
            End If

            PictureBoxLogo.Image = logo
            Me.Buttonfreischalten.Enabled = False
            Label3.Text = String.Format("Lizenzierte Version {0} für:", aktuelleVersion & "." & aktuelleVersionsNr)
            Label2.Visible = True
            Lizenz = True
            Timer1.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Queries the server with the serial. The reply is slash-separated: customer number, paid
    ''' flag, purchase date, logo name, version. Returns False on a version mismatch or when unpaid
    ''' for more than 20 days, and also syncs the stored paid flag and the logo.
    ''' </summary>
    Public Function prüfen_lizenz() As Boolean
        Dim geprüft As Boolean = True
        Try
            Dim url As String = abfrageSN & "sn=" & Nummer
            Dim Ergebnis = ReadInternetFile(url)

            ' A reply with fewer than five fields makes the indexing throw, which leads to the
            ' offline fallback in Catch.
            Dim arrString As String() = Ergebnis.Split("/")
            Dim bezahltfrage As String = arrString(1)
            Dim logoname2 As String = arrString(3)
            Dim versionOnline As String = arrString(4)

            ' A mismatch switches to demo but does not return, so the paid check and the resource
            ' or logo updates below still run.
            If aktuelleVersion <> versionOnline Then
                MessageBox.Show(My.Resources.nummerpasstnicht, My.Resources.Lizenzierung, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Timer1.Enabled = False
                Lizenz = False
                Panelfreischaltung.Visible = False
                PictureBoxLogo.Visible = False
                PanelDemo.Visible = True
                PanelDemo.Location = New Point(0, 287)
                PanelDemo.Size = New Size(446, 202)
                Label3.Text = "DEMO Version " & aktuelleVersion
                PictureBoxLogo.Image = My.Resources.demo
                geprüft = False

            End If

            ' The grace period counts from the locally stored purchase date, not from the
            ' server's. For example, a purchase 21 days ago gives 21, which is greater than 20, so
            ' the program is blocked and runs as a demo.
            If bezahltfrage = 0 Then
                Dim heute As Date = Date.Now
                If DateDiff(DateInterval.Day, gekauft, heute) > 20 Then
                    MessageBox.Show(String.Format(My.Resources.gesperrt, gekauft.ToShortDateString) & vbNewLine & My.Resources.weiterDemo, My.Resources.Lizenzierung, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Panelfreischaltung.Visible = False
                    PictureBoxLogo.Visible = True
                    PanelDemo.Visible = False
                    PictureBoxLogo.Image = My.Resources.demo
                    Timer1.Enabled = True
                    Lizenz = False
                    geprüft = False
                End If
            End If
            ' ResourceWriter replaces the whole file, so all five entries are written again each
            ' time, not just the changed flag.
            If bezahltfrage <> bezahlt Then
                Dim myResourceWriter1 As New ResourceWriter(appData + "MyResources.res")
                myResourceWriter1.AddResource("Seriennummer", Nummer)
                myResourceWriter1.AddResource("Kunden-Nr", kdnr)
                myResourceWriter1.AddResource("bezahlt", bezahltfrage)
                myResourceWriter1.AddResource("gekauft", gekauft)
                myResourceWriter1.AddResource("Logoname", logoname2)
                ' Write the resources to disk.
                myResourceWriter1.Close()
            End If
            ' Downloads the new logo synchronously to the path from LogoDatei, then rewrites the
            ' file so the new logo name persists. If no path results, the download throws into
            ' Catch.
            If logoname2 <> logoname Then
                Dim path As String = appData
                Dim webclient As New WebClient
                Dim oUri As New Uri(logopfad & kdnr & "/" & logoname2)
                webclient.DownloadFile(oUri, LogoDatei(logoname2))
                logoname = logoname2


                Dim myResourceWriter1 As New ResourceWriter(appData + "MyResources.res")
                myResourceWriter1.AddResource("Seriennummer", Nummer)
                myResourceWriter1.AddResource("Kunden-Nr", kdnr)
                myResourceWriter1.AddResource("bezahlt", bezahltfrage)
                myResourceWriter1.AddResource("gekauft", gekauft)
                myResourceWriter1.AddResource("Logoname", logoname2)
                ' Write the resources to disk.
                myResourceWriter1.Close()

            End If

            Return geprüft

        Catch ex As Exception
            ' Offline or failed check: only the stored flag and date decide. Unpaid past 20 days
            ' blocks; otherwise geprüft keeps whatever value it had when the exception occurred.
            Dim heute As Date = Date.Now
            If DateDiff(DateInterval.Day, gekauft, heute) > 20 And bezahlt = 0 Then
                MessageBox.Show(String.Format(My.Resources.gesperrt, gekauft.ToShortDateString) & vbNewLine & My.Resources.weiterDemo, My.Resources.Lizenzierung, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Panelfreischaltung.Visible = False
                PictureBoxLogo.Visible = True
                PanelDemo.Visible = False
                PictureBoxLogo.Image = My.Resources.demo
                Timer1.Enabled = True
                Lizenz = False
                geprüft = False
            End If
            Return geprüft
        End Try


    End Function

    ''' <summary>
    ''' Opens the buy page with the three-part version appended, then raises Beenden so the host can
    ''' quit.
    ''' </summary>
    Private Sub Buttonkaufen_Click(sender As Object, e As EventArgs) Handles Buttonkaufen.Click
        Process.Start(produkt & aktuelleVersion)
        RaiseEvent Beenden()
    End Sub

    ''' <summary>
    ''' The activate button stays disabled until TextChanged sees exactly 32 characters.
    ''' </summary>
    Private Sub ButtonhabeNummer_Click(sender As Object, e As EventArgs) Handles ButtonhabeNummer.Click
        Panelfreischaltung.Visible = True
        PictureBoxLogo.Visible = False
        PanelDemo.Visible = False
        Panelfreischaltung.Location = New Point(0, 287)
        Panelfreischaltung.Size = New Size(446, 202)
        Buttonfreischalten.Enabled = False
    End Sub

    ''' <summary>
    ''' Continues as a demo: the timer starts so Geladen still fires, but Lizenz is False.
    ''' </summary>
    Private Sub ButtonweiterDemo_Click(sender As Object, e As EventArgs) Handles ButtonweiterDemo.Click
        Panelfreischaltung.Visible = False
        PictureBoxLogo.Visible = True
        PanelDemo.Visible = False

        PictureBoxLogo.Image = My.Resources.demo
        Timer1.Enabled = True
        Label2.Visible = True
        Lizenz = False
    End Sub

    Private Sub Buttonfreischalten_Click(sender As Object, e As EventArgs) Handles Buttonfreischalten.Click
        ' Nummer is overwritten before the lookup, even if the lookup later fails.
        Nummer = TextBoxSeriennummer.Text

        Dim abfragekdnr As String = abfrageSN & "sn=" & Nummer
        Try
            Dim Ergebnis = ReadInternetFile(abfragekdnr)

            Dim arrString As String() = Nothing
            arrString = Ergebnis.Split("/")

            ' The server answers "null" in the first field for an unknown serial.
            If arrString(0) = "null" Then
                MessageBox.Show(My.Resources.nummerfalsch, My.Resources.Lizenzierung, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else

                kdnr = arrString(0)
                bezahlt = arrString(1)
                ' The date goes through a short date string, so any time part is dropped before it
                ' is stored.
                gekauft = CDate(arrString(2)).ToShortDateString
                logoname = arrString(3)
                gekaufteversion = arrString(4)
                ' The purchased version must equal the first three version parts, or the serial is
                ' refused and nothing is saved.
                If gekaufteversion <> aktuelleVersion Then
                    MessageBox.Show(My.Resources.nummerpasstnicht, My.Resources.Lizenzierung, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Else

                    Dim pfadneu As String = appData
                    ' Ensures the folder exists, because ResourceWriter cannot create missing
                    ' directories.
                    Directory.CreateDirectory(pfadneu)
                    Dim myResourceWriter1 As New ResourceWriter(appData + "MyResources.res")
                    myResourceWriter1.AddResource("Seriennummer", TextBoxSeriennummer.Text)
                    myResourceWriter1.AddResource("Kunden-Nr", kdnr)
                    myResourceWriter1.AddResource("bezahlt", bezahlt)
                    myResourceWriter1.AddResource("gekauft", gekauft)
                    myResourceWriter1.AddResource("Logoname", logoname)
                    ' Write the resources to disk.
                    myResourceWriter1.Close()


                    'neue Registrierung eintragen auf Server
                    Dim abfrageneu As String = abfrageSN & "kdnr=" & kdnr & "&user=" & My.User.Name & "&pc=" & My.Computer.Name & "&version=" & Version
                    ' Registers the machine under the customer number; the reply is ignored.
                    Dim Ergebnis2 = ReadInternetFile(abfrageneu)

                    ' The licensed view appears only through the download-completed handler, which
                    ' calls nummervorh and so runs the online check again.
                    logoabfragen()

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.keinWeb, My.Resources.Lizenzierung, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub logoabfragen()

        If logoname Is Nothing = False Then
            Dim path As String
            path = appData
            Try
                Dim webclient As New WebClient
                ' The parameterless handler is accepted through relaxed delegate binding. It runs
                ' whether or not the download succeeded; nummervorh then falls back to the default
                ' logo if the file is absent.
                AddHandler webclient.DownloadFileCompleted, AddressOf _DownloadFileCompleted
                Dim oUri As New Uri(logopfad & kdnr & "/" & logoname)
                webclient.DownloadFileAsync(oUri, LogoDatei(logoname))

            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub _DownloadFileCompleted()

        nummervorh()

    End Sub

    ''' <summary>
    ''' Synchronous GET that returns the whole response body as text. Network errors propagate, so
    ''' each caller wraps the call in Try.
    ''' </summary>
    Private Function ReadInternetFile(ByVal url As String) As String
        Dim request As WebRequest = WebRequest.Create(url)
        request.Method = "GET"
        Dim response As WebResponse = request.GetResponse()
        Dim reader As StreamReader = New StreamReader(response.GetResponseStream())
        Dim urlText As String = reader.ReadToEnd
        reader.Close()
        response.Close()
        Return urlText
    End Function

    ''' <summary>
    ''' Resolves a logo name inside the appData folder and returns the full path only if it stays
    ''' there. For example, "logo.png" yields appData\logo.png, while "..\x.png" or an invalid name
    ''' yields Nothing.
    ''' </summary>
    Private Function LogoDatei(ByVal name As String) As String
        If String.IsNullOrEmpty(name) Then Return Nothing
        Try
            Dim basis As String = Path.GetFullPath(appData)
            ' The trailing separator stops the prefix test from accepting a sibling folder whose
            ' name merely starts the same way.
            If Not basis.EndsWith(Path.DirectorySeparatorChar) Then basis &= Path.DirectorySeparatorChar
            Dim ziel As String = Path.GetFullPath(Path.Combine(basis, name))
            ' The length test rejects names that resolve to the folder itself, such as ".".
            If ziel.StartsWith(basis, StringComparison.OrdinalIgnoreCase) AndAlso ziel.Length > basis.Length Then Return ziel
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Sub TextBoxSeriennummer_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSeriennummer.TextChanged
        ' Serials are exactly 32 characters; any other length keeps activation disabled.
        If TextBoxSeriennummer.TextLength = 32 Then
            Me.Buttonfreischalten.Enabled = True
        Else
            Me.Buttonfreischalten.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns from the serial entry panel to the demo panel and sends the registration again.
    ''' </summary>
    Private Sub UltraButton1_Click(sender As Object, e As EventArgs) Handles UltraButton1.Click

        keineNummer()

    End Sub

    Private Sub Buttonzu_Click(sender As Object, e As EventArgs) Handles Buttonzu.Click
        Me.Close()
    End Sub
End Class
