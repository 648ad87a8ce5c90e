' Stand-in for Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument (a renderer): a PrintDocument that lays the
' calendar's appointments (of the visible owners) out per print style as UI element trees, raises its Initialize*
' events, runs the creation filter over every element, draws what is left and then raises PrintPage. The layouts are
' plain; they need not look like the original's.
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinSchedule.Printing

Namespace Infragistics.Win.UltraWinSchedule

    Public Enum SchedulePrintStyle
        Daily
        Weekly
        Monthly
        Timeline
        TriFold
        CalendarDetails
        Memo
    End Enum

    Public Enum SchedulePrintRange
        WorkingHours
        SelectedRange
    End Enum

    Public Enum MemoBreakMode
        None
        ContentsOnly
    End Enum

    ''' <summary>
    ''' Only Height is kept here. OnPrintPage and Körper reserve that much space above and below the
    ''' body but draw nothing in it, whereas the library's page header and footer carry text that it
    ''' prints.
    ''' </summary>
    Public Class SchedulePrintHeaderFooter
        Public Property Height As Integer
    End Class

    Public Class UltraSchedulePrintDocument
        Inherits PrintDocument

        Private Const Zeile As Integer = 20

        Public Property CalendarInfo As UltraCalendarInfo
        Public Property CalendarLook As UltraCalendarLook
        Public Property PrintStyle As SchedulePrintStyle = SchedulePrintStyle.Daily
        Public Property PrintRange As SchedulePrintRange = SchedulePrintRange.WorkingHours
        Public Property MemoBreakMode As MemoBreakMode = MemoBreakMode.None
        Public Property PrintColorStyle As ColorRenderMode = ColorRenderMode.Normal
        Public Property StartDate As Date = Date.Today
        Public Property EndDate As Date = Date.Today
        Public Property StartTime As TimeSpan = TimeSpan.FromHours(8)
        Public Property EndTime As TimeSpan = TimeSpan.FromHours(17)
        Public Property TemplateDayView As UltraDayView
        Public Property TemplateTimelineView As UltraTimelineView
        Public Property CreationFilter As IUIElementCreationFilter
        Public Property IncludeBlankNotesArea As Boolean
        Public Property IncludeLinedNotesArea As Boolean
        Public Property IncludeCalendarInfoNotesArea As Boolean
        Public Property IncludeDateHeaderArea As Boolean = True
        Public ReadOnly Property Header As New SchedulePrintHeaderFooter()
        Public ReadOnly Property Footer As New SchedulePrintHeaderFooter()

        Public Event InitializeDayView As EventHandler(Of InitializeDayViewEventArgs)
        Public Event InitializeWeekView As EventHandler(Of InitializeWeekViewEventArgs)
        Public Event InitializeMonthViewSingle As EventHandler(Of InitializeMonthViewSingleEventArgs)

        ' One printed page: its days, its owners and (details, memo) its appointments.
        Private Class Seite
            Public Von, Bis As Date
            Public Besitzer As List(Of Owner)
            Public Termine As New List(Of Appointment)
            Public Weiter As Boolean
        End Class

        Private _seiten As New List(Of Seite)
        Private _nummer As Integer
        Private _tag As UltraDayView
        Private _woche As UltraWeekView
        Private _monat As UltraMonthViewSingle

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            _nummer = 0
            _tag = New UltraDayView With {.CalendarInfo = CalendarInfo, .CalendarLook = CalendarLook}
            ' Only GroupingStyle and PreferredInViewColumnCount are copied from TemplateDayView.
            ' Its other settings are ignored here, unlike the library, which initializes its
            ' printed day view from the template view's properties.
            If TemplateDayView IsNot Nothing Then
                _tag.GroupingStyle = TemplateDayView.GroupingStyle
                _tag.PreferredInViewColumnCount = TemplateDayView.PreferredInViewColumnCount
            End If
            _woche = New UltraWeekView With {.CalendarInfo = CalendarInfo}
            _monat = New UltraMonthViewSingle With {.CalendarInfo = CalendarInfo}
            If PrintStyle = SchedulePrintStyle.Daily OrElse PrintStyle = SchedulePrintStyle.TriFold Then RaiseEvent InitializeDayView(Me, New InitializeDayViewEventArgs(_tag))
            If PrintStyle = SchedulePrintStyle.Weekly OrElse PrintStyle = SchedulePrintStyle.TriFold Then RaiseEvent InitializeWeekView(Me, New InitializeWeekViewEventArgs(_woche))
            If PrintStyle = SchedulePrintStyle.Monthly OrElse PrintStyle = SchedulePrintStyle.TriFold Then RaiseEvent InitializeMonthViewSingle(Me, New InitializeMonthViewSingleEventArgs(_monat))
            _seiten = Planen()
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            If _nummer < _seiten.Count Then
                Dim rand = e.MarginBounds
                Dim wurzel As New SchedulePrintControlUIElement() With {.Rect = New Rectangle(0, 0, rand.Width, rand.Height - Header.Height - Footer.Height)}
                Aufbauen(wurzel, _seiten(_nummer))
                wurzel.CreateChildElements(CreationFilter)
                If _gerät Then
                    e.Graphics.ResetTransform()
                    e.Graphics.PageUnit = GraphicsUnit.Point
                    e.Graphics.ScaleTransform(0.72F, 0.72F)
                End If
                Dim zustand = e.Graphics.Save()
                Using schrift As New Font("Arial", 8), fett As New Font("Arial", 8, FontStyle.Bold)
                    Dim p As New UIElementDrawParams With {.Graphics = e.Graphics, .Font = schrift, .BoldFont = fett, .MapColor = AddressOf Farbe,
                                                           .Offset = New Point(rand.X, rand.Y + Header.Height)}
                    wurzel.Draw(p, New Rectangle(0, 0, 10000, 10000))
                End Using
                e.Graphics.Restore(zustand)
            End If
            ' Mono leaves PrintableArea empty; like Windows it is the page less the printer's hard margins.
            Dim ps = e.PageSettings
            If ps.PrintableArea.Width = 0 Then
                GetType(PageSettings).GetField("printableArea", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.SetValue(ps,
                    New RectangleF(ps.HardMarginX, ps.HardMarginY, e.PageBounds.Width - 2 * ps.HardMarginX, e.PageBounds.Height - 2 * ps.HardMarginY))
            End If
            MyBase.OnPrintPage(e)
            _nummer += 1
            e.HasMorePages = _nummer < _seiten.Count
        End Sub

        Private Function Farbe(c As Color) As Color
            Select Case PrintColorStyle
                Case ColorRenderMode.Grayscale
                    Dim grau = CInt(c.R * 0.3 + c.G * 0.59 + c.B * 0.11)
                    Return Color.FromArgb(c.A, grau, grau, grau)
                Case ColorRenderMode.Monochrome
                    Return If(c.GetBrightness() >= 0.75, Color.White, Color.Black)
            End Select
            Return c
        End Function

#Region "Mono"
        ' Under Mono a preview control puts its preview controller into the document and keeps it there, so the other
        ' preview (the dialog) and Print would draw into that preview; preview pages come in the paper's portrait size,
        ' and on the printer's graphics only points scaled to hundredths of an inch put lines and text in place.
        Private Shared ReadOnly UnterMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        Private _gerät As Boolean

        ' Holds the document's place between prints; the next preview control puts its own controller in.
        Private Class Freigegeben
            Inherits PrintController
        End Class

        ''' <summary>Prints on the printer (under Mono past a controller a preview control left in the document).</summary>
        Public Shadows Sub Print()
            ' Print is Shadows rather than Overrides. A call made through a PrintDocument-typed
            ' reference runs PrintDocument.Print directly and skips this controller swap and the
            ' _gerät flag.
            Dim vorher = PrintController
            If UnterMono AndAlso (TypeOf vorher Is PrintControllerWithStatusDialog OrElse TypeOf vorher Is Freigegeben) Then PrintController = New StandardPrintController()
            _gerät = UnterMono AndAlso TypeOf PrintController Is StandardPrintController
            Try
                MyBase.Print()
            Finally
                _gerät = False
                PrintController = vorher
            End Try
        End Sub

        Protected Overrides Sub OnEndPrint(e As PrintEventArgs)
            MyBase.OnEndPrint(e)
            If UnterMono AndAlso TypeOf PrintController Is PrintControllerWithStatusDialog Then
                PrintController.OnEndPrint(Me, e)
                PrintController = New Freigegeben()
            End If
        End Sub

        Protected Overrides Sub OnQueryPageSettings(e As QueryPageSettingsEventArgs)
            MyBase.OnQueryPageSettings(e)
            Dim ps = e.PageSettings
            If UnterMono AndAlso Not _gerät AndAlso ps.Landscape Then
                ps.PaperSize = New PaperSize(ps.PaperSize.PaperName, ps.PaperSize.Height, ps.PaperSize.Width)
                ps.Landscape = False
            End If
        End Sub
#End Region

#Region "Pages"
        ' The days to print: the chosen dates, or the planner's active day (its month for the timeline).
        Private Function Zeitraum() As Date()
            Dim von, bis As Date
            If PrintRange = SchedulePrintRange.SelectedRange Then
                von = StartDate.Date
                bis = If(EndDate.Date < von, von, EndDate.Date)
            Else
                von = If(CalendarInfo Is Nothing, Date.Today, CalendarInfo.ActiveDay.Date)
                bis = von
                If PrintStyle = SchedulePrintStyle.Timeline Then
                    von = New Date(von.Year, von.Month, 1)
                    bis = von.AddMonths(1).AddDays(-1)
                End If
            End If
            Return {von, bis}
        End Function

        Private Function Sichtbare() As List(Of Owner)
            Dim liste As New List(Of Owner)
            If CalendarInfo Is Nothing Then Return liste
            For Each o As Owner In CalendarInfo.Owners
                If o.Visible AndAlso (o IsNot CalendarInfo.Owners.UnassignedOwner OrElse Termine(Date.MinValue, Date.MaxValue.Date, {o}).Count > 0) Then liste.Add(o)
            Next
            Return liste
        End Function

        ' The appointments of these owners touching the days von..bis, by start.
        Private Function Termine(von As Date, bis As Date, besitzer As IEnumerable(Of Owner)) As List(Of Appointment)
            Dim liste As New List(Of Appointment)
            If CalendarInfo Is Nothing Then Return liste
            For Each a As Appointment In CalendarInfo.Appointments
                If besitzer.Contains(a.Owner) AndAlso a.StartDateTime.Date <= bis AndAlso (a.EndDateTime > von OrElse a.StartDateTime >= von) Then liste.Add(a)
            Next
            Return liste.OrderBy(Function(a) a.StartDateTime).ToList()
        End Function

        Private Shared Function Teilen(alle As List(Of Owner), n As Integer) As List(Of List(Of Owner))
            Dim gruppen As New List(Of List(Of Owner))
            If n <= 0 OrElse alle.Count = 0 Then n = Math.Max(1, alle.Count)
            For i = 0 To alle.Count - 1 Step n
                gruppen.Add(alle.Skip(i).Take(n).ToList())
            Next
            If gruppen.Count = 0 Then gruppen.Add(alle)
            Return gruppen
        End Function

        Private Shared Function Montag(d As Date) As Date
            Return d.Date.AddDays(-((CInt(d.DayOfWeek) + 6) Mod 7))
        End Function

        Private Function Körper() As Size
            Dim ps = DefaultPageSettings
            Dim w = ps.PaperSize.Width, h = ps.PaperSize.Height
            If ps.Landscape Then
                w = ps.PaperSize.Height
                h = ps.PaperSize.Width
            End If
            Return New Size(w - ps.Margins.Left - ps.Margins.Right, h - ps.Margins.Top - ps.Margins.Bottom - Header.Height - Footer.Height)
        End Function

        ' Lines a text takes in a column of this width (about 6 hundredths of an inch a character).
        Private Shared Function Zeilen(text As String, breite As Integer) As Integer
            If String.IsNullOrEmpty(text) Then Return 0
            Return text.Replace(vbCr, "").Split(CChar(vbLf)).Sum(Function(z) Math.Max(1, CInt(Math.Ceiling(z.Length * 6 / Math.Max(60, breite)))))
        End Function

        Private Function DetailHöhe(a As Appointment, breite As Integer) As Integer
            Return Zeile * (1 + Zeilen(a.Location, breite - 160) + Zeilen(a.Description, breite - 160)) + 10
        End Function

        Private Function MemoHöhe(a As Appointment, breite As Integer) As Integer
            Return 5 * Zeile + 60 + Math.Max(3, Zeilen(a.Description, breite - 10)) * 17
        End Function

        Private Function Planen() As List(Of Seite)
            Dim liste As New List(Of Seite)
            Dim bereich = Zeitraum(), von = bereich(0), bis = bereich(1)
            Dim alle = Sichtbare()
            Dim größe = Körper()
            Dim d As Date
            Select Case PrintStyle
                Case SchedulePrintStyle.Daily, SchedulePrintStyle.TriFold
                    Dim spalten = PrintStyle = SchedulePrintStyle.Daily AndAlso _tag.GroupingStyle = DayViewGroupingStyle.OwnersWithinDates
                    d = von
                    While d <= bis
                        For Each gruppe In If(spalten, Teilen(alle, _tag.PreferredInViewColumnCount), Teilen(alle, 0))
                            liste.Add(New Seite With {.Von = d, .Bis = d, .Besitzer = gruppe})
                        Next
                        d = d.AddDays(1)
                    End While
                Case SchedulePrintStyle.Weekly, SchedulePrintStyle.Monthly
                    Dim ansicht = If(PrintStyle = SchedulePrintStyle.Weekly, _woche, _monat)
                    Dim gruppen = Teilen(alle, If(ansicht.OwnerDisplayStyle = OwnerDisplayStyle.Separate, ansicht.MaximumOwnersInView, 0))
                    d = If(PrintStyle = SchedulePrintStyle.Weekly, Montag(von), New Date(von.Year, von.Month, 1))
                    While d <= bis
                        Dim ende = If(PrintStyle = SchedulePrintStyle.Weekly, d.AddDays(6), d.AddMonths(1).AddDays(-1))
                        For Each gruppe In gruppen
                            liste.Add(New Seite With {.Von = d, .Bis = ende, .Besitzer = gruppe})
                        Next
                        d = ende.AddDays(1)
                    End While
                Case SchedulePrintStyle.Timeline
                    For Each gruppe In Teilen(alle, If(TemplateTimelineView Is Nothing, 0, TemplateTimelineView.MaximumOwnersInView))
                        liste.Add(New Seite With {.Von = von, .Bis = bis, .Besitzer = gruppe})
                    Next
                Case SchedulePrintStyle.CalendarDetails
                    Dim platz = größe.Height - If(IncludeDateHeaderArea, 55, 0)
                    d = von
                    While d <= bis
                        Dim seite As Seite = Nothing, frei = 0
                        For Each a In Termine(d, d, alle)
                            Dim h = DetailHöhe(a, größe.Width)
                            If seite Is Nothing OrElse (h > frei AndAlso seite.Termine.Count > 0) Then
                                seite = New Seite With {.Von = d, .Bis = d, .Besitzer = alle, .Weiter = seite IsNot Nothing}
                                liste.Add(seite)
                                frei = platz
                            End If
                            seite.Termine.Add(a)
                            frei -= h
                        Next
                        d = d.AddDays(1)
                    End While
                Case SchedulePrintStyle.Memo
                    Dim seite As Seite = Nothing, frei = 0
                    For Each a In Termine(von, bis, alle)
                        Dim h = MemoHöhe(a, größe.Width) + 10
                        If seite Is Nothing OrElse MemoBreakMode = MemoBreakMode.None OrElse (h > frei AndAlso seite.Termine.Count > 0) Then
                            seite = New Seite With {.Von = von, .Bis = bis, .Besitzer = alle}
                            liste.Add(seite)
                            frei = größe.Height
                        End If
                        seite.Termine.Add(a)
                        frei -= h
                    Next
            End Select
            If liste.Count = 0 Then liste.Add(New Seite With {.Von = von, .Bis = von, .Besitzer = alle})
            Return liste
        End Function
#End Region

#Region "Layout"
        Private Shared Function Neu(Of T As UIElement)(eltern As UIElement, element As T, r As Rectangle) As T
            element.Rect = r
            eltern.DefaultChildElements.Add(element)
            Return element
        End Function

        Private Shared Function Text(eltern As UIElement, s As String, r As Rectangle, Optional fett As Boolean = False) As TextUIElement
            Dim t = Neu(eltern, New TextUIElement(eltern, s), r)
            If fett Then t.Appearance.FontData.Bold = DefaultableBoolean.True
            Return t
        End Function

        Private Shared Function Kasten(eltern As UIElement, r As Rectangle, Optional rahmen As Color = Nothing) As UIElement
            Dim k = Neu(eltern, New UIElement(eltern), r)
            k.BorderStyle = UIElementBorderStyle.Solid
            k.Appearance.BorderColor = rahmen
            Return k
        End Function

        Private Shared Function Hintergrund(a As Appointment) As Color
            If Not a.Appearance.BackColor.IsEmpty Then Return a.Appearance.BackColor
            If a.Owner IsNot Nothing AndAlso Not a.Owner.WorkingHourTimeSlotAppearance.BackColor.IsEmpty Then Return a.Owner.WorkingHourTimeSlotAppearance.BackColor
            Return Color.FromArgb(220, 235, 252)
        End Function

        Private Sub Aufbauen(wurzel As UIElement, s As Seite)
            Select Case PrintStyle
                Case SchedulePrintStyle.CalendarDetails
                    Details(wurzel, s)
                    Return
                Case SchedulePrintStyle.Memo
                    Memos(wurzel, s)
                    Return
            End Select
            Dim r = wurzel.Rect
            If IncludeDateHeaderArea Then
                Dim titel As String
                Select Case PrintStyle
                    Case SchedulePrintStyle.Monthly : titel = s.Von.ToString("MMMM yyyy")
                    Case SchedulePrintStyle.Daily, SchedulePrintStyle.TriFold : titel = s.Von.ToLongDateString()
                    Case Else : titel = s.Von.ToShortDateString() & " - " & s.Bis.ToShortDateString()
                End Select
                Dim kopf = Text(wurzel, titel, New Rectangle(0, 0, r.Width, 30), True)
                kopf.Appearance.BackColor = Color.Gainsboro
                r = New Rectangle(0, 36, r.Width, r.Height - 36)
            End If
            If PrintStyle <> SchedulePrintStyle.Timeline AndAlso PrintStyle <> SchedulePrintStyle.TriFold AndAlso (IncludeBlankNotesArea OrElse IncludeLinedNotesArea OrElse IncludeCalendarInfoNotesArea) Then
                Dim breite = r.Width \ 4
                Notizen(wurzel, New Rectangle(r.Right - breite, r.Y, breite, r.Height), s)
                r.Width -= breite + 10
            End If
            Select Case PrintStyle
                Case SchedulePrintStyle.Daily
                    Tag(wurzel, r, s.Von, s.Besitzer, _tag.GroupingStyle = DayViewGroupingStyle.OwnersWithinDates)
                Case SchedulePrintStyle.Weekly
                    Woche(wurzel, r, s.Von, s.Besitzer, _woche)
                Case SchedulePrintStyle.Monthly
                    Monat(wurzel, r, s.Von, s.Besitzer, _monat)
                Case SchedulePrintStyle.TriFold
                    Dim drittel = (r.Width - 20) \ 3
                    Tag(wurzel, New Rectangle(r.X, r.Y, drittel, r.Height), s.Von, s.Besitzer, False)
                    Woche(wurzel, New Rectangle(r.X + drittel + 10, r.Y, drittel, r.Height), Montag(s.Von), s.Besitzer, _woche)
                    Monat(wurzel, New Rectangle(r.X + 2 * (drittel + 10), r.Y, drittel, r.Height \ 2), New Date(s.Von.Year, s.Von.Month, 1), s.Besitzer, _monat)
                Case SchedulePrintStyle.Timeline
                    Zeitleiste(wurzel, r, s)
            End Select
        End Sub

        ' A day view: hours StartTime..EndTime down the side, one column per owner (or one for all), all-day ones on top.
        Private Sub Tag(w As UIElement, r As Rectangle, tag As Date, besitzer As List(Of Owner), spalten As Boolean)
            Dim gruppen = If(spalten AndAlso besitzer.Count > 0, besitzer.Select(Function(o) New List(Of Owner) From {o}).ToList(), New List(Of List(Of Owner)) From {besitzer})
            Dim ganz = gruppen.Select(Function(g) Termine(tag, tag, g).Where(Function(a) a.AllDayEvent OrElse (a.EndDateTime - a.StartDateTime).TotalHours >= 24).ToList()).ToList()
            Dim oben = r.Y + If(spalten, Zeile, 0)
            Dim band = oben + ganz.Max(Function(g) g.Count) * Zeile
            Dim stunden = Math.Max(1, CInt(Math.Ceiling((EndTime - StartTime).TotalHours)))
            Dim stunde = Math.Max(10, (r.Bottom - band) \ stunden)
            Dim links = r.X + 45, breite = (r.Right - links) \ gruppen.Count
            For i = 0 To stunden - 1
                Text(w, Date.Today.Add(StartTime).AddHours(i).ToShortTimeString(), New Rectangle(r.X, band + i * stunde, 45, Zeile))
                Kasten(w, New Rectangle(links, band + i * stunde, r.Right - links, stunde + 1), Color.LightGray)
            Next
            For g = 0 To gruppen.Count - 1
                Dim x = links + g * breite
                If spalten Then
                    Dim kopf = Text(w, gruppen(g)(0).Name, New Rectangle(x, r.Y, breite, Zeile), True)
                    kopf.Appearance.TextHAlign = HAlign.Center
                    kopf.BorderStyle = UIElementBorderStyle.Solid
                End If
                For j = 0 To ganz(g).Count - 1
                    Termin(w, ganz(g)(j), New Rectangle(x + 2, oben + j * Zeile, breite - 4, Zeile - 1))
                Next
                Dim zeitlich = Termine(tag, tag, gruppen(g)).Except(ganz(g)).ToList()
                Dim bahnEnde As New List(Of Date), bahn As New List(Of Integer)
                For Each a In zeitlich
                    Dim b = bahnEnde.FindIndex(Function(ende) ende <= a.StartDateTime)
                    If b < 0 Then
                        bahnEnde.Add(a.EndDateTime)
                        b = bahnEnde.Count - 1
                    Else
                        bahnEnde(b) = a.EndDateTime
                    End If
                    bahn.Add(b)
                Next
                Dim bb = breite \ Math.Max(1, bahnEnde.Count)
                For k = 0 To zeitlich.Count - 1
                    Dim a = zeitlich(k)
                    Dim beginn = Math.Min(stunden - 0.5, Math.Max(0, (a.StartDateTime - tag - StartTime).TotalHours))
                    Dim ende = Math.Min(stunden, Math.Max(beginn + 0.5, (a.EndDateTime - tag - StartTime).TotalHours))
                    Termin(w, a, New Rectangle(x + bahn(k) * bb + 2, band + CInt(beginn * stunde), bb - 4, CInt((ende - beginn) * stunde)))
                Next
            Next
        End Sub

        ' One appointment of a day view: its subject (with the time) and below it the location.
        Private Sub Termin(w As UIElement, a As Appointment, r As Rectangle)
            Dim el = Neu(w, New DayView.AppointmentUIElement(w, a), r)
            el.Appearance.BackColor = Hintergrund(a)
            Dim innen = el.RectInsideBorders
            Dim zeit = If(a.AllDayEvent, "", a.StartDateTime.ToShortTimeString() & " ")
            Neu(el, New EditorWithTextUIElement(el, zeit & a.Subject), New Rectangle(innen.X + 2, innen.Y, innen.Width - 4, Math.Min(16, innen.Height)))
            Neu(el, New AppointmentLocationTextUIElement(el, a.Location), New Rectangle(innen.X + 2, innen.Y + 16, innen.Width - 4, innen.Height - 16)).MultiLine = True
        End Sub

        ' Lines "time subject" of one day; with separate owners grouped by owner and prefixed with the name.
        Private Sub Liste(eltern As UIElement, tag As Date, besitzer As List(Of Owner), getrennt As Boolean, r As Rectangle)
            Dim auswahl As IEnumerable(Of Appointment) = Termine(tag, tag, besitzer)
            If getrennt Then auswahl = auswahl.OrderBy(Function(a) besitzer.IndexOf(a.Owner))
            Dim y = r.Y
            For Each a In auswahl
                If y + 16 > r.Bottom Then Exit For
                Dim zeile = If(a.AllDayEvent, "", a.StartDateTime.ToShortTimeString() & " ") & If(getrennt, a.Owner.Name & ": ", "") & a.Subject
                Text(eltern, zeile, New Rectangle(r.X, y, r.Width, 16)).Appearance.BackColor = Hintergrund(a)
                y += 17
            Next
        End Sub

        Private Sub Woche(w As UIElement, r As Rectangle, montag As Date, besitzer As List(Of Owner), ansicht As UltraWeekView)
            Dim h = r.Height \ 7
            For i = 0 To 6
                Dim d = montag.AddDays(i)
                Dim box = Kasten(w, New Rectangle(r.X, r.Y + i * h, r.Width, h))
                Text(box, d.ToString("dddd, dd.MM."), New Rectangle(r.X + 3, r.Y + i * h + 2, r.Width - 6, Zeile - 2), True)
                Liste(box, d, besitzer, ansicht.OwnerDisplayStyle = OwnerDisplayStyle.Separate, New Rectangle(r.X + 3, r.Y + i * h + Zeile, r.Width - 6, h - Zeile))
            Next
        End Sub

        Private Sub Monat(w As UIElement, r As Rectangle, erster As Date, besitzer As List(Of Owner), ansicht As UltraWeekView)
            Dim start = Montag(erster)
            Dim wochen = CInt(Math.Ceiling((erster.AddMonths(1) - start).TotalDays / 7))
            Dim bw = r.Width \ 7, bh = (r.Height - Zeile) \ wochen
            For s = 0 To 6
                Text(w, start.AddDays(s).ToString("ddd"), New Rectangle(r.X + s * bw, r.Y, bw, Zeile), True)
            Next
            For z = 0 To wochen - 1
                For s = 0 To 6
                    Dim d = start.AddDays(z * 7 + s)
                    Dim zelle = Kasten(w, New Rectangle(r.X + s * bw, r.Y + Zeile + z * bh, bw, bh))
                    If d.Month <> erster.Month Then zelle.Appearance.BackColor = Color.WhiteSmoke
                    Text(zelle, d.Day.ToString(), New Rectangle(zelle.Rect.X + 2, zelle.Rect.Y + 1, bw - 4, 15), True)
                    Liste(zelle, d, besitzer, ansicht.OwnerDisplayStyle = OwnerDisplayStyle.Separate, New Rectangle(zelle.Rect.X + 2, zelle.Rect.Y + 16, bw - 4, bh - 17))
                Next
            Next
        End Sub

        ' The timeline: a header per additional interval (month) and per day, one row per owner with its appointments as bars.
        Private Sub Zeitleiste(w As UIElement, r As Rectangle, s As Seite)
            ' From the template timeline view this stub reads only the header text formats of the
            ' first additional interval and of the primary interval, plus the column header fore
            ' color; Planen also reads its MaximumOwnersInView. Its other settings are ignored,
            ' unlike the library, which initializes its printed timeline from the template's
            ' properties.
            Dim ansicht = If(TemplateTimelineView, New UltraTimelineView())
            Dim tage = CInt((s.Bis - s.Von).TotalDays) + 1
            Dim kopfBreite = 120, zeilenHöhe = 30
            Dim spalte = (r.Width - kopfBreite) / tage
            Dim x = Function(d As Date) r.X + kopfBreite + CInt((d - s.Von).TotalDays * spalte)
            Dim y = r.Y
            Dim kopf = Sub(t As String, von As Date, bis As Date)
                           Dim el = Text(w, t, New Rectangle(x(von), y, x(bis.AddDays(1)) - x(von), Zeile), True)
                           el.BorderStyle = UIElementBorderStyle.Solid
                           el.Appearance.TextHAlign = HAlign.Center
                           el.Appearance.ForeColor = ansicht.ColumnHeaderAppearance.ForeColor
                       End Sub
            If ansicht.AdditionalIntervals.Count > 0 Then
                Dim d = s.Von
                While d <= s.Bis
                    Dim ende = New Date(d.Year, d.Month, 1).AddMonths(1).AddDays(-1)
                    If ende > s.Bis Then ende = s.Bis
                    kopf(d.ToString(If(ansicht.AdditionalIntervals(0).HeaderTextFormat = "", "MMMM yyyy", ansicht.AdditionalIntervals(0).HeaderTextFormat)), d, ende)
                    d = ende.AddDays(1)
                End While
                y += Zeile
            End If
            For i = 0 To tage - 1
                kopf(s.Von.AddDays(i).ToString(If(ansicht.PrimaryInterval.HeaderTextFormat = "", "dd", ansicht.PrimaryInterval.HeaderTextFormat)), s.Von.AddDays(i), s.Von.AddDays(i))
            Next
            y += Zeile
            For Each o In s.Besitzer
                Dim zeile = Neu(w, New TimelineView.OwnerUIElement(w, o), New Rectangle(r.X, y, kopfBreite, zeilenHöhe))
                Text(zeile, o.Name, New Rectangle(r.X + 3, y + 3, kopfBreite - 6, zeilenHöhe - 6), True)
                Kasten(w, New Rectangle(r.X + kopfBreite, y, r.Width - kopfBreite, zeilenHöhe), Color.LightGray)
                For Each a In Termine(s.Von, s.Bis, {o})
                    Dim von = If(a.StartDateTime.Date < s.Von, s.Von, a.StartDateTime.Date)
                    Dim bis = If(a.EndDateTime.TimeOfDay = TimeSpan.Zero AndAlso a.EndDateTime > a.StartDateTime, a.EndDateTime.Date.AddDays(-1), a.EndDateTime.Date)
                    If bis > s.Bis Then bis = s.Bis
                    If bis < von Then bis = von
                    Dim balken = Neu(w, New TimelineView.AppointmentUIElement(w, a), New Rectangle(x(von) + 1, y + 4, x(bis.AddDays(1)) - x(von) - 2, zeilenHöhe - 8))
                    balken.Appearance.BackColor = Hintergrund(a)
                    Text(balken, a.Subject, Rectangle.Inflate(balken.Rect, -2, -2))
                Next
                y += zeilenHöhe
            Next
        End Sub

        Private Sub Notizen(w As UIElement, r As Rectangle, s As Seite)
            Dim arten As New List(Of String)
            If IncludeCalendarInfoNotesArea Then arten.Add("Kalender")
            If IncludeBlankNotesArea Then arten.Add("Leer")
            If IncludeLinedNotesArea Then arten.Add("Liniert")
            Dim h = r.Height \ arten.Count
            For i = 0 To arten.Count - 1
                Dim box = Kasten(w, New Rectangle(r.X, r.Y + i * h, r.Width, h - 5))
                Text(box, "Notizen", New Rectangle(r.X + 3, box.Rect.Y + 2, r.Width - 6, Zeile), True)
                If arten(i) = "Liniert" Then
                    For ly = box.Rect.Y + 2 * Zeile To box.Rect.Bottom - 5 Step Zeile
                        Neu(box, New UIElement(box), New Rectangle(r.X + 5, ly, r.Width - 10, 1)).Appearance.BackColor = Color.Gray
                    Next
                ElseIf arten(i) = "Kalender" Then
                    Text(box, KalenderNotizen(s.Von, s.Bis), New Rectangle(r.X + 3, box.Rect.Y + Zeile + 2, r.Width - 6, h - Zeile - 10)).MultiLine = True
                End If
            Next
        End Sub

        ' The calendar's notes of these days, one per line.
        Private Function KalenderNotizen(von As Date, bis As Date) As String
            If CalendarInfo Is Nothing Then Return ""
            Return String.Join(vbCrLf, CalendarInfo.Notes.Where(Function(n) n.Date.Date >= von AndAlso n.Date.Date <= bis).Select(Function(n) n.Date.ToShortDateString() & " " & n.Text))
        End Function

        ' Calendar details: a date header, then per appointment its time, owner and details (subject, location, description).
        Private Sub Details(w As UIElement, s As Seite)
            Dim breite = w.Rect.Width
            Dim y = 0
            If IncludeDateHeaderArea Then
                Dim kopf = Neu(w, New DateHeaderAreaUIElement(w), New Rectangle(0, 0, breite, 45))
                kopf.Appearance.BackColor = Color.Gainsboro
                Neu(kopf, New DateHeaderAreaDateUIElement(kopf, s.Von.ToShortDateString() & If(s.Weiter, " Continued", "")), New Rectangle(5, 5, breite \ 2, 35)).Appearance.FontData.Bold = DefaultableBoolean.True
                Neu(kopf, New DateHeaderDayNameUIElement(kopf, s.Von.ToString("dddd")), New Rectangle(breite \ 2, 5, breite \ 2 - 5, 35)).Appearance.TextHAlign = HAlign.Right
                y = 55
            End If
            For Each a In s.Termine
                Dim h = DetailHöhe(a, breite)
                Dim el = Neu(w, New CalendarDetailsAppointmentUIElement(w, a), New Rectangle(0, y, breite, h))
                Neu(el, New CalendarDetailsAppointmentTimeUIElement(el, If(a.AllDayEvent, "ganztägig", a.StartDateTime.ToShortTimeString() & " - " & a.EndDateTime.ToShortTimeString())), New Rectangle(0, y, 150, Zeile))
                Neu(el, New CalendarDetailsAppointmentInfoUIElement(el, a.Owner?.Name), New Rectangle(0, y + Zeile, 150, h - Zeile))
                Dim teile = {a.Subject, a.Location, a.Description}.Where(Function(t) Not String.IsNullOrEmpty(t))
                Neu(el, New CalendarDetailsAppointmentDetailsUIElement(el, String.Join(vbCrLf, teile)), New Rectangle(160, y, breite - 160, h - 5)).MultiLine = True
                y += h
            Next
        End Sub

        ' Memo: per appointment a box of labelled fields (each label directly followed by its value), then the description.
        Private Sub Memos(w As UIElement, s As Seite)
            Dim breite = w.Rect.Width
            Dim y = 0
            For Each a In s.Termine
                Dim h = MemoHöhe(a, breite)
                Dim el = Neu(w, New MemoItemUIElement(w, a), New Rectangle(0, y, breite, h))
                Dim felder = {("Betreff:", a.Subject), ("Adresse:", a.Location), ("Terminbeginn:", a.StartDateTime.ToString("g")),
                              ("Terminende:", a.EndDateTime.ToString("g")), ("Wiederholungsinformationen:", If(a.Recurrence Is Nothing, "(none)", a.Recurrence.PatternFrequency.ToString()))}
                For i = 0 To felder.Length - 1
                    Neu(el, New MemoFieldLabelUIElement(el, felder(i).Item1), New Rectangle(5, y + 5 + i * Zeile, 170, Zeile))
                    Neu(el, New MemoFieldValueUIElement(el, felder(i).Item2), New Rectangle(180, y + 5 + i * Zeile, breite - 185, Zeile))
                Next
                Neu(el, New MemoFieldDescriptionUIElement(el, a.Description), New Rectangle(5, y + 5 * Zeile + 50, breite - 10, h - 5 * Zeile - 55)).MultiLine = True
                y += h + 10
            Next
        End Sub
#End Region

    End Class

End Namespace
