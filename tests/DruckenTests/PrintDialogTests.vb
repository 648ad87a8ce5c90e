Imports System.Drawing.Printing
Imports System.Reflection
Imports Drucken
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinSchedule.Printing

' The print dialog as the host opens it: New(Nummer, ModulZaehler, SelectIndex, EStart, EStunden, look, calendar, day view),
' Show. Pages are rendered through the preview (a PreviewPrintController), never on the printer.
Public Class PrintDialogTests
    Implements IDisposable

    ''' <summary>
    ''' Passed as the number argument, this value is the only one in these tests that adds an extra
    ''' first print style; with that style come CalendarDetails, a single visible owner, a 50 top
    ''' margin, and header and footer heights of 200 and 330.
    ''' </summary>
    Private Const Kunde As String = "971CA0C3-F6FB-9B7C-9EF2-1D570F94"
    ''' <summary>
    ''' Every appointment lies on this one day, and it is the calendar's ActiveDay, so a day view or
    ''' a range starting here always contains the test data.
    ''' </summary>
    Private ReadOnly tag As New Date(2026, 12, 15)
    Private ReadOnly kalender As New UltraCalendarInfo With {.ActiveDay = tag}
    ''' <summary>
    ''' Kept in a field so that Dispose can release whichever dialog Öffnen last created.
    ''' </summary>
    Private form As Drucken.PrintDialog

    ' Anna and Bernd visible, Clara hidden; Anna's first and Bernd's timed appointment have an address and a description.
    Public Sub New()
        ' Owners are added in this order, and the employee combo lists all three display names,
        ' including the hidden one.
        kalender.Owners.Add("anna", "Anna Berg")
        kalender.Owners.Add("bernd", "Bernd Kurz")
        ' The appointment of this hidden owner must not appear in the default preview.
        kalender.Owners.Add("clara", "Clara Lind").Visible = False
        ' The arguments are the owner key, start hour, length in hours, subject, location,
        ' description and Tag. This one runs 09:00–11:00, and its Tag supplies the name, street
        ' and phone that the address text combines with the location.
        Termin("anna", 9, 2, "Probenahme", "Werkstraße 3, Lünen", "Proben kühlen", New ExtendedAppointmentInfo With {.AName = "Stadtwerke", .Strasse = "Werkstraße 3", .Telefon = "02306 1234"})
        ' A Nothing Tag means no image element is drawn on this appointment in the day view.
        Termin("anna", 13, 1, "Besprechung", "Labor 2", "", Nothing)
        Termin("bernd", 10, 2, "Messung Brunnen", "Unna", "Pegel notieren" & vbCrLf & "Foto", New ExtendedAppointmentInfo With {.AName = "Wasserverband", .Telefon = "02303 555"})
        ' Hour 0 with 24 hours spans the whole day; AllDayEvent is set on the returned
        ' appointment, and it is the only one the timeline style draws.
        Termin("bernd", 0, 24, "Urlaub", "", "", Nothing).AllDayEvent = True
        Termin("clara", 8, 1, "Kundentermin", "Kamen", "", Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
    End Sub

    ''' <summary>
    ''' Start is tag plus stunde hours and end is tag plus stunde+dauer hours, so (9, 2) gives 09:00
    ''' to 11:00. The added appointment is returned so callers can set more properties on it.
    ''' </summary>
    Private Function Termin(besitzer As String, stunde As Integer, dauer As Integer, betreff As String, ort As String, text As String, info As Object) As Appointment
        Return kalender.Appointments.Add(New Appointment(tag.AddHours(stunde), tag.AddHours(stunde + dauer)) With {
            .OwnerKey = besitzer, .Subject = betreff, .Location = ort, .Description = text, .Tag = info})
    End Function

    ''' <summary>
    ''' The defaults match a plain host call: no number, module 0, style index 0, start hour 8 and
    ''' 10 hours.
    ''' </summary>
    Private Function Öffnen(Optional nummer As String = "", Optional modul As Integer = 0, Optional index As Integer = 0, Optional start As Integer = 8, Optional stunden As Integer = 10) As Drucken.PrintDialog
        form = New Drucken.PrintDialog(nummer, modul, index, start, stunden, New UltraCalendarLook(), kalender, New UltraDayView With {.CalendarInfo = kalender})
        form.Show()
        ' Handles the messages queued by Show, so the dialog's load work has filled its controls
        ' before the test reads them.
        Application.DoEvents()
        Return form
    End Function

    ' Records the page trees the print document builds while the dialog's creation filter works on them.
    Private Class Aufzeichner
        Implements IUIElementCreationFilter
        ''' <summary>
        ''' Tests treat each entry as one printed page and read its whole element tree afterwards.
        ''' </summary>
        Public ReadOnly Seiten As New List(Of UIElement)
        Private ReadOnly dialog As IUIElementCreationFilter
        Public Sub New(dialog As IUIElementCreationFilter)
            Me.dialog = dialog
        End Sub
        ''' <summary>
        ''' Forwards to the dialog first, so the dialog's own changes to the elements still take
        ''' place; the recorder only observes.
        ''' </summary>
        Public Function BeforeCreateChildElements(parent As UIElement) As Boolean Implements IUIElementCreationFilter.BeforeCreateChildElements
            Return dialog.BeforeCreateChildElements(parent)
        End Function
        Public Sub AfterCreateChildElements(parent As UIElement) Implements IUIElementCreationFilter.AfterCreateChildElements
            dialog.AfterCreateChildElements(parent)
            ' Recorded after the dialog's filter has run, so the stored tree already holds the
            ' dialog's changes.
            If TypeOf parent Is SchedulePrintControlUIElement Then Seiten.Add(parent)
        End Sub
    End Class

    ''' <summary>
    ''' Replaces the document's CreationFilter with the recorder and sets a PreviewPrintController,
    ''' which renders pages in memory. Öffnen must run first because form is used here.
    ''' </summary>
    Private Function Aufzeichnen() As Aufzeichner
        Dim a As New Aufzeichner(form)
        form.UltraSchedulePrintDocument1.CreationFilter = a
        form.UltraSchedulePrintDocument1.PrintController = New PreviewPrintController()
        Return a
    End Function

    Private Function Vorschau() As List(Of UIElement)
        Dim a = Aufzeichnen()
        ' Print runs through every page before returning, so Seiten is complete when it is read.
        form.UltraSchedulePrintDocument1.Print()
        Return a.Seiten
    End Function

    ''' <summary>
    ''' Depth-first pre-order walk that yields each element before its children, recursively; it
    ''' flattens a page tree for LINQ queries.
    ''' </summary>
    Private Shared Iterator Function Alle(el As UIElement) As IEnumerable(Of UIElement)
        Yield el
        For Each kind In el.ChildElements
            For Each x In Alle(kind)
                Yield x
            Next
        Next
    End Function

    Private Shared Function TexteAus(seiten As IEnumerable(Of UIElement)) As List(Of String)
        ' Only text elements with a positive height are kept, so text that was laid out but
        ' collapsed does not satisfy Contains assertions.
        Return seiten.SelectMany(Function(s) Alle(s)).OfType(Of TextUIElement)().Where(Function(t) t.Rect.Height > 0).Select(Function(t) t.Text).ToList()
    End Function

    ''' <summary>
    ''' Expected address of the 09:00 appointment: name, street, location and phone, one per line
    ''' with Environment.NewLine.
    ''' </summary>
    Private Shared ReadOnly Adresse As String = String.Join(Environment.NewLine, "Stadtwerke", "Werkstraße 3", "Werkstraße 3, Lünen", "02306 1234")

    ''' <summary>
    ''' Comma-joined keys of the visible owners in collection order; with only the second owner
    ''' visible it returns "bernd".
    ''' </summary>
    Private Function Sichtbar() As String
        Return String.Join(",", kalender.Owners.Cast(Of Owner)().Where(Function(o) o.Visible).Select(Function(o) o.Key))
    End Function

    <Fact>
    Public Sub Oeffnen_FuelltAllesUndZeigtVorschau()
        Dim f = Öffnen()
        ' Item 0 is the start hour and item 10 is start plus 10 hours; the end combo and the
        ' document EndTime both show 16:00.
        Assert.Equal({"08:00", "18:00", "16:00"}, {f.abUhr.Items(0).ToString(), f.abUhr.Items(10).ToString(), f.bisUhr.Text})
        Assert.Equal(New TimeSpan(16, 0, 0), f.UltraSchedulePrintDocument1.EndTime)
        Assert.Equal("Täglich,Wöchentlich,Monatlich,Jährlich,Dreifachgefaltet,Kalender-Detailiert,Memo", String.Join(",", f.cboPrintStyle.Items))
        Assert.Equal("Täglich", f.cboPrintStyle.Text)
        Assert.Equal("Anna Berg,Bernd Kurz,Clara Lind", String.Join(",", f.UltraComboEditorMitarbeiter.Items))
        Assert.Equal(f.printerSettings.PrinterName, f.Drucker1.Text)
        Assert.Equal(f.pageSettings.PaperSize.PaperName, f.trePaperType.Text)
        Assert.True(f.cboPaperSource.Items.Count > 0 AndAlso f.cboPrintRange.Text = "wie im Terminplaner")
        ' Default daily style: the visible first owner's appointment is printed, the hidden
        ' owner's is not.
        Dim texte = TexteAus(Vorschau())
        Assert.Contains(texte, Function(t) t.Contains("Probenahme"))
        Assert.DoesNotContain(texte, Function(t) t.Contains("Kundentermin"))
    End Sub

    <Fact>
    Public Sub Einstellungen_AendernDokument()
        Dim f = Öffnen()
        Dim doc = f.UltraSchedulePrintDocument1
        ' Each control change is checked on the document right away, with no apply step, so the
        ' handlers must write through as the value changes.
        f.cboPrintStyle.SelectedText = "Wöchentlich"
        f.cboPrintColorStyle.SelectedIndex = 1
        f.optOrientation.Value = True
        ' Range index 1 means SelectedRange; it also enables the end date and disables the time
        ' group.
        f.cboPrintRange.SelectedIndex = 1
        f.dtpStartDate.Value = tag
        f.dtpEndDate.Value = tag.AddDays(12)
        f.chkIncludeLinedNotes.Checked = True
        f.chkMergeOwners.Checked = True
        Assert.Equal(SchedulePrintStyle.Weekly, doc.PrintStyle)
        Assert.Equal(SchedulePrintRange.SelectedRange, doc.PrintRange)
        Assert.Equal(ColorRenderMode.Grayscale, doc.PrintColorStyle)
        Assert.Equal({True, True, True, False}, {f.pageSettings.Landscape, doc.IncludeLinedNotesArea, f.dtpEndDate.Enabled, f.GroupBoxZeit.Enabled})
        Assert.Equal(tag.AddDays(12), doc.EndDate)
        Dim seiten = Vorschau()
        ' Weekly style over the 13 days from tag to tag+12 gives two pages.
        Assert.Equal(2, seiten.Count)
        Dim texte = TexteAus(seiten)
        ' With owners merged the line is time and subject only; unmerged, the owner's display name
        ' and a colon come before the subject.
        Assert.Contains("09:00 Probenahme", texte)
        f.chkMergeOwners.Checked = False
        Assert.Contains("09:00 Anna Berg: Probenahme", TexteAus(Vorschau()))
    End Sub

    <Fact>
    Public Sub Vorschau_ZeigtTermineAufSeiten()
        Dim f = Öffnen()
        ' The PrintController is left as the dialog set it, so the real preview dialog renders the
        ' pages.
        Application.DoEvents()
        Dim a As New Aufzeichner(f)
        f.UltraSchedulePrintDocument1.CreationFilter = a
        Dim weiss = 0
        Dim ende = Date.Now.AddSeconds(10)
        ' PerformClick blocks in the modal preview, so this UI-thread timer does the checking.
        ' Every 200 ms it samples 100 points across a row a quarter of the way down, and it closes
        ' the preview once any point is white or after 10 seconds, which lets PerformClick return.
        Dim uhr As New Timer With {.Interval = 200}
        AddHandler uhr.Tick,
            Sub()
                Dim vorschau = f.PrintPreviewDialog1.PrintPreviewControl
                If Not f.PrintPreviewDialog1.Visible Then Return
                Using bild As New Bitmap(vorschau.Width, vorschau.Height)
                    vorschau.DrawToBitmap(bild, New Rectangle(Point.Empty, bild.Size))
                    ' For an 800-pixel-wide preview the x values are 0, 8, …, 792, all on row
                    ' Height \ 4.
                    weiss = Enumerable.Range(0, 100).Count(Function(i) bild.GetPixel(bild.Width * i \ 100, bild.Height \ 4).ToArgb() = Color.White.ToArgb())
                End Using
                If weiss > 0 OrElse Date.Now > ende Then f.PrintPreviewDialog1.Close()
            End Sub
        uhr.Start()
        f.btnPrintPreview.PerformClick()
        uhr.Stop()
        ' More than 10 of the 100 samples must be white for a drawn page to count.
        Assert.True(weiss > 10, "keine Seite in der Vorschau")
        Dim texte = TexteAus(a.Seiten)
        Assert.Contains("09:00 Probenahme", texte)
        Assert.Contains("10:00 Messung Brunnen", texte)
    End Sub

    <Fact>
    Public Sub Drucken_DrucktAufDemGewaehltenDrucker()
        Dim f = Öffnen()
        Dim a = Aufzeichnen()
        ' Chooses the last printer; the recorder installed before the click keeps output in the
        ' preview controller.
        f.Drucker1.SelectedIndex = f.Drucker1.Items.Count - 1
        f.Button1.PerformClick()
        Assert.Equal(f.Drucker1.Text, f.UltraSchedulePrintDocument1.PrinterSettings.PrinterName)
        Assert.Contains("09:00 Probenahme", TexteAus(a.Seiten))
    End Sub

    ' The second printer of pdf-drucker.sh, a label printer, has other paper sizes.
    <Fact>
    Public Sub Druckerwechsel_FuelltPapierformateNeu()
        Dim f = Öffnen()
        ' Picking another printer must refill the paper list with that printer's PaperSizes names,
        ' in the same order.
        f.Drucker1.SelectedText = "Etiketten"
        Assert.Equal(f.printerSettings.PaperSizes.Cast(Of PaperSize).Select(Function(p) p.PaperName), f.trePaperType.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        ' The chosen paper must reach the document's DefaultPageSettings.
        f.trePaperType.SelectedIndex = f.trePaperType.Items.Count - 1
        Assert.Equal(f.trePaperType.Text, f.UltraSchedulePrintDocument1.DefaultPageSettings.PaperSize.PaperName)
    End Sub

    <Fact>
    Public Sub Kundenstil_EinMitarbeiterMitZeilenDesFilters()
        Dim f = Öffnen(Kunde)
        Dim gezeichnet = 0
        ' Counts PrintPage calls; exactly one page is expected.
        AddHandler f.UltraSchedulePrintDocument1.PrintPage, Sub() gezeichnet += 1
        f.cboPrintStyle.SelectedIndex = 0
        Assert.Equal("Eltatro Analytik", f.cboPrintStyle.Text)
        Assert.Equal(SchedulePrintStyle.CalendarDetails, f.UltraSchedulePrintDocument1.PrintStyle)
        ' This style leaves only the first owner visible; the employee combo index then selects
        ' which owner is shown.
        Assert.Equal("anna", Sichtbar())
        Assert.True(f.Groupoehmi.Visible AndAlso Not f.GroupBox4.Visible AndAlso f.pageSettings.Margins.Top = 50)
        Assert.Equal({200, 330}, {f.UltraSchedulePrintDocument1.Header.Height, f.UltraSchedulePrintDocument1.Footer.Height})
        f.UltraComboEditorMitarbeiter.SelectedIndex = 1
        Assert.Equal("bernd", Sichtbar())
        Dim seite = Vorschau().Single()
        ' The page rectangle must start at x 80 with height 690.
        Assert.Equal(New Rectangle(80, 0, seite.Rect.Width, 690), seite.Rect)
        ' Each text child becomes text@X,Y,Height, so layout is compared exactly. The expected
        ' lines are the all-day label and subject, then the time range and subject, the address
        ' block and the description. The address has three lines because this Tag has no street:
        ' 54 high, and the two-line description is 34 high.
        Dim zeilen = seite.ChildElements.OfType(Of TextUIElement)().Select(Function(t) t.Text & "@" & t.Rect.X & "," & t.Rect.Y & "," & t.Rect.Height).ToList()
        Dim adresse = String.Join(Environment.NewLine, "Wasserverband", "Unna", "02303 555")
        Assert.Equal({"Ganztägig@80,80,20", "Urlaub@200,80,20", " @200,100,18", "@200,103,17",
                      "10:00 - 12:00@80,120,20", "Messung Brunnen@200,120,20", adresse & "@200,140,54", "Pegel notieren" & vbCrLf & "Foto@200,179,34"}, zeilen)
        ' The date header uses the current culture's long date format for the day.
        Assert.Equal(DateTime.Parse("15.12.2026").ToLongDateString(), Alle(seite).OfType(Of DateHeaderAreaDateUIElement)().Single().Text)
        Assert.Equal(1, gezeichnet)
    End Sub

    <Fact>
    Public Sub Tagesansicht_AdresseUndInfo_Memo_Adresse()
        Dim f = Öffnen()
        Dim termine = Vorschau().SelectMany(Function(s) Alle(s)).OfType(Of DayView.AppointmentUIElement)().ToList()
        Dim probe = termine.Single(Function(t) DirectCast(t.Context, Appointment).Subject = "Probenahme")
        Dim bild = probe.ChildElements.OfType(Of ImageUIElement)().Single()
        ' Appointments with Tag info carry a 16×16 image in the top-right corner inside the
        ' border; the one without Tag has none.
        Assert.Equal(New Rectangle(probe.RectInsideBorders.Right - 16, probe.RectInsideBorders.Top, 16, 16), bild.Rect)
        Assert.Equal(Adresse, probe.ChildElements.OfType(Of AppointmentLocationTextUIElement)().Single().Text)
        Assert.Empty(termine.Single(Function(t) DirectCast(t.Context, Appointment).Subject = "Besprechung").ChildElements.OfType(Of ImageUIElement)())

        ' Switching to Memo must set MemoBreakMode.ContentsOnly.
        f.cboPrintStyle.SelectedText = "Memo"
        Assert.Equal(MemoBreakMode.ContentsOnly, f.UltraSchedulePrintDocument1.MemoBreakMode)
        Dim memo = Vorschau().SelectMany(Function(s) Alle(s)).OfType(Of MemoItemUIElement)().Single(Function(m) DirectCast(m.Context, Appointment).Subject = "Probenahme")
        Dim felder = memo.ChildElements.OfType(Of TextUIElement)().Where(Function(t) t.Rect.Height > 0).Select(Function(t) t.Text).ToList()
        ' Memo fields come as label then value, so each value sits at its label index + 1.
        Dim i = felder.IndexOf("Adresse:")
        Assert.Equal(Adresse, felder(i + 1))
        Assert.EndsWith(" Uhr", felder(felder.IndexOf("Terminbeginn:") + 1))
        ' The appointment has no recurrence, and its memo has no recurrence label.
        Assert.DoesNotContain("Wiederholungsinformationen:", felder)
    End Sub

    <Fact>
    Public Sub Schliessen_MachtPersonenWiederSichtbar()
        Dim f = Öffnen(Kunde)
        f.cboPrintStyle.SelectedIndex = 0
        f.UltraComboEditorMitarbeiter.SelectedIndex = 2
        Assert.Equal("clara", Sichtbar())
        f.btnClose.PerformClick()
        ' Closing restores every owner's visibility, including the unassigned owner entry.
        Assert.Equal("{unassigned_owner},anna,bernd,clara", Sichtbar())
        f.Close()
    End Sub

    <Theory>
    <InlineData(0, 0, "", "Täglich", SchedulePrintStyle.Daily)>
    <InlineData(7, 0, "", "Wöchentlich", SchedulePrintStyle.Weekly)>
    <InlineData(6, 0, "", "Monatlich", SchedulePrintStyle.Monthly)>
    <InlineData(4, 0, "", "Täglich", SchedulePrintStyle.Daily)>
    <InlineData(5, 1, "", "Urlaubsplaner", SchedulePrintStyle.Timeline)>
    <InlineData(0, 0, Kunde, "Täglich", SchedulePrintStyle.Daily)>
    Public Sub StilFuellen_NachSelectIndexModulZaehlerNummer(index As Integer, modul As Integer, nummer As String, text As String, stil As SchedulePrintStyle)
        ' SelectIndex picks the initial style: 0 and 4 give Daily, 7 Weekly, 6 Monthly, and 5 with
        ' module 1 the timeline entry. The customer entry exists only for the Kunde number, and
        ' the timeline entry only for module 1.
        Dim f = Öffnen(nummer, modul, index)
        Assert.Equal(text, f.cboPrintStyle.Text)
        Assert.Equal(stil, f.UltraSchedulePrintDocument1.PrintStyle)
        Assert.Equal(nummer = Kunde, f.cboPrintStyle.Items(0).ToString() = "Eltatro Analytik")
        Assert.Equal(modul = 1, f.cboPrintStyle.Items.Cast(Of ValueListItem)().Any(Function(v) v.ToString() = "Urlaubsplaner"))
    End Sub

    <Fact>
    Public Sub Urlaubsplaner_QuerformatPersonenzahlNurGanztaegige()
        Dim f = Öffnen(modul:=1)
        f.cboPrintStyle.SelectedText = "Urlaubsplaner"
        ' The timeline style forces landscape, shows GroupMax and sets the orientation option.
        Assert.True(f.pageSettings.Landscape AndAlso f.GroupMax.Visible AndAlso CBool(f.optOrientation.Value))
        Assert.Equal(kalender.Owners.Count, CInt(f.NumericUpDown1.Value))
        ' The count starts at the number of owners (3); with it at 1 the asserted two pages match
        ' the two visible owners, one each.
        f.NumericUpDown1.Value = 1
        Dim seiten = Vorschau()
        Assert.Equal(2, seiten.Count)
        Dim elemente = seiten.SelectMany(Function(s) Alle(s)).ToList()
        ' Owner rows are 30 high, and only the all-day appointment is drawn with a height.
        Assert.All(elemente.OfType(Of TimelineView.OwnerUIElement)(), Sub(o) Assert.Equal(30, o.Rect.Height))
        Assert.Equal({"Urlaub"}, elemente.OfType(Of TimelineView.AppointmentUIElement)().Where(Function(t) t.Rect.Height > 0).Select(Function(t) DirectCast(t.Context, Appointment).Subject))
    End Sub

    <Theory>
    <InlineData(8, 10, "08:00", "18:00", "16:00")>
    <InlineData(22, 3, "22:00", "01:00", "23:00")>
    Public Sub Druckab_StundenAbEStart(start As Integer, stunden As Integer, erste As String, letzte As String, bis As String)
        Dim f = Öffnen(start:=start, stunden:=stunden)
        ' stunden+1 hour entries from the start hour, wrapping past midnight: start 22 with 3
        ' hours lists 22:00 to 01:00.
        Assert.Equal(stunden + 1, f.abUhr.Items.Count)
        Assert.Equal({erste, letzte, bis}, {f.abUhr.Items(0).ToString(), f.abUhr.Items(stunden).ToString(), f.bisUhr.Text})
        Assert.Equal(TimeSpan.FromHours(start), f.UltraSchedulePrintDocument1.StartTime)
    End Sub

    <Theory>
    <InlineData("A", "S", "L", "T", "A|S|L|T")>
    <InlineData("A", "", "L", "T", "A|L|T")>
    <InlineData("", "", "L", "", "L|")>
    <InlineData("", "", "", "", " ")>
    Public Sub GibAdresse_NameStrasseOrtTelefon(name As String, strasse As String, ort As String, telefon As String, erwartet As String)
        Dim f = Öffnen()
        Dim t As New Appointment(tag, tag) With {.Location = ort, .Tag = New ExtendedAppointmentInfo With {.AName = name, .Strasse = strasse, .Telefon = telefon}}
        ' Line breaks become "|" for comparison. An empty street is skipped, so A,"",L,T gives
        ' A|L|T; only L set gives "L|", and all empty gives a single space.
        Assert.Equal(erwartet, f.gibAdresse(t).ToString().Replace(Environment.NewLine, "|"))
    End Sub

    <Fact>
    Public Sub Raender_ZollImEditorHundertstelImDokument()
        Dim f = Öffnen()
        ' The editor shows margins in inches with a comma decimal, while PageSettings holds
        ' hundredths: 0,75 becomes 75.
        Assert.Equal("1,000", f.mskMarginsTop.Text)
        f.mskMarginsLeft.Text = "0,75"
        ' OnValidated is protected, so it is invoked by reflection to raise Validated as if focus
        ' had left the editor; the margin is checked only after that.
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.mskMarginsLeft, {EventArgs.Empty})
        Assert.Equal(75, f.pageSettings.Margins.Left)
        Assert.Equal(75, f.UltraSchedulePrintDocument1.DefaultPageSettings.Margins.Left)
    End Sub

End Class
