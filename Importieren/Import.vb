' Imports appointments and data into the scheduling calendar from three sources chosen on one
' form: an Outlook calendar folder, an ICS file, or a database of the earlier version together
' with its exported appointments XML. Each source button moves its group box to the top-left
' corner, and the pick and start buttons then work on shared fields: the picked Outlook folder,
' the owner key, the chosen file paths, and the calendar passed to the constructor. Outlook items
' become Appointment objects added straight to calendarInfo. The old-database path copies tables
' into the new database with CopyDBTable, raising neuLaden after each one so listeners reload. It
' then reads the settings and the exported appointments and hands each appointment out through
' _terminSave instead of adding it here.
Imports Infragistics.Win.UltraWinSchedule
Imports System.Data.OleDb
Imports System.IO

Public Class Import

    ''' <summary>
    ''' Raised with short keys ("kate", "arten", "perso", "aufga", "objekt", "adress", "Ansicht",
    ''' "Speichern") naming what subscribers should reload; being Shared, handlers attach to the
    ''' class rather than to a form instance.
    ''' </summary>
    Public Shared Event neuLaden(ByVal was As String)

    ''' <summary>
    ''' The database file path is appended directly to this prefix to form a complete Jet connection
    ''' string, as done for the settings adapter in the old-database import.
    ''' </summary>
    Public Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Public TDataset As DataSet
    Dim curAppointment As Appointment = Nothing
    Dim calendarInfo As UltraCalendarInfo = Nothing
    ''' <summary>
    ''' The Outlook application object is created together with the form, before Load runs;
    ''' Import_Load takes the MAPI namespace from it.
    ''' </summary>
    Dim olApp As Object = New NetOffice.OutlookApi.Application
    Dim oNs As NetOffice.OutlookApi.NameSpace
    Dim oCalendar As NetOffice.OutlookApi.MAPIFolder
    ''' <summary>
    ''' Key of the owner picked in UltraComboWer; it stays Nothing until a selection is made, and
    ''' then Outlook appointments are imported with no owner key.
    ''' </summary>
    Dim _Owner As String
    Dim olCalendarItems As NetOffice.OutlookApi.Items
    Dim oTermin As NetOffice.OutlookApi.AppointmentItem
    Dim curRecurrence As AppointmentRecurrence = Nothing
    Dim ICS_Datei As String = Nothing
    Dim altRiR_Datei As String = Nothing
    Dim neue_Datei As String = Nothing
    ''' <summary>
    ''' Holds the number of exported rows still to import; it is set to the row total and counted
    ''' down per row to drive the progress label.
    ''' </summary>
    Public Anzahl As Integer = 0


    ''' <summary>
    ''' Keeps the calendar that Outlook appointments are added to, the data set, and the path of the
    ''' new database that CopyDBTable writes into.
    ''' </summary>
    Public Sub New(ByVal _ultracalendarInfo As UltraCalendarInfo, ByVal _Dataset As DataSet, _
                   ByVal _Pfadneu As String)
        calendarInfo = _ultracalendarInfo
        TDataset = _Dataset
        neue_Datei = _Pfadneu

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub Import_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' PickFolder in ButtonAuswahl_Click needs this namespace, so the form must be loaded
        ' before a folder can be chosen.
        oNs = CType(olApp.GetNamespace("mapi"), NetOffice.OutlookApi.NameSpace)

        ' The old-database import needs the exported appointments XML; without it the button stays
        ' disabled, and UltraButtonRiRstart_Click checks the file again before starting.
        If System.IO.File.Exists("C:\Temp\exTermine.xml") = False Then
            UltraButtonRiR.Enabled = False

        End If
    End Sub

    Private Sub UltraButton3_Click(sender As Object, e As EventArgs) Handles UltraButton3.Click
        Me.Close()
    End Sub

    Private Sub UltraButtonOutlook_Click(sender As Object, e As EventArgs) Handles UltraButtonOutlook.Click
        ' Moving the group box to 12,12 brings the Outlook panel into view over the source
        ' buttons.
        GroupBoxOutlook.Location = New Size(12, 12)
        Dim vlcollection As Infragistics.Win.ValueListItemsCollection = UltraComboWer.Items
        vlcollection.Clear()

        Dim vlitem As Infragistics.Win.ValueListItem = Nothing
        Dim apptLabel As AppointmentLabel = Nothing
        Dim bordercolor As System.Drawing.Color

        ' The combo is filled in the order of calendarInfo.Owners, leaving out the placeholder
        ' owner named "[unbenannte Person]"; UltraComboWer_SelectionChanged maps the selected
        ' index back to this collection.
        For Each besitzer As Owner In calendarInfo.Owners

            If besitzer.Name = "[unbenannte Person]" Then

            Else
                bordercolor = besitzer.WorkingHourTimeSlotAppearance.BackColor
                ' Each item's DataValue is an AppointmentLabel built from the owner's name and the
                ' back color of the owner's working-hour slots, and its image is shown beside the
                ' name.
                vlitem = vlcollection.Add(New AppointmentLabel(besitzer.Name, bordercolor))

                apptLabel = CType(vlitem.DataValue, AppointmentLabel)
                vlitem.Appearance.Image = apptLabel.Image

            End If
        Next
    End Sub

    Private Sub ButtonAuswahl_Click(sender As Object, e As EventArgs) Handles ButtonAuswahl.Click

        oCalendar = oNs.PickFolder

        If oCalendar IsNot Nothing Then
            LabelAuswahl.Text = oCalendar.Name
        End If

    End Sub

    Private Sub UltraComboWer_SelectionChanged(sender As Object, e As EventArgs) Handles UltraComboWer.SelectionChanged
        ' The combo index plus one is used as the Owners index, so selecting the first item (index
        ' 0) reads Owners(1).
        _Owner = calendarInfo.Owners(UltraComboWer.SelectedIndex + 1).Key
    End Sub

    Private Sub UltraButtonStart_Click(sender As Object, e As EventArgs) Handles UltraButtonStart.Click

        ' A calendar must have been picked first; oCalendar stays Nothing until PickFolder returns
        ' a folder, and until then the button does nothing.
        If oCalendar Is Nothing Then Exit Sub
        ' Every item in the picked folder is copied; items are read in the order Outlook returns
        ' them.
        olCalendarItems = oCalendar.Items

        For Each oTermin In olCalendarItems
            ' The constructor already receives start and end; the following assignments set the
            ' same values again alongside the other properties.
            curAppointment = New Appointment(oTermin.Start, oTermin.End)

            curAppointment.StartDateTime = oTermin.Start
            curAppointment.EndDateTime = oTermin.End
            curAppointment.OwnerKey = _Owner
            curAppointment.Subject = oTermin.Subject
            curAppointment.AllDayEvent = oTermin.AllDayEvent
            curAppointment.Location = oTermin.Location
            ' The Outlook body text becomes the appointment description.
            curAppointment.Description = oTermin.Body.ToString

            ' A reminder is carried over only when the Outlook item has one; its minutes before
            ' start become DisplayInterval, while the interval units keep the appointment's own
            ' setting.
            If oTermin.ReminderSet = True Then
                curAppointment.Reminder.Enabled = True
                curAppointment.Reminder.DisplayInterval = oTermin.ReminderMinutesBeforeStart
            End If

            ' A fresh recurrence object is made for each item but attached only when the item is
            ' recurring; otherwise it is discarded at the end of the pass.
            curRecurrence = New AppointmentRecurrence
            Dim recu As NetOffice.OutlookApi.RecurrencePattern

            If oTermin.IsRecurring = True Then
                ' Asked only here: GetRecurrencePattern makes a single appointment recurring.
                recu = oTermin.GetRecurrencePattern()

                ' Only the time of day of the item's start is kept for occurrences, as a long time
                ' string.
                curRecurrence.OccurrenceStartTime = oTermin.Start.ToLongTimeString
                ' A non-positive interval is not copied, so the recurrence keeps its own interval
                ' value.
                If recu.Interval > 0 Then
                    curRecurrence.PatternInterval = recu.Interval
                End If

                curRecurrence.PatternDayOfMonth = recu.DayOfMonth
                curRecurrence.PatternMonthOfYear = recu.MonthOfYear
                curRecurrence.PatternDaysOfWeek = recu.DayOfWeekMask
                ' Outlook's yearly and yearly-nth types both map to Yearly, and monthly-nth maps
                ' to Monthly.
                If recu.RecurrenceType = NetOffice.OutlookApi.Enums.OlRecurrenceType.olRecursYearly Or recu.RecurrenceType = NetOffice.OutlookApi.Enums.OlRecurrenceType.olRecursYearNth Then
                    curRecurrence.PatternFrequency = Infragistics.Win.UltraWinSchedule.RecurrencePatternFrequency.Yearly
                ElseIf recu.RecurrenceType = NetOffice.OutlookApi.Enums.OlRecurrenceType.olRecursMonthNth Then
                    curRecurrence.PatternFrequency = Infragistics.Win.UltraWinSchedule.RecurrencePatternFrequency.Monthly
                Else
                    ' Yearly and the nth-weekday types are mapped explicitly; daily, weekly and
                    ' monthly are passed on by their numeric value, which is the same.
                    curRecurrence.PatternFrequency = recu.RecurrenceType
                End If

                ' With no end date the range is unlimited; otherwise the pattern end date is
                ' stored as a short date string and the range is limited by date. A positive
                ' occurrence count is set afterwards without changing RangeLimit.
                If recu.NoEndDate = True Then
                    curRecurrence.RangeLimit = Infragistics.Win.UltraWinSchedule.RecurrenceRangeLimit.NoLimit
                Else
                    curRecurrence.RangeEndDate = recu.PatternEndDate.ToShortDateString
                    curRecurrence.RangeLimit = Infragistics.Win.UltraWinSchedule.RecurrenceRangeLimit.LimitByDate
                End If

                curRecurrence.RangeStartDate = recu.PatternStartDate.ToShortDateString
                If recu.Occurrences > 0 Then
                    curRecurrence.RangeMaxOccurrences = recu.Occurrences
                End If


                ' Outlook gives the duration in minutes, so 90 becomes a TimeSpan of 1:30:00.
                curRecurrence.OccurrenceDuration = New TimeSpan(0, recu.Duration, 0)

                curAppointment.Recurrence = curRecurrence

            End If

            ' Outlook appointments go straight into the calendar, unlike the old-database path,
            ' which hands appointments to _terminSave subscribers.
            calendarInfo.Appointments.Add(curAppointment)

            LabelImport.Text = curAppointment.Subject
            ' DoEvents lets the label repaint during a long loop, and it also lets other clicks on
            ' the form be handled meanwhile.
            Application.DoEvents()

            curRecurrence = Nothing
            recu = Nothing

        Next

        MessageBox.Show("Alle Termine wurden importiert!", "aus Outlook importieren", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Close()
    End Sub

    Private Sub UltraButtonICS_Click(sender As Object, e As EventArgs) Handles UltraButtonICS.Click

        GroupBoxICS.Location = New Size(12, 12)
        ' Clears the owner combo of the ICS panel; it is not filled anywhere in this class.
        UltraComboWer1.Items.Clear()
    End Sub

    Private Sub UltraButtonAuswahlICS_Click(sender As Object, e As EventArgs) Handles UltraButtonAuswahlICS.Click
        ' If the dialog is cancelled, ICS_Datei keeps its previous value, Nothing on first use,
        ' and in_Outlook_importieren is still called.
        If OpenFileDialogICS.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ICS_Datei = OpenFileDialogICS.FileName
        End If
        LabelICS.Text = ICS_Datei

        in_Outlook_importieren()
    End Sub

    Private Sub UltraButtonRiR_Click(sender As Object, e As EventArgs) Handles UltraButtonRiR.Click

        Dim messageBoxInfo As New Infragistics.Win.UltraMessageBox.UltraMessageBoxInfo
        messageBoxInfo.Caption = "aus alter Datenbank importieren"
        messageBoxInfo.Buttons = MessageBoxButtons.YesNo
        messageBoxInfo.Header = "ACHTUNG! Dies ist wichtig!!"
        ' The warning text comes from two resource strings, shown in bold; Button2, the No button,
        ' is the default, and only Yes reveals the old-database panel.
        messageBoxInfo.TextFormatted = " <span style='font-weight:bold;'> " & My.Resources.repa1 & Environment.NewLine & My.Resources.repa2 & "</span>"
        messageBoxInfo.Icon = MessageBoxIcon.Question
        messageBoxInfo.ButtonAlignment = Infragistics.Win.HAlign.Center
        messageBoxInfo.DefaultButton = MessageBoxDefaultButton.Button2
        messageBoxInfo.Style = Infragistics.Win.UltraMessageBox.MessageBoxStyle.Vista
        messageBoxInfo.FooterAppearance.Image = My.Resources.ComAddInsDialog
        Dim footer As String = "Es ist wichtig, dass alle Terminplaner geschlossen sind!" & Environment.NewLine & _
        "wenn ein Terminplaner offen ist und er wärend der Datenübernahme synchronisiert," & Environment.NewLine & _
        "wird Ihre Datenbank defekt!"

        messageBoxInfo.FooterFormatted = footer
        Dim result As DialogResult = Me.UltraMessageBoxManager1.ShowMessageBox(messageBoxInfo)
        If result = DialogResult.Yes Then
            GroupBoxaltRiR.Location = New Size(12, 12)
        End If

    End Sub


    Private Sub Ultraalterir_Click(sender As Object, e As EventArgs) Handles Ultraalterir.Click
        Me.Cursor = Cursors.WaitCursor
        ' Once any file has been chosen, altRiR_Datei keeps it, so a later cancel leaves the
        ' previous path and the start button enabled.
        If OpenFileDialogRiR.ShowDialog() = Windows.Forms.DialogResult.OK Then
            altRiR_Datei = OpenFileDialogRiR.FileName
            UltraButtonRiRstart.Enabled = True
        End If
        LabelaltRiR.Text = altRiR_Datei

        Labelwo.Text = "Lade die Datenbank...."
        Application.DoEvents()


        UltraButtonRiRstart.Enabled = altRiR_Datei IsNot Nothing

        Labelwo.Text = "Bereit zum Importieren der Daten"
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub UltraButtonRiRstart_Click(sender As Object, e As EventArgs) Handles UltraButtonRiRstart.Click

        ' The appointment step reads this export file at the very end, so its absence stops the
        ' import before any table in the new database is replaced.
        If System.IO.File.Exists("C:\Temp\exTermine.xml") = False Then
            MessageBox.Show("Sie haben keine Termine aus der vorherigen Version exportiert, daher brechen wir ab!", "Abbruch wegen fehlender Export-Datei", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Close and start are disabled because the DoEvents calls below would otherwise let them
        ' be clicked during the import.
        UltraButton3.Enabled = False
        UltraButtonRiRstart.Enabled = False

        Labelwo.Text = "importiere die Kategorien...."
        Application.DoEvents()
        ' Each table is copied from the old database into the new one and neuLaden is then raised
        ' with its key, so listeners reload that table before the next copy. The Boolean result is
        ' not checked; a failed copy shows its message and the sequence continues.
        CopyDBTable(altRiR_Datei, "Kategorie", neue_Datei, "Kategorie")

        Labelwo.Text = "lade die Kategorien...."
        Application.DoEvents()
        RaiseEvent neuLaden("kate")

        Labelwo.Text = "importiere die Terminarten...."
        Application.DoEvents()
        CopyDBTable(altRiR_Datei, "Terminarten", neue_Datei, "Terminarten")

        Labelwo.Text = "lade die Terminarten...."
        Application.DoEvents()
        RaiseEvent neuLaden("arten")

        Labelwo.Text = "importiere die Personen...."
        Application.DoEvents()
        CopyDBTable(altRiR_Datei, "Personen", neue_Datei, "Personen")

        Labelwo.Text = "lade die Personen...."
        Application.DoEvents()
        RaiseEvent neuLaden("perso")

        Labelwo.Text = "importiere die Aufgaben...."
        Application.DoEvents()
        CopyDBTable(altRiR_Datei, "Aufgaben", neue_Datei, "Aufgaben")

        Labelwo.Text = "lade die Aufgaben...."
        Application.DoEvents()
        RaiseEvent neuLaden("aufga")

        Labelwo.Text = "importiere die Objekte...."
        Application.DoEvents()
        CopyDBTable(altRiR_Datei, "Objekte", neue_Datei, "Objekte")

        Labelwo.Text = "lade die Objekte...."
        Application.DoEvents()
        RaiseEvent neuLaden("objekt")

        Labelwo.Text = "importiere die Adressen...."
        Application.DoEvents()
        CopyDBTable(altRiR_Datei, "Adressen", neue_Datei, "Adressen")

        Labelwo.Text = "lade die Adressen...."
        Application.DoEvents()
        RaiseEvent neuLaden("adress")

        Labelwo.Text = "importiere die Einstellungen...."
        Application.DoEvents()

        ' Settings are not copied; they are read straight from the old file by pointing the
        ' adapter's connection at it.
        EinstellungenTableAdapter.Connection.ConnectionString = Provider & altRiR_Datei
        EinstellungenTableAdapter.Fill(ToDataSet.Einstellungen)
        ' The first settings row supplies interval, start, hours and group color, and the second
        ' row's start value is passed as the weekdays parameter, so the table must hold at least
        ' two rows.
        RaiseEvent _einstellungen(EinstellungenBindingSource.Item(0).Item("intervall"), _
        EinstellungenBindingSource.Item(0).Item("start"), _
        EinstellungenBindingSource.Item(0).Item("stunden"), _
        EinstellungenBindingSource.Item(0).Item("groupfarbe"), _
        EinstellungenBindingSource.Item(1).Item("start"))

        RaiseEvent neuLaden("Ansicht")
        Application.DoEvents()

        Labelwo.Text = "importiere Termine...."
        Application.DoEvents()
        altRiR_Import()
    End Sub

    ''' <summary>
    ''' Reads the exported XML into TerminplanerDataSet, converts each row of its first table into
    ''' an Appointment, raises _terminSave for it, then closes and deletes the export file and
    ''' raises neuLaden("Speichern").
    ''' </summary>
    Private Sub altRiR_Import()
        Labelwo.Text = "Lade Ihren Export...."
        Application.DoEvents()
        Dim exportDatei As String = "C:\Temp\exTermine.xml"
        ' FileMode.Open requires the file to exist, which the caller checked; the stream stays
        ' open through the loop and is closed only just before the file is deleted.
        Dim exportStrom As New System.IO.FileStream(exportDatei, FileMode.Open)
        TerminplanerDataSet.ReadXml(exportStrom)

        Anzahl = TerminplanerDataSet.Tables(0).Rows.Count
        Labelwo.Text = "importiere " & Anzahl & " Termine...."
        Application.DoEvents()


        For Each _row As DataRow In TerminplanerDataSet.Tables(0).Rows

            curAppointment = New Appointment(CDate(_row.Item("StartTime")), CDate(_row.Item("EndTime")))
            curAppointment.Subject = CStr(_row.Item("Subject"))
            curAppointment.Location = CStr(_row.Item("Location"))
            curAppointment.AllDayEvent = CBool(_row.Item("AllDay"))
            curAppointment.OwnerKey = CStr(_row.Item("OwnerKey"))


            Try
                ' The Try absorbs a missing column or a value that cannot be compared; a row
                ' marked "kreuz" gets the delete image on its appointment.
                If _row.Item("erledigt") = "kreuz" Then
                    curAppointment.Appearance.Image = My.Resources.delete
                End If
            Catch ex As Exception
            End Try

            If _row.Item("Reminder") = True Then
                curAppointment.Reminder.DisplayIntervalUnits = CInt(_row.Item("DisplayIntervalUnits"))
                curAppointment.Reminder.DisplayInterval = CInt(_row.Item("reminderDisplayInterval"))
                curAppointment.Reminder.Enabled = True
            Else
                curAppointment.Reminder = Nothing
                curAppointment.Reminder.Enabled = False
            End If


            ' Colors are stored as ARGB integers in text; for example "-16777216" gives opaque
            ' black. BackColor and BackColor2 both come from the Backcolor column, so the
            ' appearance shows no gradient.
            curAppointment.BarColor = System.Drawing.Color.FromArgb(CInt(_row.Item("BarColor").ToString))
            curAppointment.Appearance.BackColor = System.Drawing.Color.FromArgb(CInt(_row.Item("Backcolor").ToString))
            curAppointment.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CInt(_row.Item("Backcolor").ToString))
            curAppointment.Appearance.ForeColor = SystemColors.WindowText
            curAppointment.Appearance.BorderColor = System.Drawing.Color.FromArgb(CInt(_row.Item("Bordercolor").ToString))
            curAppointment.Description = CStr(_row.Item("Description"))
            ' DataKey is set to the day before the current date, at midnight.
            curAppointment.DataKey = DateAdd(DateInterval.Day, -1, Now.Date)
            If _row.Item("hatWiederholung") = True Then

                ' If any field fails to convert, the remaining assignments in the With block are
                ' skipped, and the recurrence stays attached with the values set up to that point.
                Try
                    curAppointment.Recurrence = New AppointmentRecurrence
                    ' Set appointment recurrence properties.
                    With curAppointment.Recurrence
                        .RangeLimit = CType(_row.Item("RangeLimit"), RecurrenceRangeLimit)
                        .RangeStartDate = _row.Item("RangeStartDate")
                        .RangeEndDate = _row.Item("RangeEndDate")
                        .PatternFrequency = CType(_row.Item("PatternFrequency"), RecurrencePatternFrequency)
                        .PatternDaysOfWeek = CType(_row.Item("PatternDaysOfWeek"), RecurrencePatternDaysOfWeek)
                        .OccurrenceStartTime = _row.Item("OccurrenceStartTime")

                        ' The stored duration is in minutes; 45 becomes a TimeSpan of 0:45:00.
                        .OccurrenceDuration = TimeSpan.FromMinutes(_row.Item("OccurrenceDuration"))
                        .PatternInterval = CInt(_row.Item("PatternInterval"))
                        .PatternType = CType(_row.Item("PatternType"), RecurrencePatternType)

                        .RangeMaxOccurrences = _row.Item("RangeMaxOccurrences")
                        .PatternDayOfMonth = CInt(_row.Item("PatternDayOfMonth"))
                        .PatternOccurrenceOfDayInMonth = CType(_row.Item("PatternOccurrenceOfDayInMonth"), RecurrencePatternOccurrenceOfDayInMonth)
                        .PatternMonthOfYear = CInt(_row.Item("PatternMonthOfYear"))

                    End With
                Catch ex As Exception
                End Try
            Else
                curAppointment.Recurrence = Nothing
            End If

            ' The appointment is not added to the calendar here; _terminSave subscribers receive
            ' it together with its source row.
            RaiseEvent _terminSave(curAppointment, _row)
            Anzahl -= 1
            Labelwo.Text = "importiere " & Anzahl & " Termine...."
            Application.DoEvents()

        Next


        Labelwo.Text = "speichern der importierten Termine...."
        Application.DoEvents()


        exportStrom.Close()
        ' Deleting the export file after the import means a second run stops at the existence
        ' check in UltraButtonRiRstart_Click.
        IO.File.Delete(exportDatei)
        RaiseEvent neuLaden("Speichern")

        Labelwo.Text = "Fertig!!!!!"
        Application.DoEvents()
        Dim messageBoxInfo As New Infragistics.Win.UltraMessageBox.UltraMessageBoxInfo
        messageBoxInfo.Caption = "Importieren"
        messageBoxInfo.Buttons = MessageBoxButtons.OK
        messageBoxInfo.Header = "Fertig! Jetzt können Sie mit der neuen Version arbeiten."
        messageBoxInfo.TextFormatted = " <span style='font-weight:bold;'> Ihre alte Datenbank wurde komplett in die neue Version importiert. </span>"
        messageBoxInfo.Icon = MessageBoxIcon.Question
        messageBoxInfo.ButtonAlignment = Infragistics.Win.HAlign.Center
        messageBoxInfo.DefaultButton = MessageBoxDefaultButton.Button2
        messageBoxInfo.Style = Infragistics.Win.UltraMessageBox.MessageBoxStyle.Vista
        messageBoxInfo.FooterAppearance.Image = My.Resources.apply
        Dim footer As String = "Starten Sie eventuell den Terminplaner neu!"

        messageBoxInfo.Footer = footer
        Me.UltraMessageBoxManager1.ShowMessageBox(messageBoxInfo)

        Me.Close()

    End Sub

    Private Sub in_Outlook_importieren()


    End Sub

    ''' <summary>
    ''' Replaces a table in the target database with a full copy of the source table. The connection
    ''' is opened on the target, and Jet's bracketed [file].[table] syntax in SELECT INTO reads from
    ''' the source file. It returns True on success and False after showing the error message.
    ''' </summary>
    Public Function CopyDBTable(ByVal SourceDBName As String, _
            ByVal SourceTableName As String, _
            ByVal TargetDBName As String, _
            ByVal TargetTableName As String) As Boolean


        Dim DBConnection As New System.Data.OleDb.OleDbConnection
        DBConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + TargetDBName + ";"

        Try
            DBConnection.Open()

            Dim dbc As New System.Data.OleDb.OleDbCommand
            dbc.Connection = DBConnection

            ' first drop the target table
            dbc.CommandText = "DROP TABLE " + TargetTableName
            ' If the target table does not exist, DROP throws an OleDbException, which is caught
            ' below, so nothing is copied and False is returned.
            dbc.ExecuteNonQuery()

            dbc.CommandText = "SELECT * INTO " + TargetTableName + " FROM " + _
                "[" + SourceDBName + "]." + "[" + SourceTableName + "]"
            dbc.ExecuteNonQuery()

            ' These extra updates run only for a target named Termine; none of the calls in this
            ' class use that name.
            If TargetTableName = "Termine" Then

                dbc.CommandText = "UPDATE Termine SET Termine.numbyte =''"
                dbc.ExecuteNonQuery()

                dbc.CommandText = "UPDATE Termine SET Termine.datakey = " + _
                 System.DateTime.Now.ToLongDateString
                dbc.ExecuteNonQuery()

            End If

        Catch dbExc As System.Data.OleDb.OleDbException

            MessageBox.Show(dbExc.Message, "OleDbException", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Catch exc As Exception

            MessageBox.Show(exc.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Finally
            ' Finally closes the connection on every path, including the Return False branches.
            DBConnection.Close()
        End Try
        DBConnection.Close()
        Return True
    End Function


    ''' <summary>
    ''' Carries the imported settings values as strings: interval, start, hours and group color from
    ''' the first settings row, and weekdays from the second.
    ''' </summary>
    Public Shared Event _einstellungen(intervall As String, start As String, stunden As String, Groupfarbe As String, wochentage As String)
    ''' <summary>
    ''' Hands each appointment built from the export, together with its source DataRow, to
    ''' subscribers, which store it.
    ''' </summary>
    Public Shared Event _terminSave(Term As Appointment, _row As DataRow)

End Class
