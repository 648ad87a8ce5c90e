<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Konvertierer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Konvertierer))
        Me.OpenFileDialogalt = New System.Windows.Forms.OpenFileDialog()
        Me.LabelText = New System.Windows.Forms.Label()
        Me.LabelNeu = New System.Windows.Forms.Label()
        Me.ButtonneueD = New System.Windows.Forms.Button()
        Me.OpenFileDialogNeu = New System.Windows.Forms.OpenFileDialog()
        Me.LabelTop = New System.Windows.Forms.Label()
        Me.ButtonKonvert = New System.Windows.Forms.Button()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.TerminplanerDataSetNeu = New Konverter.TerminplanerDataSetNeu()
        Me.AdressenBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.AdressenTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.AdressenTableAdapter()
        Me.AufgabenBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.AufgabenTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.AufgabenTableAdapter()
        Me.EinstellungenBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.EinstellungenTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.EinstellungenTableAdapter()
        Me.GebuchtalsBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.GebuchtalsTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.GebuchtalsTableAdapter()
        Me.KategorieBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.KategorieTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.KategorieTableAdapter()
        Me.PersonenBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.PersonenTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.PersonenTableAdapter()
        Me.TerminartenBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.TerminartenTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.TerminartenTableAdapter()
        Me.TermineBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.TermineTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.TermineTableAdapter()
        Me.FeiertageBindingNeu = New System.Windows.Forms.BindingSource(Me.components)
        Me.FeiertageTableNeu = New Konverter.TerminplanerDataSetNeuTableAdapters.FeiertageTableAdapter()
        Me.SchedulerDataStorage2 = New DevExpress.XtraScheduler.SchedulerDataStorage(Me.components)
        Me.UltraCalendarInfo1 = New Infragistics.Win.UltraWinSchedule.UltraCalendarInfo(Me.components)
        Me.Labelalt = New System.Windows.Forms.Label()
        Me.ButtonalteD = New System.Windows.Forms.Button()
        Me.TerminplanerDataSet = New Konverter.TerminplanerDataSet()
        Me.AdressenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AdressenTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.AdressenTableAdapter()
        Me.TableAdapterManager = New Konverter.TerminplanerDataSetTableAdapters.TableAdapterManager()
        Me.AufgabenTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.AufgabenTableAdapter()
        Me.EinstellungenTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.EinstellungenTableAdapter()
        Me.GebuchtalsTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.GebuchtalsTableAdapter()
        Me.KategorieTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.KategorieTableAdapter()
        Me.PersonenTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.PersonenTableAdapter()
        Me.TerminartenTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.TerminartenTableAdapter()
        Me.TermineTableAdapter = New Konverter.TerminplanerDataSetTableAdapters.TermineTableAdapter()
        Me.AufgabenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EinstellungenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GebuchtalsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.KategorieBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PersonenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TerminartenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TermineBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FeiertageBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.TerminplanerDataSetNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdressenBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AufgabenBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EinstellungenBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GebuchtalsBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KategorieBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PersonenBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TerminartenBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TermineBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FeiertageBindingNeu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerDataStorage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TerminplanerDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdressenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AufgabenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EinstellungenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GebuchtalsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KategorieBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PersonenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TerminartenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TermineBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FeiertageBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialogalt
        '
        Me.OpenFileDialogalt.FileName = "Terminplaner.dornerio"
        Me.OpenFileDialogalt.Filter = "Terminplaner|*.dornerio"
        Me.OpenFileDialogalt.Title = "alte Datenbank"
        '
        'LabelText
        '
        Me.LabelText.BackColor = System.Drawing.Color.White
        Me.LabelText.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelText.ForeColor = System.Drawing.Color.Red
        Me.LabelText.Location = New System.Drawing.Point(10, 56)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.Size = New System.Drawing.Size(554, 23)
        Me.LabelText.TabIndex = 1
        Me.LabelText.Text = "An Ihrer alten Datenbank werden keine Daten verändert!!"
        Me.LabelText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNeu
        '
        Me.LabelNeu.BackColor = System.Drawing.Color.White
        Me.LabelNeu.Location = New System.Drawing.Point(12, 131)
        Me.LabelNeu.Name = "LabelNeu"
        Me.LabelNeu.Size = New System.Drawing.Size(417, 23)
        Me.LabelNeu.TabIndex = 3
        '
        'ButtonneueD
        '
        Me.ButtonneueD.Location = New System.Drawing.Point(435, 131)
        Me.ButtonneueD.Name = "ButtonneueD"
        Me.ButtonneueD.Size = New System.Drawing.Size(129, 23)
        Me.ButtonneueD.TabIndex = 2
        Me.ButtonneueD.Text = "neue Datenbank - .ri11"
        Me.ButtonneueD.UseVisualStyleBackColor = True
        '
        'OpenFileDialogNeu
        '
        Me.OpenFileDialogNeu.FileName = "Terminplaner.ri11"
        Me.OpenFileDialogNeu.Filter = "Terminplaner|*.ri11"
        Me.OpenFileDialogNeu.Title = "alte Datenbank"
        '
        'LabelTop
        '
        Me.LabelTop.BackColor = System.Drawing.SystemColors.Info
        Me.LabelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTop.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.LabelTop.Location = New System.Drawing.Point(0, 0)
        Me.LabelTop.Name = "LabelTop"
        Me.LabelTop.Size = New System.Drawing.Size(582, 45)
        Me.LabelTop.TabIndex = 4
        Me.LabelTop.Text = "Mit diesem Tool können Sie die Daten aus Ihrem Terminplaner Version 10 in die neue" &
    " Version Terminplaner 11 kopieren." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonKonvert
        '
        Me.ButtonKonvert.Location = New System.Drawing.Point(12, 216)
        Me.ButtonKonvert.Name = "ButtonKonvert"
        Me.ButtonKonvert.Size = New System.Drawing.Size(552, 23)
        Me.ButtonKonvert.TabIndex = 5
        Me.ButtonKonvert.Text = "Kovertierung beginnen"
        Me.ButtonKonvert.UseVisualStyleBackColor = True
        '
        'LabelInfo
        '
        Me.LabelInfo.BackColor = System.Drawing.SystemColors.Info
        Me.LabelInfo.Font = New System.Drawing.Font("Segoe UI", 11.25!)
        Me.LabelInfo.Location = New System.Drawing.Point(22, 157)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(552, 45)
        Me.LabelInfo.TabIndex = 6
        Me.LabelInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TerminplanerDataSetNeu
        '
        Me.TerminplanerDataSetNeu.DataSetName = "TerminplanerDataSetNeu"
        Me.TerminplanerDataSetNeu.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AdressenBindingNeu
        '
        Me.AdressenBindingNeu.DataMember = "Adressen"
        Me.AdressenBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'AdressenTableNeu
        '
        Me.AdressenTableNeu.ClearBeforeFill = True
        '
        'AufgabenBindingNeu
        '
        Me.AufgabenBindingNeu.DataMember = "Aufgaben"
        Me.AufgabenBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'AufgabenTableNeu
        '
        Me.AufgabenTableNeu.ClearBeforeFill = True
        '
        'EinstellungenBindingNeu
        '
        Me.EinstellungenBindingNeu.DataMember = "Einstellungen"
        Me.EinstellungenBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'EinstellungenTableNeu
        '
        Me.EinstellungenTableNeu.ClearBeforeFill = True
        '
        'GebuchtalsBindingNeu
        '
        Me.GebuchtalsBindingNeu.DataMember = "Gebuchtals"
        Me.GebuchtalsBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'GebuchtalsTableNeu
        '
        Me.GebuchtalsTableNeu.ClearBeforeFill = True
        '
        'KategorieBindingNeu
        '
        Me.KategorieBindingNeu.DataMember = "Kategorie"
        Me.KategorieBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'KategorieTableNeu
        '
        Me.KategorieTableNeu.ClearBeforeFill = True
        '
        'PersonenBindingNeu
        '
        Me.PersonenBindingNeu.DataMember = "Personen"
        Me.PersonenBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'PersonenTableNeu
        '
        Me.PersonenTableNeu.ClearBeforeFill = True
        '
        'TerminartenBindingNeu
        '
        Me.TerminartenBindingNeu.DataMember = "Terminarten"
        Me.TerminartenBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'TerminartenTableNeu
        '
        Me.TerminartenTableNeu.ClearBeforeFill = True
        '
        'TermineBindingNeu
        '
        Me.TermineBindingNeu.DataMember = "Termine"
        Me.TermineBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'TermineTableNeu
        '
        Me.TermineTableNeu.ClearBeforeFill = True
        '
        'FeiertageBindingNeu
        '
        Me.FeiertageBindingNeu.DataMember = "Feiertage"
        Me.FeiertageBindingNeu.DataSource = Me.TerminplanerDataSetNeu
        '
        'FeiertageTableNeu
        '
        Me.FeiertageTableNeu.ClearBeforeFill = True
        '
        'SchedulerDataStorage2
        '
        Me.SchedulerDataStorage2.AppointmentDependencies.AutoReload = False
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("Datakey", "Datakey"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("Erledigt", "Erledigt"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ETag", "ETag"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("Firma", "Firma"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("GoogleID", "GoogleID"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ResourceIDs", "ResourceIDs"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("Strasse", "Strasse"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("Telefon", "Telefon"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("TerminTyp", "TerminTyp"))
        Me.SchedulerDataStorage2.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("VonAngelegt", "vonAngelegt"))
        Me.SchedulerDataStorage2.Appointments.DataSource = Me.TermineBindingNeu
        Me.SchedulerDataStorage2.Appointments.Mappings.AllDay = "AlleTage"
        Me.SchedulerDataStorage2.Appointments.Mappings.AppointmentId = "Nummer"
        Me.SchedulerDataStorage2.Appointments.Mappings.Description = "Info"
        Me.SchedulerDataStorage2.Appointments.Mappings.End = "Uhrzeitbis"
        Me.SchedulerDataStorage2.Appointments.Mappings.Label = "Terminart"
        Me.SchedulerDataStorage2.Appointments.Mappings.Location = "Ort"
        Me.SchedulerDataStorage2.Appointments.Mappings.RecurrenceInfo = "RecurrenceInfo"
        Me.SchedulerDataStorage2.Appointments.Mappings.ReminderInfo = "ReminderInfo"
        Me.SchedulerDataStorage2.Appointments.Mappings.ResourceId = "Wer"
        Me.SchedulerDataStorage2.Appointments.Mappings.Start = "Uhrzeitvon"
        Me.SchedulerDataStorage2.Appointments.Mappings.Status = "TerminStatus"
        Me.SchedulerDataStorage2.Appointments.Mappings.Subject = "Betreff"
        Me.SchedulerDataStorage2.Appointments.Mappings.Type = "EventType"
        Me.SchedulerDataStorage2.EnableTimeZones = False
        Me.SchedulerDataStorage2.Labels.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentLabelCustomFieldMapping("Dauer", "Dauer"))
        Me.SchedulerDataStorage2.Labels.DataSource = Me.TerminartenBindingNeu
        Me.SchedulerDataStorage2.Labels.Mappings.Color = "Color"
        Me.SchedulerDataStorage2.Labels.Mappings.DisplayName = "Art"
        Me.SchedulerDataStorage2.Labels.Mappings.Id = "ID"
        Me.SchedulerDataStorage2.Labels.Mappings.MenuCaption = "Art"
        Me.SchedulerDataStorage2.Resources.ColorSaving = DevExpress.XtraScheduler.DXColorSavingType.ColorString
        Me.SchedulerDataStorage2.Resources.CustomFieldMappings.Add(New DevExpress.XtraScheduler.ResourceCustomFieldMapping("Gesperrt", "gesperrt"))
        Me.SchedulerDataStorage2.Resources.CustomFieldMappings.Add(New DevExpress.XtraScheduler.ResourceCustomFieldMapping("GoogleSyn", "GoogleSyn"))
        Me.SchedulerDataStorage2.Resources.CustomFieldMappings.Add(New DevExpress.XtraScheduler.ResourceCustomFieldMapping("Imurlaupsplaner", "imurlaupsplaner"))
        Me.SchedulerDataStorage2.Resources.CustomFieldMappings.Add(New DevExpress.XtraScheduler.ResourceCustomFieldMapping("Kategorie", "Kategorie"))
        Me.SchedulerDataStorage2.Resources.CustomFieldMappings.Add(New DevExpress.XtraScheduler.ResourceCustomFieldMapping("Sichtbar", "sichtbar"))
        Me.SchedulerDataStorage2.Resources.DataSource = Me.PersonenBindingNeu
        Me.SchedulerDataStorage2.Resources.Mappings.Caption = "Person"
        Me.SchedulerDataStorage2.Resources.Mappings.Color = "Farbe"
        Me.SchedulerDataStorage2.Resources.Mappings.Id = "ID"
        Me.SchedulerDataStorage2.Resources.Mappings.Image = "Foto"
        Me.SchedulerDataStorage2.Resources.Mappings.ParentId = "ID"
        Me.SchedulerDataStorage2.Statuses.DataSource = Me.GebuchtalsBindingNeu
        Me.SchedulerDataStorage2.Statuses.Mappings.Brush = "farbe"
        Me.SchedulerDataStorage2.Statuses.Mappings.DisplayName = "gebucht"
        Me.SchedulerDataStorage2.Statuses.Mappings.Id = "ID"
        Me.SchedulerDataStorage2.Statuses.Mappings.MenuCaption = "gebucht"
        '
        'UltraCalendarInfo1
        '
        Me.UltraCalendarInfo1.AllowRecurringAppointments = True
        Me.UltraCalendarInfo1.DataBindingsForAppointments.AllDayEventMember = "AlleTage"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.AllPropertiesMember = "NumByte"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.DataKeyMember = "Datakey"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.DataMember = ""
        Me.UltraCalendarInfo1.DataBindingsForAppointments.DateTimeFormatInfo = New System.Globalization.CultureInfo("de-DE")
        Me.UltraCalendarInfo1.DataBindingsForAppointments.DescriptionMember = "Info"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.EndDateTimeMember = "Uhrzeitbis"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.OriginalStartDateTimeMember = "Erinnerung"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.OwnerKeyMember = "Wer"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.RecurrenceIdMember = "RecID"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.RecurrenceMember = "RecByte"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.ReminderEnabledMember = "Alarm"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.ReminderIntervalMember = "Alarmint"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.ReminderUnitsMember = "AlarmUni"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.StartDateTimeMember = "Uhrzeitvon"
        Me.UltraCalendarInfo1.DataBindingsForAppointments.SubjectMember = "Was"
        Me.UltraCalendarInfo1.DataBindingsForNotes.AllPropertiesMember = "Alles"
        Me.UltraCalendarInfo1.DataBindingsForNotes.DataKeyMember = "ID"
        Me.UltraCalendarInfo1.DataBindingsForNotes.DataMember = ""
        Me.UltraCalendarInfo1.DataBindingsForNotes.DateMember = "Date"
        Me.UltraCalendarInfo1.DataBindingsForNotes.DateTimeFormatInfo = New System.Globalization.CultureInfo("de-DE")
        Me.UltraCalendarInfo1.DataBindingsForNotes.DescriptionMember = "Notiz"
        Me.UltraCalendarInfo1.DataBindingsForNotes.OwnerKeyMember = "Owner"
        Me.UltraCalendarInfo1.DataBindingsForOwners.AllPropertiesMember = "Allander"
        Me.UltraCalendarInfo1.DataBindingsForOwners.DataMember = ""
        Me.UltraCalendarInfo1.DataBindingsForOwners.EmailAddressMember = "E-Mail"
        Me.UltraCalendarInfo1.DataBindingsForOwners.KeyMember = "Key"
        Me.UltraCalendarInfo1.DataBindingsForOwners.NameMember = "Person"
        Me.UltraCalendarInfo1.DataBindingsForOwners.VisibleMember = "sichtbar"
        Me.UltraCalendarInfo1.FirstDayOfWeek = Infragistics.Win.UltraWinSchedule.FirstDayOfWeek.Monday
        Me.UltraCalendarInfo1.MaxAlternateSelectedDays = 7
        Me.UltraCalendarInfo1.MaxSelectedDays = 7
        Me.UltraCalendarInfo1.ReminderImage = CType(resources.GetObject("UltraCalendarInfo1.ReminderImage"), System.Drawing.Image)
        Me.UltraCalendarInfo1.SaveSettingsCategories = Infragistics.Win.UltraWinSchedule.CalendarInfoCategories.None
        Me.UltraCalendarInfo1.SettingsKey = "MDIForm.UltraCalendarInfo1"
        '
        'Labelalt
        '
        Me.Labelalt.BackColor = System.Drawing.Color.White
        Me.Labelalt.Location = New System.Drawing.Point(12, 95)
        Me.Labelalt.Name = "Labelalt"
        Me.Labelalt.Size = New System.Drawing.Size(417, 23)
        Me.Labelalt.TabIndex = 8
        '
        'ButtonalteD
        '
        Me.ButtonalteD.Location = New System.Drawing.Point(435, 95)
        Me.ButtonalteD.Name = "ButtonalteD"
        Me.ButtonalteD.Size = New System.Drawing.Size(129, 23)
        Me.ButtonalteD.TabIndex = 7
        Me.ButtonalteD.Text = "alte Datenbank - .dornerio"
        Me.ButtonalteD.UseVisualStyleBackColor = True
        '
        'TerminplanerDataSet
        '
        Me.TerminplanerDataSet.DataSetName = "TerminplanerDataSet"
        Me.TerminplanerDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'AdressenBindingSource
        '
        Me.AdressenBindingSource.DataMember = "Adressen"
        Me.AdressenBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'AdressenTableAdapter
        '
        Me.AdressenTableAdapter.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.AdressenTableAdapter = Me.AdressenTableAdapter
        Me.TableAdapterManager.AufgabenTableAdapter = Me.AufgabenTableAdapter
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.EinstellungenTableAdapter = Me.EinstellungenTableAdapter
        Me.TableAdapterManager.GebuchtalsTableAdapter = Me.GebuchtalsTableAdapter
        Me.TableAdapterManager.KategorieTableAdapter = Me.KategorieTableAdapter
        Me.TableAdapterManager.PersonenTableAdapter = Me.PersonenTableAdapter
        Me.TableAdapterManager.TerminartenTableAdapter = Me.TerminartenTableAdapter
        Me.TableAdapterManager.TermineTableAdapter = Me.TermineTableAdapter
        Me.TableAdapterManager.UpdateOrder = Konverter.TerminplanerDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        '
        'AufgabenTableAdapter
        '
        Me.AufgabenTableAdapter.ClearBeforeFill = True
        '
        'EinstellungenTableAdapter
        '
        Me.EinstellungenTableAdapter.ClearBeforeFill = True
        '
        'GebuchtalsTableAdapter
        '
        Me.GebuchtalsTableAdapter.ClearBeforeFill = True
        '
        'KategorieTableAdapter
        '
        Me.KategorieTableAdapter.ClearBeforeFill = True
        '
        'PersonenTableAdapter
        '
        Me.PersonenTableAdapter.ClearBeforeFill = True
        '
        'TerminartenTableAdapter
        '
        Me.TerminartenTableAdapter.ClearBeforeFill = True
        '
        'TermineTableAdapter
        '
        Me.TermineTableAdapter.ClearBeforeFill = True
        '
        'AufgabenBindingSource
        '
        Me.AufgabenBindingSource.DataMember = "Aufgaben"
        Me.AufgabenBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'EinstellungenBindingSource
        '
        Me.EinstellungenBindingSource.DataMember = "Einstellungen"
        Me.EinstellungenBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'GebuchtalsBindingSource
        '
        Me.GebuchtalsBindingSource.DataMember = "Gebuchtals"
        Me.GebuchtalsBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'KategorieBindingSource
        '
        Me.KategorieBindingSource.DataMember = "Kategorie"
        Me.KategorieBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'PersonenBindingSource
        '
        Me.PersonenBindingSource.DataMember = "Personen"
        Me.PersonenBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'TerminartenBindingSource
        '
        Me.TerminartenBindingSource.DataMember = "Terminarten"
        Me.TerminartenBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'TermineBindingSource
        '
        Me.TermineBindingSource.DataMember = "Termine"
        Me.TermineBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'FeiertageBindingSource
        '
        Me.FeiertageBindingSource.DataMember = "Feiertage"
        Me.FeiertageBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'Konvertierer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 254)
        Me.Controls.Add(Me.Labelalt)
        Me.Controls.Add(Me.ButtonalteD)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.ButtonKonvert)
        Me.Controls.Add(Me.LabelTop)
        Me.Controls.Add(Me.LabelNeu)
        Me.Controls.Add(Me.ButtonneueD)
        Me.Controls.Add(Me.LabelText)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "Konvertierer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Terminplaner Datenkonvertierer"
        Me.TopMost = True
        CType(Me.TerminplanerDataSetNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdressenBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AufgabenBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EinstellungenBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GebuchtalsBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KategorieBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PersonenBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TerminartenBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TermineBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FeiertageBindingNeu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerDataStorage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TerminplanerDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdressenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AufgabenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EinstellungenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GebuchtalsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KategorieBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PersonenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TerminartenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TermineBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FeiertageBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialogalt As OpenFileDialog
    Friend WithEvents LabelText As Label
    Friend WithEvents LabelNeu As Label
    Friend WithEvents ButtonneueD As Button
    Friend WithEvents OpenFileDialogNeu As OpenFileDialog
    Friend WithEvents LabelTop As Label
    Friend WithEvents ButtonKonvert As Button
    Friend WithEvents LabelInfo As Label
    Friend WithEvents TerminplanerDataSetNeu As TerminplanerDataSetNeu
    Friend WithEvents AdressenBindingNeu As BindingSource
    Friend WithEvents AdressenTableNeu As TerminplanerDataSetNeuTableAdapters.AdressenTableAdapter
    Friend WithEvents AufgabenBindingNeu As BindingSource
    Friend WithEvents AufgabenTableNeu As TerminplanerDataSetNeuTableAdapters.AufgabenTableAdapter
    Friend WithEvents EinstellungenTableNeu As TerminplanerDataSetNeuTableAdapters.EinstellungenTableAdapter
    Friend WithEvents EinstellungenBindingNeu As BindingSource
    Friend WithEvents GebuchtalsBindingNeu As BindingSource
    Friend WithEvents GebuchtalsTableNeu As TerminplanerDataSetNeuTableAdapters.GebuchtalsTableAdapter
    Friend WithEvents KategorieBindingNeu As BindingSource
    Friend WithEvents KategorieTableNeu As TerminplanerDataSetNeuTableAdapters.KategorieTableAdapter
    Friend WithEvents PersonenBindingNeu As BindingSource
    Friend WithEvents PersonenTableNeu As TerminplanerDataSetNeuTableAdapters.PersonenTableAdapter
    Friend WithEvents TerminartenBindingNeu As BindingSource
    Friend WithEvents TerminartenTableNeu As TerminplanerDataSetNeuTableAdapters.TerminartenTableAdapter
    Friend WithEvents TermineBindingNeu As BindingSource
    Friend WithEvents TermineTableNeu As TerminplanerDataSetNeuTableAdapters.TermineTableAdapter
    Friend WithEvents FeiertageBindingNeu As BindingSource
    Friend WithEvents FeiertageTableNeu As TerminplanerDataSetNeuTableAdapters.FeiertageTableAdapter
    Friend WithEvents TerminplanerDataSet As TerminplanerDataSet
    Friend WithEvents AdressenBindingSource As BindingSource
    Friend WithEvents AdressenTableAdapter As TerminplanerDataSetTableAdapters.AdressenTableAdapter
    Friend WithEvents TableAdapterManager As TerminplanerDataSetTableAdapters.TableAdapterManager
    Friend WithEvents AufgabenTableAdapter As TerminplanerDataSetTableAdapters.AufgabenTableAdapter
    Friend WithEvents AufgabenBindingSource As BindingSource
    Friend WithEvents EinstellungenTableAdapter As TerminplanerDataSetTableAdapters.EinstellungenTableAdapter
    Friend WithEvents EinstellungenBindingSource As BindingSource
    Friend WithEvents GebuchtalsTableAdapter As TerminplanerDataSetTableAdapters.GebuchtalsTableAdapter
    Friend WithEvents GebuchtalsBindingSource As BindingSource
    Friend WithEvents KategorieTableAdapter As TerminplanerDataSetTableAdapters.KategorieTableAdapter
    Friend WithEvents KategorieBindingSource As BindingSource
    Friend WithEvents PersonenTableAdapter As TerminplanerDataSetTableAdapters.PersonenTableAdapter
    Friend WithEvents PersonenBindingSource As BindingSource
    Friend WithEvents TerminartenTableAdapter As TerminplanerDataSetTableAdapters.TerminartenTableAdapter
    Friend WithEvents TerminartenBindingSource As BindingSource
    Friend WithEvents TermineTableAdapter As TerminplanerDataSetTableAdapters.TermineTableAdapter
    Friend WithEvents TermineBindingSource As BindingSource
    Public WithEvents SchedulerDataStorage2 As DevExpress.XtraScheduler.SchedulerDataStorage
    Friend WithEvents UltraCalendarInfo1 As Infragistics.Win.UltraWinSchedule.UltraCalendarInfo
    Friend WithEvents Labelalt As Label
    Friend WithEvents ButtonalteD As Button
    Friend WithEvents FeiertageBindingSource As BindingSource
End Class
