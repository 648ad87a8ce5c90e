' Lets the user set up, preview and print a schedule from the calendar info, look and day view
' that the caller passes in. Load stores the document's page and printer settings and calls
' RefreshUI. RefreshUI fills the combos from the installed printers, the document's settings and
' the calendar owners while isInitializing is set, so that most change handlers only repaint
' during the fill. After that, each user change is written into UltraSchedulePrintDocument1 or its
' settings, and the sketch and preview are invalidated. The form is also the document's creation
' filter: it rewrites the generated elements for the Nummer-specific style, Memo, day-view
' appointments and timeline rows, and PrintPage draws a fixed form around the Nummer-specific
' pages. Owners hidden for printing are made visible again from Teilnehmer when the form closes.
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinSchedule
Imports System.Text
Imports System.ComponentModel

''' <summary>
''' Implements IUIElementCreationFilter so that, once RefreshUI registers the form as
''' CreationFilter, the print document passes each element it builds through
''' BeforeCreateChildElements and AfterCreateChildElements.
''' </summary>
Public Class PrintDialog
    Implements Infragistics.Win.IUIElementCreationFilter

    ''' <summary>
    ''' Compared with one fixed value in Style_füllen and UltraComboEditorMitarbeiter_ValueChanged;
    ''' only a match adds the extra first print style and lets the employee combo switch the visible
    ''' owner.
    ''' </summary>
    Public Nummer As String
    ''' <summary>
    ''' A value of 1 adds the "Urlaubsplaner" entry, which prints with the Timeline style and its
    ''' own timeline template.
    ''' </summary>
    Public ModulZaehler As Integer
    ''' <summary>
    ''' Chooses the initial print style in Style_füllen: 0 daily, 1 and 7 weekly, 2 and 6 monthly, 5
    ''' timeline, and 3, 4 or anything above 7 daily.
    ''' </summary>
    Public SelectIndex As Integer
    ''' <summary>
    ''' Keys of the owners that were visible when Mitarbeiter_füllen ran; TeilnehmerVisible makes
    ''' exactly these visible again after the Nummer-specific style has hidden all but one.
    ''' </summary>
    Public Teilnehmer As New ArrayList
    ''' <summary>
    ''' Created on first read by the ExtendedAppointmentInfo property and then shared by every
    ''' gibAdresse call, each of which overwrites its three fields.
    ''' </summary>
    Private _extendedAppointmentInfo As ExtendedAppointmentInfo = Nothing
    ''' <summary>
    ''' Hour of the first entry in both time combos (see Druckab); it must be 0 to 23 for the
    ''' DateTime constructor used there.
    ''' </summary>
    Public EStart As Integer
    ''' <summary>
    ''' Number of hours after EStart listed in the time combos; Druckab adds EStunden + 1 entries.
    ''' </summary>
    Public EStunden As Integer
    ''' <summary>
    ''' Handed to the print document as TemplateDayView at the end of RefreshUI, after StartTime and
    ''' EndTime are set.
    ''' </summary>
    Public MyDayView As UltraDayView
    ''' <summary>
    ''' The field initializer runs first, but the constructor replaces this instance with the
    ''' caller's look, which Load then gives to the document.
    ''' </summary>
    Public UltraCalendarLook1 As New Infragistics.Win.UltraWinSchedule.UltraCalendarLook
    Public UltraCalendarInfo1 As New UltraCalendarInfo
    ''' <summary>
    ''' Both set in Load from UltraSchedulePrintDocument1; the change handlers modify them and in
    ''' several places assign them back to the document.
    ''' </summary>
    Public printerSettings As PrinterSettings
    Public pageSettings As PageSettings

    ''class level flag used to disable events when setting initial values of controls
    Private isInitializing As Boolean = False
    Public Abstand As Integer = 0
    Public test As Integer = 0

    ''' <summary>
    ''' Stores every argument before InitializeComponent, so the fields hold the caller's objects by
    ''' the time Load runs; nothing reaches the print document until Load.
    ''' </summary>
    Sub New(ByVal _Nummer As String, ByVal _Modulzaehler As Integer, ByVal _SelectIndex As Integer, ByVal _EStart As Integer, ByVal _EStunden As Integer, ByVal _ultraCalendarLook1 As UltraCalendarLook, ByVal _ultracalendarInfo As UltraCalendarInfo, ByVal _DayView As Infragistics.Win.UltraWinSchedule.UltraDayView)
        Nummer = _Nummer
        ModulZaehler = _Modulzaehler
        SelectIndex = _SelectIndex
        EStart = _EStart
        EStunden = _EStunden
        MyDayView = _DayView
        UltraCalendarLook1 = _ultraCalendarLook1
        UltraCalendarInfo1 = _ultracalendarInfo
        InitializeComponent()
        ' Turns on double buffering and all-in-WM_PAINT drawing for the form itself.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
    End Sub

    ''' <summary>
    ''' Handles the Load event of the PrintDialog control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub PrintDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skips all setup when the form is hosted by the designer.
        If Me.DesignMode Then Return

        '' keep references to the printer and page settings for easy access
        pageSettings = UltraSchedulePrintDocument1.DefaultPageSettings
        printerSettings = UltraSchedulePrintDocument1.PrinterSettings


        ' CalendarInfo supplies the owners and appointments that are printed; this form also
        ' changes the Visible flags of the same object's owners.
        UltraSchedulePrintDocument1.CalendarInfo = UltraCalendarInfo1
        '' initialize the rest of the UltraSchedulePrintDocument settings
        UltraSchedulePrintDocument1.CalendarLook = UltraCalendarLook1
        ' Default range; it matches the first entry Selekt_füllen adds, so cboPrintRange shows
        ' "wie im Terminplaner" at start.
        UltraSchedulePrintDocument1.PrintRange = Infragistics.Win.UltraWinSchedule.SchedulePrintRange.WorkingHours

        '' we aren't doing landscape
        pageSettings.Landscape = False

        ' RefreshUI reads pageSettings and printerSettings, so it has to run after they are
        ' assigned above.
        RefreshUI()
    End Sub

    ''' <summary>
    ''' Fills every control from the printer, page and document settings with isInitializing set,
    ''' then copies the selected start and end hours and the template day view into the document and
    ''' registers the creation filter. Handlers that check the flag skip their updates during the
    ''' fill.
    ''' </summary>
    Private Sub RefreshUI()
        ''set a flag to prevent events being raised while initializing the control values
        isInitializing = True

        '' initialize the painting of the orientation indicator
        optOrientation.Value = pageSettings.Landscape
        ' Margins are in hundredths of an inch, while the editors show inches: 100 becomes 1.0.
        ' The Validated handlers multiply by 100 to convert back.
        mskMarginsBottom.Value = System.Convert.ToDouble(pageSettings.Margins.Bottom / 100D)
        mskMarginsTop.Value = System.Convert.ToDouble(pageSettings.Margins.Top / 100D)
        mskMarginsLeft.Value = System.Convert.ToDouble(pageSettings.Margins.Left / 100D)
        mskMarginsRight.Value = System.Convert.ToDouble(pageSettings.Margins.Right / 100D)

        ''then call the printer so we can find out what it is capable of
        ''do the paper sources
        Papierschacht_aktu()
        ''then we check what type of paper it currently has
        ''then we run through the different types of paper it is capable of using

        Papierformat_aktu()

        ' Refilled from InstalledPrinters, the names of the printers known to the system.
        Drucker1.Clear()

        '' fill the printer combobox with the installed printers
        For Each printerName As String In PrinterSettings.InstalledPrinters
            Drucker1.Items.Add(printerName)
        Next
        ' Shows the printer the settings currently point at; Drucker1_SelectionChanged ignores
        ' this because isInitializing is still set.
        Drucker1.SelectedText = printerSettings.PrinterName


        '' fill the time range combos
        Druckab()

        '' fill the colour styles
        Farben_Füllen()

        '' then set the print style combox value
        Style_füllen()

        Checkboxen_Auswahl()

        Selekt_füllen()

        Mitarbeiter_füllen()

        dtpStartDate.SelectedText = UltraSchedulePrintDocument1.StartDate
        dtpEndDate.SelectedText = UltraSchedulePrintDocument1.EndDate
        ' Druckab has to run first. The selected texts are short-time strings it created, and
        ' CDate parses them back. Only the hour is used, so a selection of 07:00 gives a StartTime
        ' of 7 hours.
        Dim abZeit As Date = CDate(abUhr.Text)
        Dim bisZeit As Date = CDate(bisUhr.Text)

        UltraSchedulePrintDocument1.StartTime = New TimeSpan(abZeit.Hour, 0, 0)
        UltraSchedulePrintDocument1.EndTime = New TimeSpan(bisZeit.Hour, 0, 0)

        '' and finally assign the TemplateDayView AFTER the start/end time
        UltraSchedulePrintDocument1.TemplateDayView = MyDayView

        ' From here on, every element the print document builds passes through
        ' BeforeCreateChildElements and AfterCreateChildElements.
        UltraSchedulePrintDocument1.CreationFilter = Me
        isInitializing = False
    End Sub

    ''' <summary>
    ''' Lists the current printer's paper sizes in PaperSizes order, so a combo index is also an
    ''' index into PaperSizes; trePaperType_ValueChanged relies on this.
    ''' </summary>
    Private Sub Papierformat_aktu()
        trePaperType.Clear()
        Dim papierGröße As System.Drawing.Printing.PaperSize
        For Each papierGröße In printerSettings.PaperSizes
            trePaperType.Items.Add(papierGröße.PaperName)
        Next
        ' Selects the page's current paper by name, not by index.
        trePaperType.SelectedText = pageSettings.PaperSize.PaperName
    End Sub

    ''' <summary>
    ''' Lists paper sources in PaperSources order. Selecting index 0 outside initialization makes
    ''' cboPaperSource_ValueChanged assign the first source to pageSettings.
    ''' </summary>
    Private Sub Papierschacht_aktu()
        cboPaperSource.Clear()
        For Each papierSchacht As PaperSource In printerSettings.PaperSources
            cboPaperSource.Items.Add(papierSchacht.SourceName)
        Next
        cboPaperSource.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Looks the PaperSize up by the combo's index in the same collection Papierformat_aktu
    ''' enumerated. The settings are reassigned to the document, and the sketch and preview repaint
    ''' even during initialization.
    ''' </summary>
    Private Sub trePaperType_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trePaperType.ValueChanged
        If Not isInitializing Then
            Dim myPaperSize As PaperSize = Nothing
            myPaperSize = printerSettings.PaperSizes(trePaperType.SelectedIndex)
            pageSettings.PaperSize = myPaperSize
        End If
        UltraSchedulePrintDocument1.DefaultPageSettings = pageSettings
        UltraSchedulePrintDocument1.PrinterSettings = printerSettings
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub cboPaperSource_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPaperSource.ValueChanged
        If Not isInitializing Then
            ' The range check keeps a cleared combo (index -1), or an index left from before a
            ' printer change, from reading past PaperSources.
            If cboPaperSource.SelectedIndex >= 0 AndAlso cboPaperSource.SelectedIndex < printerSettings.PaperSources.Count Then
                pageSettings.PaperSource = printerSettings.PaperSources(cboPaperSource.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub optOrientation_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optOrientation.ValueChanged
        If Not isInitializing Then
            ' The option set's value converts to the landscape flag, matching the RefreshUI
            ' assignment from pageSettings.Landscape.
            pageSettings.Landscape = CBool(DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraOptionSet).Value)
            UltraSchedulePrintDocument1.PrinterSettings = printerSettings
            UltraSchedulePrintDocument1.DefaultPageSettings = pageSettings
            PrintPreviewControl1.InvalidatePreview()
        End If
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    ''' <summary>
    ''' Converts the entered inches back to hundredths of an inch, so 0.5 becomes 50. It runs on
    ''' Validated, so the margin only changes when focus leaves the editor; the other three editors
    ''' work the same way.
    ''' </summary>
    Private Sub mskMarginsTop_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskMarginsTop.Validated
        Dim anEdit As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit = DirectCast(sender, Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit)
        If Not isInitializing Then
            pageSettings.Margins.Top = CDbl(anEdit.Value) * 100
        End If
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub mskMarginsLeft_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskMarginsLeft.Validated
        Dim anEdit As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit = DirectCast(sender, Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit)
        If Not isInitializing Then
            pageSettings.Margins.Left = CDbl(anEdit.Value) * 100
        End If
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub mskMarginsBottom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskMarginsBottom.Validated
        Dim anEdit As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit = DirectCast(sender, Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit)
        If Not isInitializing Then
            pageSettings.Margins.Bottom = CDbl(anEdit.Value * 100)
        End If
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub mskMarginsRight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskMarginsRight.Validated
        Dim anEdit As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit = DirectCast(sender, Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit)
        If Not isInitializing Then
            pageSettings.Margins.Right = CDbl(anEdit.Value * 100)
        End If
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    ''' <summary>
    ''' Draws a scaled sketch of the page: the paper at its own aspect ratio, centred in the box and
    ''' filled with the window colour, with the margins shown as a focus rectangle inside it.
    ''' </summary>
    Private Sub picOrientation_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picOrientation.Paint
        Dim pageSize As PaperSize = Nothing
        Dim lngFactor As Int32
        Dim lngWidth As Int32
        Dim lngHeight As Int32
        Dim lngRight As Int32
        Dim lngBottom As Int32
        Dim isLandscape As Boolean

        pageSize = pageSettings.PaperSize
        ' With no paper size selected, nothing is drawn and the box stays empty.
        If pageSize Is Nothing Then
            Return
        Else
            Dim paperRect As Rectangle = picOrientation.DisplayRectangle
            ' Leaves a 4-pixel border around the sketch.
            paperRect.Inflate(-4, -4)

            ' The longest paper side is the scale reference, so the longer side fills the box and
            ' the other side is proportional. Example: A4 is 827 x 1169; in portrait in a 100 x
            ' 100 box, lngFactor is 1169, lngRight 71 and lngBottom 100.
            lngFactor = Math.Max(pageSize.Width, pageSize.Height)
            isLandscape = pageSettings.Landscape
            ' Landscape swaps width and height before scaling, so the same A4 page becomes 100
            ' wide and 71 high.
            lngWidth = IIf(isLandscape, pageSize.Height, pageSize.Width)
            lngHeight = IIf(isLandscape, pageSize.Width, pageSize.Height)

            lngRight = Convert.ToInt32(CDec(lngWidth) / lngFactor * paperRect.Width)
            lngBottom = Convert.ToInt32(CDec(lngHeight) / lngFactor * paperRect.Height)

            Dim printRect As New Rectangle(0, 0, lngRight, lngBottom)
            ' Centres the page rectangle horizontally and vertically inside the inset box.
            Infragistics.Win.DrawUtility.AdjustHAlign(Infragistics.Win.HAlign.Center, printRect, paperRect)
            Infragistics.Win.DrawUtility.AdjustVAlign(Infragistics.Win.VAlign.Middle, printRect, paperRect)
            e.Graphics.FillRectangle(SystemBrushes.Window, printRect)
            e.Graphics.DrawRectangle(SystemPens.WindowFrame, printRect)

            Dim lngMarginLeft As Int32
            Dim lngMarginRight As Int32
            Dim lngMarginTop As Int32
            Dim lngMarginBottom As Int32

            ' Each margin is scaled by the same factor. With the A4 example, a margin of 100 gives
            ' 100 / 1169 * 100, about 9 pixels.
            lngMarginLeft = System.Convert.ToInt32((CDec(pageSettings.Margins.Left) / lngFactor) * paperRect.Width)
            lngMarginRight = System.Convert.ToInt32((CDec(pageSettings.Margins.Right) / lngFactor) * paperRect.Width)
            lngMarginTop = System.Convert.ToInt32((CDec(pageSettings.Margins.Top) / lngFactor) * paperRect.Width)
            lngMarginBottom = System.Convert.ToInt32((CDec(pageSettings.Margins.Bottom) / lngFactor) * paperRect.Width)

            printRect.X = printRect.X + lngMarginLeft
            printRect.Width = printRect.Width - (lngMarginLeft + lngMarginRight)
            printRect.Y = printRect.Y + lngMarginTop
            printRect.Height = printRect.Height - (lngMarginTop + lngMarginBottom)

            ' When the margins leave no positive width or height, the inner rectangle is not
            ' drawn.
            If printRect.Width > 0 AndAlso printRect.Height > 0 Then
                ControlPaint.DrawFocusRectangle(e.Graphics, printRect, SystemColors.WindowFrame, SystemColors.Window)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the document's four notes-area flags into the check boxes; their handlers do nothing
    ''' while isInitializing is set.
    ''' </summary>
    Private Sub Checkboxen_Auswahl()
        chkIncludeBlankNotes.Checked = UltraSchedulePrintDocument1.IncludeBlankNotesArea
        chkIncludeLinedNotes.Checked = UltraSchedulePrintDocument1.IncludeLinedNotesArea
        chkIncludeCalInfoNotes.Checked = UltraSchedulePrintDocument1.IncludeCalendarInfoNotesArea
        chkIncludeDateHeader.Checked = UltraSchedulePrintDocument1.IncludeDateHeaderArea
    End Sub

    ''' <summary>
    ''' Fills the employee combo with one coloured label per named owner and records the keys of all
    ''' visible owners, unnamed ones included, in Teilnehmer.
    ''' </summary>
    Private Sub Mitarbeiter_füllen()
        Dim oeCol As Infragistics.Win.ValueListItemsCollection = UltraComboEditorMitarbeiter.Items
        oeCol.Clear()
        Dim vli As Infragistics.Win.ValueListItem = Nothing

        Dim ownerLabel As AppointmentLabel = Nothing

        For Each calOwner As Owner In UltraCalendarInfo1.Owners

            ' Owners with this placeholder name are only recorded, not offered in the combo, so
            ' combo indexes skip them.
            If calOwner.Name = "[unbenannte Person]" Then
                If calOwner.Visible = True Then Teilnehmer.Add(calOwner.Key)
            Else

                '' save owner's visibilty and display in parameter collection if true
                If calOwner.Visible = True Then
                    Teilnehmer.Add(calOwner.Key)
                End If

                '' add an AppointmentLabel to the Editor's Items collection for each owner
                Dim farbe As Color = calOwner.WorkingHourTimeSlotAppearance.BackColor
                vli = oeCol.Add(New AppointmentLabel(calOwner.Name, farbe))

                ' The item's DataValue is the AppointmentLabel passed to Add, so its image can be
                ' reused as the item's image.
                ownerLabel = vli.DataValue
                '' set the ValueListItem's Image property to the AppointmentLabel's image
                vli.Appearance.Image = ownerLabel.Image


            End If


        Next calOwner

        ' Needs at least one named owner in the combo.
        UltraComboEditorMitarbeiter.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the print style list, with optional entries depending on Nummer and ModulZaehler, and
    ''' maps SelectIndex to an initial text and PrintStyle.
    ''' </summary>
    Private Sub Style_füllen()
        ' Only this Nummer gets the extra first entry. When it is present, index 0 is that entry
        ' instead of "Täglich", which changes the meaning of the index check in
        ' cboPrintStyle_ValueChanged.
        If Nummer = "971CA0C3-F6FB-9B7C-9EF2-1D570F94" Then
            cboPrintStyle.Items.Add("Eltatro Analytik")
        End If

        cboPrintStyle.Items.Add("Täglich")
        cboPrintStyle.Items.Add("Wöchentlich")
        cboPrintStyle.Items.Add("Monatlich")
        cboPrintStyle.Items.Add("Jährlich")
        If ModulZaehler = 1 Then ' Urlaubsplaner
            cboPrintStyle.Items.Add("Urlaubsplaner")
        End If


        cboPrintStyle.Items.Add("Dreifachgefaltet")
        cboPrintStyle.Items.Add("Kalender-Detailiert")
        cboPrintStyle.Items.Add("Memo")

        ' 5 selects the timeline entry that ModulZaehler 1 adds; 6 and 7 repeat the monthly and
        ' weekly choices.
        Select Case SelectIndex
            Case 0
                cboPrintStyle.SelectedText = "Täglich"
                UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Daily
            Case 1
                cboPrintStyle.SelectedText = "Wöchentlich"
                UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Weekly
            Case 2
                cboPrintStyle.SelectedText = "Monatlich"
                UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Monthly
            Case 5
                cboPrintStyle.SelectedText = "Urlaubsplaner"
                UltraSchedulePrintDocument1.PrintStyle = Infragistics.Win.UltraWinSchedule.SchedulePrintStyle.Timeline
            Case 7
                cboPrintStyle.SelectedText = "Wöchentlich"
                UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Weekly
            Case 6
                cboPrintStyle.SelectedText = "Monatlich"
                UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Monthly
        End Select

        ' SelectIndex values not handled above fall back to daily. A negative SelectIndex matches
        ' neither branch and leaves PrintStyle as the document had it.
        If SelectIndex = 3 Or SelectIndex = 4 Or SelectIndex > 7 Then
            cboPrintStyle.SelectedText = "Täglich"
            UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Daily
        End If

    End Sub

    ''' <summary>
    ''' The entry order must match the index checks in cboPrintColorStyle_ValueChanged: 0 colour, 1
    ''' grayscale, 2 monochrome.
    ''' </summary>
    Private Sub Farben_Füllen()
        ''add some values to the page colour combobox

        cboPrintColorStyle.Items.Add("Farbig")
        cboPrintColorStyle.Items.Add("Graustufen")
        cboPrintColorStyle.Items.Add("Schwarz-Weiß")
        cboPrintColorStyle.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills both time combos with hourly short-time strings starting at EStart today. Example:
    ''' EStart 7 and EStunden 10 give 11 entries from 7:00 to 17:00, and bisUhr selects index 8,
    ''' which is 15:00.
    ''' </summary>
    Private Sub Druckab()
        abUhr.Items.Clear()
        bisUhr.Items.Clear()
        ' Only the time part is shown. Hours that pass midnight roll into the next day, and the
        ' displayed time simply wraps.
        Dim d As New DateTime _
            (DateTime.Today.Year, DateTime.Today.Month, DateTime.Today.Day, EStart, 0, 0)
        For i As Integer = 0 To EStunden
            abUhr.Items.Add(d.ToShortTimeString)
            bisUhr.Items.Add(d.ToShortTimeString)
            d = d.AddHours(1)
        Next
        abUhr.SelectedIndex = 0
        ' Needs at least three entries, that is EStunden of 2 or more, to give a non-negative
        ' index.
        bisUhr.SelectedIndex = bisUhr.Items.Count - 3
    End Sub

    Private Sub Selekt_füllen()
        ''and we put the print range stuff below here just for sanity.
        ''this could really go anywhere.
        cboPrintRange.Items.Clear()
        ' Each item carries the enum as its value and German text for display, so
        ' cboPrintRange.Value can be set straight from PrintRange.
        cboPrintRange.Items.Add(SchedulePrintRange.WorkingHours, "wie im Terminplaner")
        cboPrintRange.Items.Add(SchedulePrintRange.SelectedRange, "nach Ihren Angaben")
        cboPrintRange.Value = UltraSchedulePrintDocument1.PrintRange
    End Sub

    Private Sub chkIncludeDateHeader_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeDateHeader.CheckedChanged
        If Not isInitializing Then
            ' Each notes-area check box writes directly to the matching document flag and
            ' refreshes the preview; toggles during initialization are ignored.
            UltraSchedulePrintDocument1.IncludeDateHeaderArea = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked
            picOrientation.Invalidate()
            PrintPreviewControl1.InvalidatePreview()
        End If
    End Sub

    Private Sub chkIncludeCalInfoNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeCalInfoNotes.CheckedChanged
        If Not isInitializing Then
            UltraSchedulePrintDocument1.IncludeCalendarInfoNotesArea = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked
            picOrientation.Invalidate()
            PrintPreviewControl1.InvalidatePreview()
        End If
    End Sub

    Private Sub chkIncludeBlankNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeBlankNotes.CheckedChanged
        If Not isInitializing Then
            UltraSchedulePrintDocument1.IncludeBlankNotesArea = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked
            picOrientation.Invalidate()
            PrintPreviewControl1.InvalidatePreview()
        End If
    End Sub

    Private Sub chkIncludeLinedNotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeLinedNotes.CheckStateChanged
        If Not isInitializing Then
            UltraSchedulePrintDocument1.IncludeLinedNotesArea = DirectCast(sender, Infragistics.Win.UltraWinEditors.UltraCheckEditor).Checked
            picOrientation.Invalidate()
            PrintPreviewControl1.InvalidatePreview()
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen print style. It resets header and footer heights, restores owner
    ''' visibility, then sets PrintStyle and any style-specific settings. The memo break mode and
    ''' the landscape and timeline block further down run even during initialization.
    ''' </summary>
    Private Sub cboPrintStyle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrintStyle.ValueChanged
        If Not isInitializing Then
            GroupBox4.Visible = True
            Groupoehmi.Visible = False
            ' Header and footer space is reserved only for the Nummer-specific style, which sets
            ' both heights again below.
            UltraSchedulePrintDocument1.Header.Height = 0
            UltraSchedulePrintDocument1.Footer.Height = 0

            ' Undoes any owner hiding from an earlier selection of the Nummer-specific style
            ' before the new style is applied.
            TeilnehmerVisible()
            Select Case cboPrintStyle.Value
                Case "Eltatro Analytik"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.CalendarDetails

                    ' Only the owner chosen in the employee combo stays visible, so the printed
                    ' pages cover one person.
                    For Each c As Owner In UltraCalendarInfo1.Owners
                        c.Visible = False
                    Next

                    Dim ownerNewvisible As Owner

                    ' Combo index + 1 maps to an Owners position. This holds when the skipped
                    ' placeholder owner is first in Owners and is the only one skipped; for
                    ' example, combo index 0 selects Owners item 1.
                    ownerNewvisible = DirectCast(UltraCalendarInfo1.Owners.GetItem(UltraComboEditorMitarbeiter.SelectedIndex + 1), Owner)
                    ownerNewvisible.Visible = True
                    GroupBox4.Visible = False

                    ' The string is parsed with the current culture. With a comma decimal
                    ' separator, "0,500" is 0.5, so each margin becomes 50 hundredths of an inch.
                    pageSettings.Margins.Top = CDbl("0,500") * 100
                    pageSettings.Margins.Left = CDbl("0,500") * 100
                    pageSettings.Margins.Bottom = CDbl("0,500") * 100
                    pageSettings.Margins.Right = CDbl("0,500") * 100

                    Groupoehmi.Visible = True

                    ' Reserves space at the top and bottom of each page, where the PrintPage
                    ' handler draws its fixed form.
                    UltraSchedulePrintDocument1.Header.Height = 200
                    UltraSchedulePrintDocument1.Footer.Height = 330

                    picOrientation.Invalidate()
                    PrintPreviewControl1.InvalidatePreview()

                Case "Täglich"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Daily
                Case "Wöchentlich"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Weekly
                Case "Monatlich"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Monthly
                Case "Urlaubsplaner"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Timeline
                Case "Wöchentlich"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Weekly
                Case "Monatlich"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Monthly
                Case "Dreifachgefaltet"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.TriFold
                Case "Kalender-Detailiert"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.CalendarDetails
                Case "Memo"
                    UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Memo
            End Select

            ' The time-of-day group only stays enabled for the first entry. That is "Täglich"
            ' normally, but the Nummer-specific style when that entry is present.
            If cboPrintStyle.SelectedIndex > 0 Then
                GroupBoxZeit.Enabled = False
            Else
                GroupBoxZeit.Enabled = True
            End If
        End If

        ' Only the Memo style breaks pages inside an item's contents; every other style uses no
        ' memo breaks.
        If cboPrintStyle.Value = "Memo" Then
            UltraSchedulePrintDocument1.MemoBreakMode = MemoBreakMode.ContentsOnly
        Else
            UltraSchedulePrintDocument1.MemoBreakMode = MemoBreakMode.None
        End If

        ' The holiday planner prints in landscape with its own timeline template: days as primary
        ' columns and months above them.
        If cboPrintStyle.Value = "Urlaubsplaner" Then

            ''set Landscape
            pageSettings.Landscape = True

            ''initialise the orientation indicator
            optOrientation.Value = pageSettings.Landscape

            ' A new view is built each time this entry is chosen and is given the same calendar
            ' info and look as the document.
            Dim timelineView As New Infragistics.Win.UltraWinSchedule.UltraTimelineView
            timelineView.CalendarInfo = UltraCalendarInfo1
            timelineView.CalendarLook = UltraCalendarLook1

            ' Ten owners per page is the starting value; the NumericUpDown1 value set below
            ' overrides it outside initialization.
            timelineView.MaximumOwnersInView = 10

            '' show days along the X axis
            timelineView.PrimaryInterval = New Infragistics.Win.UltraWinSchedule.DateInterval(1, Infragistics.Win.UltraWinSchedule.DateIntervalUnits.Day)
            timelineView.PrimaryInterval.HeaderTextFormat = "dd"

            '' show months as additional intervals
            timelineView.AdditionalIntervals.Add(1, Infragistics.Win.UltraWinSchedule.DateIntervalUnits.Month)
            timelineView.AdditionalIntervals(0).HeaderTextFormat = "MMMM - yyyy"

            timelineView.OwnerHeaderTextOrientation = Infragistics.Win.TextOrientationInfo.Horizontal
            timelineView.ColumnHeaderAppearance.ForeColor = Color.Black

            ' Assigned before NumericUpDown1.Value is set below, because that value change writes
            ' MaximumOwnersInView into this template.
            Me.UltraSchedulePrintDocument1.TemplateTimelineView = timelineView
            GroupBoxZeit.Visible = False

            GroupMax.Visible = True

            ' The maximum is one above the owner count and the start value is the count itself, so
            ' by default every owner fits on one page.
            NumericUpDown1.Maximum = UltraCalendarInfo1.Owners.Count + 1
            NumericUpDown1.Value = UltraCalendarInfo1.Owners.Count

        Else

            ''set Landscape
            pageSettings.Landscape = False

            GroupMax.Visible = False

        End If

        ''we may need to adjust the proportions of the landscape/portrait icon
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    ''' <summary>
    ''' The index-to-mode mapping follows Farben_Füllen's entry order; the sketch and preview
    ''' refresh even during initialization.
    ''' </summary>
    Private Sub cboPrintColorStyle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrintColorStyle.ValueChanged

        If Not isInitializing Then

            If cboPrintColorStyle.SelectedIndex = 0 Then
                UltraSchedulePrintDocument1.PrintColorStyle = Infragistics.Win.ColorRenderMode.Normal
            End If

            If cboPrintColorStyle.SelectedIndex = 1 Then
                UltraSchedulePrintDocument1.PrintColorStyle = Infragistics.Win.ColorRenderMode.Grayscale
            End If

            If cboPrintColorStyle.SelectedIndex = 2 Then
                UltraSchedulePrintDocument1.PrintColorStyle = Infragistics.Win.ColorRenderMode.Monochrome
            End If
        End If
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub dtpStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged
        If Not isInitializing Then
            ' If the value cannot be converted to a date, the error is skipped and StartDate keeps
            ' its previous value; the preview still refreshes. The end date works the same way.
            On Error Resume Next
            UltraSchedulePrintDocument1.StartDate = CDate(DirectCast(sender, Infragistics.Win.UltraWinSchedule.UltraCalendarCombo).Value)
        End If

        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub dtpEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndDate.ValueChanged
        If Not isInitializing Then
            On Error Resume Next
            UltraSchedulePrintDocument1.EndDate = CDate(DirectCast(sender, Infragistics.Win.UltraWinSchedule.UltraCalendarCombo).Value)
        End If

        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()


    End Sub

    ''' <summary>
    ''' Only meaningful after the holiday-planner branch has assigned TemplateTimelineView.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If Not isInitializing Then
            UltraSchedulePrintDocument1.TemplateTimelineView.MaximumOwnersInView = Convert.ToInt32(NumericUpDown1.Value)
            ''and we may need to adjust the proportions of the landscape/portrait icon
            picOrientation.Invalidate()
            PrintPreviewControl1.InvalidatePreview()
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposes the print document and then closes the form; the Closing handler then restores
        ' owner visibility.
        Me.UltraSchedulePrintDocument1.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' A change only needs a repaint, because the Initialize handlers below read chkMergeOwners
    ''' each time the document builds its views.
    ''' </summary>
    Private Sub chkMergeOwners_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMergeOwners.CheckedChanged
        If Not isInitializing Then

            picOrientation.Invalidate()
            PrintPreviewControl1.InvalidatePreview()
        End If

    End Sub

    '' handle the InitializeDayView event of the UltraSchedulePrintDocument1
    Private Sub ultraSchedulePrintDocument1_InitializeDayView(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.Printing.InitializeDayViewEventArgs) _
        Handles UltraSchedulePrintDocument1.InitializeDayView

        ' Merged mode puts all owners' appointments in one column. Otherwise each date gets one
        ' column per owner, with a preferred count of seven visible columns.
        If chkMergeOwners.Checked Then
            e.Control.GroupingStyle = DayViewGroupingStyle.AppointmentsOnly
        Else
            e.Control.GroupingStyle = DayViewGroupingStyle.OwnersWithinDates
            e.Control.PreferredInViewColumnCount = 7
        End If
    End Sub


    ''' <summary>
    ''' Same merge rule as the day view, applied to the month view the document builds.
    ''' </summary>
    Private Sub ultraSchedulePrintDocument1_InitializeMonthViewSingle(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.Printing.InitializeMonthViewSingleEventArgs) _
        Handles UltraSchedulePrintDocument1.InitializeMonthViewSingle

        If chkMergeOwners.Checked Then
            e.Control.OwnerDisplayStyle = OwnerDisplayStyle.Merged
        Else
            e.Control.OwnerDisplayStyle = OwnerDisplayStyle.Separate
            '' make sure that only three owners are displayed in EACH date
            e.Control.MaximumOwnersInView = 3
        End If
    End Sub

    Private Sub ultraSchedulePrintDocument1_InitializeWeekView(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinSchedule.Printing.InitializeWeekViewEventArgs) _
        Handles UltraSchedulePrintDocument1.InitializeWeekView

        If chkMergeOwners.Checked Then
            e.Control.OwnerDisplayStyle = OwnerDisplayStyle.Merged
        Else
            e.Control.OwnerDisplayStyle = OwnerDisplayStyle.Separate
            '' make sure that only three owners are displayed in EACH date
            e.Control.MaximumOwnersInView = 3
        End If
    End Sub

    ''' <summary>
    ''' All rewriting happens in AfterCreateChildElements, once the default children exist.
    ''' </summary>
    Public Function BeforeCreateChildElements(ByVal parent As Infragistics.Win.UIElement) As Boolean Implements Infragistics.Win.IUIElementCreationFilter.BeforeCreateChildElements

        ''to ensure that default processing occurs
        Return False
    End Function
    ''' <summary>
    ''' Copies oldRec, keeping its X and Width, and sets a new Y and Height.
    ''' </summary>
    Function MyRec(ByVal y As Integer, ByVal höhe As Integer, ByVal oldRec As Rectangle) As Rectangle
        Dim _rect As Rectangle = oldRec
        _rect.Height = höhe
        _rect.Y = y
        Return _rect
    End Function
    ''' <summary>
    ''' The parameter order is y, height, x, width, unlike the Rectangle constructor. Calls with all
    ''' zeros produce an empty rectangle, which hides an element.
    ''' </summary>
    Function MyRecM(ByVal y As Integer, ByVal Height As Integer, ByVal x As Integer, ByVal Width As Integer) As Rectangle
        Dim _rect As New Rectangle With {.Width = Width, .Height = Height, .X = x, .Y = y}
        Return _rect
    End Function

    ''' <summary>
    ''' Runs for every element the print document builds, once its default children exist. It
    ''' chooses a branch by the element's type and the selected style: the Nummer-specific layout,
    ''' Memo, day-view appointments and timeline rows.
    ''' </summary>
    Public Sub AfterCreateChildElements(ByVal parent As Infragistics.Win.UIElement) Implements Infragistics.Win.IUIElementCreationFilter.AfterCreateChildElements

        ' Both checks are needed, because "Kalender-Detailiert" uses the same PrintStyle but keeps
        ' the default layout.
        If cboPrintStyle.Text = "Eltatro Analytik" And UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.CalendarDetails Then

            '' modify the date header text elements to display the full day name, month name and date
            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.DateHeaderAreaDateUIElement Then
                Dim datumTextElement As Infragistics.Win.UltraWinSchedule.Printing.DateHeaderAreaDateUIElement = DirectCast(parent, Infragistics.Win.UltraWinSchedule.Printing.DateHeaderAreaDateUIElement)
                ' Strips the continuation marker so the remaining text parses as a date; CDate
                ' then needs a date format of the current culture.
                datumTextElement.Text = datumTextElement.Text.Replace("Continued", "")
                Dim datumText As Date = CDate(datumTextElement.Text)
                datumTextElement.Text = datumText.ToLongDateString()

                parent.Rect = MyRecM(parent.Rect.Y, parent.Rect.Height, 85, parent.Rect.Width)
            End If

            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.DateHeaderAreaUIElement Then
                ' The header area starts at x 80 with a fixed height of 45.
                parent.Rect = MyRecM(parent.Rect.Y, 45, 80, parent.Rect.Width - 80)
            End If

            ' Zero rectangles hide the built-in day name and the appointment time, info and
            ' details elements; the text elements added below replace them.
            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.DateHeaderDayNameUIElement Then
                parent.Rect = MyRecM(0, 0, 0, 0)
            End If

            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.CalendarDetailsAppointmentTimeUIElement Then
                parent.Rect = MyRecM(0, 0, 0, 0)

            End If

            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.CalendarDetailsAppointmentInfoUIElement Then
                parent.Rect = MyRecM(0, 0, 0, 0)
            End If

            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.CalendarDetailsAppointmentDetailsUIElement Then
                parent.Rect = MyRecM(0, 0, 0, 0)
            End If

            ' Running y position for the text elements stacked inside one element; it starts at 80
            ' for every element passed in.
            Dim positionsfaktor As Integer = 80
            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.SchedulePrintControlUIElement Then

                ' The content area is set to start at x 80 with a height of 690.
                parent.Rect = MyRecM(parent.Rect.Y, 690, 80, parent.Rect.Width)

                ' The loop bound is fixed at entry, so the text elements appended during the loop
                ' are not visited themselves.
                For a As Integer = 0 To parent.ChildElements.Count - 1
                    If TypeOf parent.ChildElements(a) Is Infragistics.Win.UltraWinSchedule.Printing.CalendarDetailsAppointmentUIElement Then

                        Dim appointmentUIElement As Infragistics.Win.UltraWinSchedule.Printing.CalendarDetailsAppointmentUIElement = DirectCast(parent.ChildElements(a), Infragistics.Win.UltraWinSchedule.Printing.CalendarDetailsAppointmentUIElement)

                        ''get the appointment for the current appointment UIElement
                        Dim termin As Infragistics.Win.UltraWinSchedule.Appointment = appointmentUIElement.Appointment

                        ' All-day appointments show "Ganztägig" instead of their start and end
                        ' times.
                        If termin.AllDayEvent Then
                            ''create a new TextUIElement and pass it the appointmentUIElement as its parent
                            Dim datumText As New Infragistics.Win.TextUIElement(appointmentUIElement, "Ganztägig")

                            datumText.Rect = MyRecM(positionsfaktor, 20, 80, 550)

                            ''add the TextUIElement as a child of the parent UIElement
                            parent.ChildElements.Add(datumText)
                        Else
                            ''create a new TextUIElement and pass it the appointmentUIElement as its parent
                            Dim datumText As New Infragistics.Win.TextUIElement(appointmentUIElement, termin.StartDateTime.ToShortTimeString() + " - " + termin.EndDateTime.ToShortTimeString())

                            datumText.Rect = MyRecM(positionsfaktor, 20, 80, 550)

                            ''add the TextUIElement as a child of the parent UIElement
                            parent.ChildElements.Add(datumText)
                        End If

                        ''create a new TextUIElement and pass it the appointmentUIElement as its parent
                        Dim betreffText As New Infragistics.Win.TextUIElement(appointmentUIElement, termin.Subject)

                        ' The subject sits on the same line as the time, at x 200.
                        betreffText.Rect = MyRecM(positionsfaktor, 20, 200, 550)

                        ''add the TextUIElement as a child of the parent UIElement
                        parent.ChildElements.Add(betreffText)

                        ''create a new TextUIElement and pass it the appointmentUIElement as its parent
                        Dim adressText As New Infragistics.Win.TextUIElement(appointmentUIElement, gibAdresse(termin).ToString)
                        ' The address is built a second time here only to count its lines.
                        Dim adressZeilen() As String = gibAdresse(termin).ToString.Split(vbLf)

                        ' Split on the line feed, so CRLF and LF line ends (Environment.NewLine
                        ' under Mono) count alike. Each line gets 18 units of height.
                        Dim adressHöhe As Integer = adressZeilen.Count * 18
                        adressText.MultiLine = True
                        positionsfaktor = positionsfaktor + 20
                        ' The address goes 20 below the time line. Example: a start of 80 gives y
                        ' 100, and three address lines give a height of 54.
                        adressText.Rect = MyRecM(positionsfaktor, adressHöhe, 200, 550)

                        ''add the TextUIElement as a child of the parent UIElement
                        parent.ChildElements.Add(adressText)

                        ''create a new TextUIElement and pass it the appointmentUIElement as its parent
                        Dim beschreibungText As New Infragistics.Win.TextUIElement(appointmentUIElement, termin.Description)
                        beschreibungText.MultiLine = True
                        Dim beschreibungZeilen() As String = termin.Description.Split(vbLf)

                        Dim beschreibungHöhe As Integer = beschreibungZeilen.Count * 17
                        ' The description starts 15 above the end of the address block: 100 + 54 -
                        ' 15 = 139. Two lines give a height of 34, and the next appointment starts
                        ' at 173.
                        positionsfaktor = positionsfaktor + adressHöhe - 15
                        beschreibungText.Rect = MyRecM(positionsfaktor, beschreibungHöhe, 200, 550)

                        ''add the TextUIElement as a child of the parent UIElement
                        parent.ChildElements.Add(beschreibungText)

                        positionsfaktor = positionsfaktor + beschreibungHöhe
                        ' Beyond 690, the content area shrinks by the overflow plus 38. For
                        ' example, at 720 the height becomes 690 - 68 = 622.
                        If positionsfaktor > 690 Then
                            Dim wert As Integer = positionsfaktor - 690
                            wert = wert + 38
                            parent.Rect = MyRecM(parent.Rect.Y, 690 - wert, 80, parent.Rect.Width)
                        End If

                    End If
                Next
            End If
        End If

        ' The Memo rewrite also checks both the combo text and the print style.
        If cboPrintStyle.Text = "Memo" And UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.Memo Then

            If TypeOf parent Is Infragistics.Win.UltraWinSchedule.Printing.MemoItemUIElement Then

                For t As Integer = 0 To parent.ChildElements.Count - 1

                    ' Each field label is expected to be followed directly by its value element at
                    ' t + 1.
                    If TypeOf parent.ChildElements(t) Is Infragistics.Win.UltraWinSchedule.Printing.MemoFieldLabelUIElement Then

                        Dim feldLabel As Infragistics.Win.UltraWinSchedule.Printing.MemoFieldLabelUIElement = DirectCast(parent.ChildElements(t), Infragistics.Win.UltraWinSchedule.Printing.MemoFieldLabelUIElement)

                        ' The address value is replaced by gibAdresse's text and made 50 taller to
                        ' fit several lines.
                        If feldLabel.Text = "Adresse:" Then
                            Dim termin As Infragistics.Win.UltraWinSchedule.Appointment = TryCast(parent.GetContext(GetType(Infragistics.Win.UltraWinSchedule.Appointment)), Infragistics.Win.UltraWinSchedule.Appointment)
                            Dim feldWert As Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement = DirectCast(parent.ChildElements(t + 1), Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement)
                            feldWert.MultiLine = True
                            feldWert.Text = gibAdresse(termin).ToString

                            feldWert.Rect = MyRec(feldWert.Rect.Y, feldWert.Rect.Height + 50, feldWert.Rect)

                        End If

                        ' The start and end rows move down 40 to clear the taller address, and "
                        ' Uhr" is appended to their times.
                        If feldLabel.Text = "Terminbeginn:" Then
                            feldLabel.Rect = MyRec(feldLabel.Rect.Y + 40, feldLabel.Rect.Height, feldLabel.Rect)

                            Dim feldWert As Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement = DirectCast(parent.ChildElements(t + 1), Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement)
                            feldWert.Rect = MyRec(feldWert.Rect.Y + 40, feldWert.Rect.Height, feldWert.Rect)
                            feldWert.Text = feldWert.Text + " Uhr"
                        End If
                        If feldLabel.Text = "Terminende:" Then
                            feldLabel.Rect = MyRec(feldLabel.Rect.Y + 40, feldLabel.Rect.Height, feldLabel.Rect)

                            Dim feldWert As Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement = DirectCast(parent.ChildElements(t + 1), Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement)
                            feldWert.Rect = MyRec(feldWert.Rect.Y + 40, feldWert.Rect.Height, feldWert.Rect)
                            feldWert.Text = feldWert.Text + " Uhr"
                        End If

                        ' Recurrence rows collapse to zero size; the "(none)" text is still
                        ' translated.
                        If feldLabel.Text = "Wiederholungsinformationen:" Then
                            feldLabel.Rect = MyRec(0, 0, feldLabel.Rect)

                            Dim feldWert As Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement = DirectCast(parent.ChildElements(t + 1), Infragistics.Win.UltraWinSchedule.Printing.MemoFieldValueUIElement)
                            feldWert.Rect = MyRec(0, 0, feldWert.Rect)
                            If feldWert.Text = "(none)" Then
                                feldWert.Text = "keine"
                            End If
                        End If
                    End If

                    If TypeOf parent.ChildElements(t) Is Infragistics.Win.UltraWinSchedule.Printing.MemoFieldDescriptionUIElement Then

                        Dim descriptionElement As Infragistics.Win.UltraWinSchedule.Printing.MemoFieldDescriptionUIElement = DirectCast(parent.ChildElements(t), Infragistics.Win.UltraWinSchedule.Printing.MemoFieldDescriptionUIElement)
                        ' The description gains 150 units of height and may wrap over several
                        ' lines.
                        descriptionElement.MultiLine = True

                        descriptionElement.Rect = MyRec(descriptionElement.Rect.Y, descriptionElement.Rect.Height + 150, descriptionElement.Rect)

                    End If
                Next

            End If

        End If

        ' Applies to every day-view appointment element the document builds, whatever the selected
        ' style.
        If TypeOf parent Is Infragistics.Win.UltraWinSchedule.DayView.AppointmentUIElement Then

            Dim cellWidth As Integer = parent.RectInsideBorders.Width
            Dim cellHeight As Integer = parent.RectInsideBorders.Height
            Dim reminderLocationElementHeight As Integer


            ' The appointment comes from the element's context; the length check below needs a
            ' non-Nothing Description.
            Dim termin As Infragistics.Win.UltraWinSchedule.Appointment = TryCast(parent.GetContext(GetType(Infragistics.Win.UltraWinSchedule.Appointment)), Infragistics.Win.UltraWinSchedule.Appointment)

            ' A 16 x 16 info icon in the top right corner marks appointments that have a
            ' description.
            If termin.Description.Length > 0 Then
                Dim image_element As Infragistics.Win.ImageUIElement = New Infragistics.Win.ImageUIElement(parent, My.Resources.eventlogInfo)
                Dim image_rect As Rectangle = image_element.Rect
                image_rect.Width = 16
                image_rect.Height = 16
                image_rect.X = parent.RectInsideBorders.Right - 16
                image_rect.Y = parent.RectInsideBorders.Top
                image_element.Rect = image_rect
                parent.ChildElements.Add(image_element)
            End If

            Dim subjectTextElement As Infragistics.Win.EditorWithTextUIElement = DirectCast(parent.GetDescendant(GetType(Infragistics.Win.EditorWithTextUIElement)), Infragistics.Win.EditorWithTextUIElement)


            ''get the top of the EditorWithText Element,
            'we'll do our measuring up from there
            If Not subjectTextElement Is Nothing Then
                ' Without a subject element the offset stays 0, and the address starts at the top
                ' of the cell.
                reminderLocationElementHeight = subjectTextElement.Rect.Height
            End If

            ''loop through the child elements of the appointment element, looking for the location element
            For a As Int32 = 0 To parent.ChildElements.Count - 1
                If TypeOf parent.ChildElements(a) Is Infragistics.Win.UltraWinSchedule.AppointmentLocationTextUIElement Then

                    ''create a new AppointmentLocationTextUIElement
                    ' Replaces the built-in location element with one showing gibAdresse. RemoveAt
                    ' followed by Add keeps the count unchanged, so the loop bound fixed at entry
                    ' stays valid.
                    Dim reminderLocationElement As AppointmentLocationTextUIElement = New AppointmentLocationTextUIElement(parent, gibAdresse(termin).ToString)

                    ''set the size and location
                    Dim reminderLocationRect As Rectangle = reminderLocationElement.Rect
                    reminderLocationRect.Width = cellWidth
                    reminderLocationRect.Height = cellHeight
                    ' Bottom - cellHeight equals Top. So a 200 x 60 cell with a 15-high subject
                    ' gets an address rectangle at left + 3, top + 15, sized 200 x 60.
                    reminderLocationRect.X = parent.RectInsideBorders.Right - cellWidth + 3
                    reminderLocationRect.Y = parent.RectInsideBorders.Bottom - cellHeight + reminderLocationElementHeight
                    reminderLocationElement.Rect = reminderLocationRect

                    ''set the text to multiline
                    reminderLocationElement.MultiLine = True
                    reminderLocationElement.WrapText = True

                    ''do a little tidying up
                    parent.ChildElements.RemoveAt(a)

                    ''finally, add the reminderLocationElement
                    parent.ChildElements.Add(reminderLocationElement)
                End If
            Next
        End If
        ' In the timeline view only all-day appointments keep their rectangle; timed ones collapse
        ' to an empty rectangle.
        If TypeOf parent Is Infragistics.Win.UltraWinSchedule.TimelineView.AppointmentUIElement Then
            Dim termin As Infragistics.Win.UltraWinSchedule.Appointment
            termin = TryCast(parent.GetContext(GetType(Infragistics.Win.UltraWinSchedule.Appointment)), Infragistics.Win.UltraWinSchedule.Appointment)
            If termin.AllDayEvent = False Then
                parent.Rect = New Rectangle()


            End If
        End If
        If TypeOf parent Is Infragistics.Win.UltraWinSchedule.TimelineView.OwnerUIElement Then
            ' Owner rows get a fixed height of 30, keeping their position and width.
            parent.Rect = New Rectangle(parent.Rect.X, parent.Rect.Y, parent.Rect.Width, 30)

        End If

    End Sub

    ''' <summary>
    ''' Shared by both time combos. Only the hour of each selected text is used, so minutes never
    ''' change the printed range.
    ''' </summary>
    Private Sub abUhr_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles abUhr.SelectionChanged, bisUhr.SelectionChanged
        If Not isInitializing Then
            Dim abZeit As Date = CDate(abUhr.Text)
            Dim bisZeit As Date = CDate(bisUhr.Text)
            UltraSchedulePrintDocument1.StartTime = New TimeSpan(abZeit.Hour, 0, 0)
            UltraSchedulePrintDocument1.EndTime = New TimeSpan(bisZeit.Hour, 0, 0)
        End If
        picOrientation.Invalidate()
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub cboPrintRange_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrintRange.ValueChanged
        If Not isInitializing Then
            ' Index 1 is "nach Ihren Angaben" (SelectedRange) and makes the date pickers editable;
            ' any other index disables them and selects WorkingHours.
            If cboPrintRange.SelectedIndex = 1 Then
                dtpStartDate.Enabled = True
                UltraSchedulePrintDocument1.PrintRange = SchedulePrintRange.SelectedRange
                dtpEndDate.Enabled = dtpStartDate.Enabled
            Else
                dtpStartDate.Enabled = False
                UltraSchedulePrintDocument1.PrintRange = SchedulePrintRange.WorkingHours
                dtpEndDate.Enabled = dtpStartDate.Enabled
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the multi-line address from the tag's name and street, the appointment's Location and
    ''' the tag's phone. Each non-empty part goes on its own line, with no line break after the
    ''' phone. Example: name "A", no street, location "B" and phone "C" give three lines A, B, C.
    ''' </summary>
    Function gibAdresse(ByVal appointment As Infragistics.Win.UltraWinSchedule.Appointment) As StringBuilder
        ''take name, street and phone from the appointment's tag
        If Not appointment.Tag Is Nothing Then
            AName = appointment.Tag.AName
            Strasse = appointment.Tag.Strasse
            Telefon = appointment.Tag.telefon
        Else
            AName = String.Empty
            Strasse = String.Empty
            Telefon = String.Empty
        End If

        Dim strConstruct As New System.Text.StringBuilder(500)
        If AName.Length > 0 Then
            strConstruct.Append(AName)
            strConstruct.Append(Environment.NewLine)
        End If
        If Strasse.Length > 0 Then
            strConstruct.Append(Strasse)
            strConstruct.Append(Environment.NewLine)
        End If
        If (appointment.Location.Length > 0) Then
            strConstruct.Append(appointment.Location)
            strConstruct.Append(Environment.NewLine)
        End If
        If Telefon.Length > 0 Then
            strConstruct.Append(Telefon)
        End If
        ' A single space is returned when every part is empty, so callers always get some text to
        ' measure and display.
        If strConstruct.Length = 0 Then
            strConstruct.Append(" ")
        End If
        Return strConstruct
    End Function
    ''' <summary>
    ''' Strasse, AName and Telefon only forward to ExtendedAppointmentInfo; gibAdresse uses them as
    ''' scratch storage between reading the tag and building the text.
    ''' </summary>
    Public Property Strasse() As String
        Get
            Return Me.ExtendedAppointmentInfo.Strasse
        End Get
        Set(ByVal Value As String)
            Me.ExtendedAppointmentInfo.Strasse = Value
        End Set
    End Property
    Public Property AName() As String
        Get
            Return Me.ExtendedAppointmentInfo.AName
        End Get
        Set(ByVal Value As String)
            Me.ExtendedAppointmentInfo.AName = Value
        End Set
    End Property
    Public Property Telefon() As String
        Get
            Return Me.ExtendedAppointmentInfo.Telefon
        End Get
        Set(ByVal Value As String)
            Me.ExtendedAppointmentInfo.Telefon = Value
        End Set
    End Property
    ''' <summary>
    ''' Paper sources and sizes depend on the printer, so both lists are rebuilt after PrinterName
    ''' changes. Because isInitializing is false here, the refill also fires their change handlers.
    ''' </summary>
    Private Sub Drucker1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drucker1.SelectionChanged
        If Not isInitializing Then
            printerSettings.PrinterName = CType(Drucker1.Value, String)
            Papierschacht_aktu()
            Papierformat_aktu()
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Prints directly, with the printer and page settings last assigned to the document.
        UltraSchedulePrintDocument1.Print()
    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        ' Shows the preview dialog modally at a fixed 800 x 800 size, owned by this form.
        PrintPreviewDialog1.Width = 800
        PrintPreviewDialog1.Height = 800
        PrintPreviewDialog1.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Keeps the Nummer-specific setup showing only the chosen employee when the combo changes,
    ''' using the same index offset as cboPrintStyle_ValueChanged. This handler does not check
    ''' isInitializing.
    ''' </summary>
    Private Sub UltraComboEditorMitarbeiter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraComboEditorMitarbeiter.ValueChanged
        If Nummer = "971CA0C3-F6FB-9B7C-9EF2-1D570F94" Then
            If UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.CalendarDetails Then
                For Each c As Owner In UltraCalendarInfo1.Owners
                    c.Visible = False
                Next

                Dim ownerNewvisible As Owner
                ownerNewvisible = DirectCast(UltraCalendarInfo1.Owners.GetItem(UltraComboEditorMitarbeiter.SelectedIndex + 1), Owner)
                ownerNewvisible.Visible = True

                picOrientation.Invalidate()
                PrintPreviewControl1.InvalidatePreview()
            End If
        End If
    End Sub


    ''' <summary>
    ''' For the Nummer-specific style only, draws a fixed form on every page around the schedule
    ''' content, at absolute coordinates in the page Graphics' units.
    ''' </summary>
    Private Sub UltraSchedulePrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles UltraSchedulePrintDocument1.PrintPage

        If cboPrintStyle.Text = "Eltatro Analytik" Then
            If UltraSchedulePrintDocument1.PrintStyle = SchedulePrintStyle.CalendarDetails Then

                Dim arialFontUnderline As New Font("arial", 14, FontStyle.Underline)
                Dim arialFont As New Font("arial", 14, FontStyle.Regular)
                Dim arialFontK As New Font("arial", 11, FontStyle.Regular)
                Dim arialTextFont As New Font("arial", 9, FontStyle.Regular)


                Dim width As Integer = e.PageSettings.PrintableArea.Width
                Dim objSize As SizeF = e.Graphics.MeasureString(UltraComboEditorMitarbeiter.Text, arialFontUnderline)
                ' Centres the employee name. With a printable width of 827 and a text width of
                ' 200, x is 313.5, which is stored as 314.
                Dim x As Integer = width / 2 - objSize.Width / 2
                e.Graphics.DrawString(UltraComboEditorMitarbeiter.Text, arialFontUnderline, Brushes.Black, x, 30)

                Dim untertitel As String = "Dienstreiseauftrag / Arbeitszeiterfassung"
                Dim objSize2 As SizeF = e.Graphics.MeasureString(untertitel, arialFont)
                Dim x2 As Integer = width / 2 - objSize2.Width / 2
                ' The subtitle goes directly below the name, at the name's measured height plus
                ' 30.
                e.Graphics.DrawString(untertitel, arialFont, Brushes.Black, x2, objSize.Height + 30)

                Dim p As New Pen(Color.Black)
                Dim rechts As Integer = 770

                ' A table of three rows (y 85 to 175) with column boundaries at x 130, 284, 438,
                ' 592 and 770; the labels are placed in the first and third columns.
                e.Graphics.DrawLine(p, 130, 85, rechts, 85)
                e.Graphics.DrawLine(p, 130, 115, rechts, 115)
                e.Graphics.DrawLine(p, 130, 145, rechts, 145)
                e.Graphics.DrawLine(p, 130, 175, rechts, 175)
                e.Graphics.DrawLine(p, 130, 85, 130, 175)
                e.Graphics.DrawLine(p, 130 + 154, 85, 130 + 154, 175)
                e.Graphics.DrawLine(p, 130 + 308, 85, 130 + 308, 175)
                e.Graphics.DrawLine(p, 130 + 462, 85, 130 + 462, 175)
                e.Graphics.DrawLine(p, rechts, 85, rechts, 175)

                e.Graphics.DrawString("Arbeitsbeginn:", arialFontK, Brushes.Black, 135, 90)
                e.Graphics.DrawString("Dienstreisebeginn:", arialFontK, Brushes.Black, 135 + 308, 90)
                e.Graphics.DrawString("Fahrzeug:", arialFontK, Brushes.Black, 135, 120)
                e.Graphics.DrawString("Bemerkung:", arialFontK, Brushes.Black, 135 + 308, 120)
                e.Graphics.DrawString("angewiesen:", arialFontK, Brushes.Black, 135, 150)
                e.Graphics.DrawString("Stand Überstunden:", arialFontK, Brushes.Black, 135 + 308, 150)
                e.Graphics.DrawString("angewiesene Tätigkeiten vor DR:______________________________________________", arialFontK, Brushes.Black, 135, 185)

                e.Graphics.DrawString("Pausezeiten einhalten!", arialFontK, Brushes.Red, 135 + 462, 85 + 120)

                ' A left strip from x 50 to 125 and y 250 to 950 holds the order-completion
                ' column.
                e.Graphics.DrawLine(p, 130 - 5, 325 - 75, 130 - 5, 950)
                e.Graphics.DrawLine(p, 130 - 80, 325 - 75, 130 - 80, 950)
                e.Graphics.DrawLine(p, 130 - 80, 325 - 75, 130 - 5, 325 - 75)

                Dim s As String = "Auftrag" & vbCrLf & "vollständig" & vbCrLf & " ja / nein " & vbCrLf & "(bei nein " & vbCrLf & "erläutern)"
                e.Graphics.DrawString(s, arialTextFont, Brushes.Black, 132 - 80, 327 - 75)

                e.Graphics.DrawLine(p, 130 - 80, 950, rechts, 950)

                e.Graphics.DrawString("Uhrzeit Probenübergabe PE:____________________" + "   " + "Unterschrift PE:_________________", arialFontK, Brushes.Black, 130, 960)

                e.Graphics.DrawString("Weitere angewiesene Tätigkeiten nach DR:________________________________________", arialFontK, Brushes.Black, 130, 985)

                e.Graphics.DrawLine(p, 130, 1029, 770, 1029)

                e.Graphics.DrawString("Uhrzeit: von__________ bis __________ Uhr ", arialFontK, Brushes.Black, 130, 1050)

                e.Graphics.DrawString("Datum, Unterschrift Probenehmer:_______________________________________________", arialFontK, Brushes.Black, 130, 1075)
                e.Graphics.DrawString("Arbeitsstunden gesamt (ohne Pause):___________ Stunden", arialFontK, Brushes.Black, 130, 1100)

                ' A new set of fonts and a new pen are created on each PrintPage call, so they are
                ' disposed here each time.
                arialFontUnderline.Dispose()
                arialFont.Dispose()
                arialFontK.Dispose()
                arialTextFont.Dispose()
                p.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns a breite x höhe bitmap filled with farbe and framed; the caller owns it. The frame uses
    ''' width - 1 and height - 1 because DrawRectangle covers one extra pixel.
    ''' </summary>
    Public Function Bild(ByVal farbe As Color, ByVal breite As Integer, ByVal höhe As Integer) As Image

        Dim fillBrush As New SolidBrush(farbe)
        Dim framePen As New Pen(SystemColors.WindowText)

        Dim bm As New Bitmap(breite, höhe)
        Dim g As Graphics = Graphics.FromImage(bm)

        g.FillRectangle(fillBrush, 0, 0, breite, höhe)
        g.DrawRectangle(framePen, 0, 0, breite - 1, höhe - 1)

        framePen.Dispose()
        fillBrush.Dispose()
        g.Dispose()

        Return bm

    End Function

    ''' <summary>
    ''' Restores the recorded owners' visibility, so hiding done for printing does not stay in the
    ''' caller's calendar info after the form closes.
    ''' </summary>
    Private Sub PrintDialog_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        TeilnehmerVisible()
    End Sub

    ''' <summary>
    ''' Looks owners up by key; every key came from UltraCalendarInfo1.Owners in Mitarbeiter_füllen.
    ''' </summary>
    Private Sub TeilnehmerVisible()
        For Each strkey As String In Teilnehmer
            UltraCalendarInfo1.Owners(strkey).Visible = True
        Next

    End Sub

    ''' <summary>
    ''' Creates the shared instance on first read and returns the same instance afterwards, never
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property ExtendedAppointmentInfo() As ExtendedAppointmentInfo
        Get
            If (_extendedAppointmentInfo Is Nothing) Then
                _extendedAppointmentInfo = New ExtendedAppointmentInfo
            End If
            Return _extendedAppointmentInfo
        End Get
    End Property

End Class
