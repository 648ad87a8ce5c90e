<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Import
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Import))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelImport = New System.Windows.Forms.Label()
        Me.UltraButtonOutlook = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButtonICS = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButton3 = New Infragistics.Win.Misc.UltraButton()
        Me.UltraButtonRiR = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBoxOutlook = New System.Windows.Forms.GroupBox()
        Me.UltraButtonStart = New Infragistics.Win.Misc.UltraButton()
        Me.UltraComboWer = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelAuswahl = New System.Windows.Forms.Label()
        Me.ButtonAuswahl = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBoxICS = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UltraButtonStartICS = New Infragistics.Win.Misc.UltraButton()
        Me.UltraComboWer1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelICS = New System.Windows.Forms.Label()
        Me.UltraButtonAuswahlICS = New Infragistics.Win.Misc.UltraButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OpenFileDialogICS = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBoxaltRiR = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Labelwo = New System.Windows.Forms.Label()
        Me.UltraButtonRiRstart = New Infragistics.Win.Misc.UltraButton()
        Me.LabelaltRiR = New System.Windows.Forms.Label()
        Me.Ultraalterir = New Infragistics.Win.Misc.UltraButton()
        Me.Labelanzeige = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OpenFileDialogRiR = New System.Windows.Forms.OpenFileDialog()
        Me.ToDataSet = New Importieren.ToDataSet()
        Me.EinstellungenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EinstellungenTableAdapter = New Importieren.ToDataSetTableAdapters.EinstellungenTableAdapter()
        Me.TerminplanerDataSet = New Importieren.TerminplanerDataSet()
        Me.UltraMessageBoxManager1 = New Infragistics.Win.UltraMessageBox.UltraMessageBoxManager(Me.components)
        Me.GroupBoxOutlook.SuspendLayout()
        CType(Me.UltraComboWer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxICS.SuspendLayout()
        CType(Me.UltraComboWer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxaltRiR.SuspendLayout()
        CType(Me.ToDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EinstellungenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TerminplanerDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(283, 28)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "wählen Sie hier den Kalender aus"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelImport
        '
        Me.LabelImport.Location = New System.Drawing.Point(8, 249)
        Me.LabelImport.Name = "LabelImport"
        Me.LabelImport.Size = New System.Drawing.Size(281, 28)
        Me.LabelImport.TabIndex = 2
        Me.LabelImport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraButtonOutlook
        '
        Me.UltraButtonOutlook.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButtonOutlook.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButtonOutlook.Location = New System.Drawing.Point(22, 11)
        Me.UltraButtonOutlook.Name = "UltraButtonOutlook"
        Me.UltraButtonOutlook.Size = New System.Drawing.Size(254, 42)
        Me.UltraButtonOutlook.TabIndex = 3
        Me.UltraButtonOutlook.Text = "aus Outlook importieren"
        '
        'UltraButtonICS
        '
        Me.UltraButtonICS.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButtonICS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButtonICS.Location = New System.Drawing.Point(22, 68)
        Me.UltraButtonICS.Name = "UltraButtonICS"
        Me.UltraButtonICS.Size = New System.Drawing.Size(254, 42)
        Me.UltraButtonICS.TabIndex = 4
        Me.UltraButtonICS.Text = "aus '*.ics'-Datei importieren"
        '
        'UltraButton3
        '
        Me.UltraButton3.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButton3.Location = New System.Drawing.Point(22, 322)
        Me.UltraButton3.Name = "UltraButton3"
        Me.UltraButton3.Size = New System.Drawing.Size(254, 42)
        Me.UltraButton3.TabIndex = 5
        Me.UltraButton3.Text = "Schliessen"
        '
        'UltraButtonRiR
        '
        Me.UltraButtonRiR.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButtonRiR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButtonRiR.Location = New System.Drawing.Point(22, 132)
        Me.UltraButtonRiR.Name = "UltraButtonRiR"
        Me.UltraButtonRiR.Size = New System.Drawing.Size(254, 42)
        Me.UltraButtonRiR.TabIndex = 6
        Me.UltraButtonRiR.Text = "aus einer älteren RiRo-Datei importieren (Version 9.x)"
        '
        'GroupBoxOutlook
        '
        Me.GroupBoxOutlook.Controls.Add(Me.UltraButtonStart)
        Me.GroupBoxOutlook.Controls.Add(Me.UltraComboWer)
        Me.GroupBoxOutlook.Controls.Add(Me.Label3)
        Me.GroupBoxOutlook.Controls.Add(Me.LabelAuswahl)
        Me.GroupBoxOutlook.Controls.Add(Me.ButtonAuswahl)
        Me.GroupBoxOutlook.Controls.Add(Me.LabelImport)
        Me.GroupBoxOutlook.Controls.Add(Me.Label1)
        Me.GroupBoxOutlook.Location = New System.Drawing.Point(394, 11)
        Me.GroupBoxOutlook.Name = "GroupBoxOutlook"
        Me.GroupBoxOutlook.Size = New System.Drawing.Size(298, 289)
        Me.GroupBoxOutlook.TabIndex = 7
        Me.GroupBoxOutlook.TabStop = False
        Me.GroupBoxOutlook.Text = "aus Outlook importieren"
        '
        'UltraButtonStart
        '
        Me.UltraButtonStart.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButtonStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButtonStart.Location = New System.Drawing.Point(10, 204)
        Me.UltraButtonStart.Name = "UltraButtonStart"
        Me.UltraButtonStart.Size = New System.Drawing.Size(278, 42)
        Me.UltraButtonStart.TabIndex = 11
        Me.UltraButtonStart.Text = "Import starten"
        '
        'UltraComboWer
        '
        Me.UltraComboWer.AutoSize = False
        Me.UltraComboWer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.UltraComboWer.Location = New System.Drawing.Point(10, 162)
        Me.UltraComboWer.MaxDropDownItems = 11
        Me.UltraComboWer.Name = "UltraComboWer"
        Me.UltraComboWer.Size = New System.Drawing.Size(278, 21)
        Me.UltraComboWer.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.Location = New System.Drawing.Point(8, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(283, 39)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "für welchen Teilnehmer wollen Sie die Termine importieren?"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAuswahl
        '
        Me.LabelAuswahl.BackColor = System.Drawing.Color.White
        Me.LabelAuswahl.Location = New System.Drawing.Point(6, 70)
        Me.LabelAuswahl.Name = "LabelAuswahl"
        Me.LabelAuswahl.Size = New System.Drawing.Size(214, 23)
        Me.LabelAuswahl.TabIndex = 8
        '
        'ButtonAuswahl
        '
        Me.ButtonAuswahl.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.ButtonAuswahl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonAuswahl.Location = New System.Drawing.Point(226, 71)
        Me.ButtonAuswahl.Name = "ButtonAuswahl"
        Me.ButtonAuswahl.Size = New System.Drawing.Size(63, 22)
        Me.ButtonAuswahl.TabIndex = 4
        Me.ButtonAuswahl.Text = "..."
        '
        'GroupBoxICS
        '
        Me.GroupBoxICS.Controls.Add(Me.Label4)
        Me.GroupBoxICS.Controls.Add(Me.UltraButtonStartICS)
        Me.GroupBoxICS.Controls.Add(Me.UltraComboWer1)
        Me.GroupBoxICS.Controls.Add(Me.Label2)
        Me.GroupBoxICS.Controls.Add(Me.LabelICS)
        Me.GroupBoxICS.Controls.Add(Me.UltraButtonAuswahlICS)
        Me.GroupBoxICS.Controls.Add(Me.Label5)
        Me.GroupBoxICS.Controls.Add(Me.Label6)
        Me.GroupBoxICS.Location = New System.Drawing.Point(706, 11)
        Me.GroupBoxICS.Name = "GroupBoxICS"
        Me.GroupBoxICS.Size = New System.Drawing.Size(298, 289)
        Me.GroupBoxICS.TabIndex = 8
        Me.GroupBoxICS.TabStop = False
        Me.GroupBoxICS.Text = "aus '*.ics'-Datei importieren"
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(292, 270)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UltraButtonStartICS
        '
        Me.UltraButtonStartICS.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButtonStartICS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButtonStartICS.Location = New System.Drawing.Point(10, 204)
        Me.UltraButtonStartICS.Name = "UltraButtonStartICS"
        Me.UltraButtonStartICS.Size = New System.Drawing.Size(278, 42)
        Me.UltraButtonStartICS.TabIndex = 11
        Me.UltraButtonStartICS.Text = "Import starten"
        Me.UltraButtonStartICS.Visible = False
        '
        'UltraComboWer1
        '
        Me.UltraComboWer1.AutoSize = False
        Me.UltraComboWer1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.UltraComboWer1.Location = New System.Drawing.Point(10, 162)
        Me.UltraComboWer1.MaxDropDownItems = 11
        Me.UltraComboWer1.Name = "UltraComboWer1"
        Me.UltraComboWer1.Size = New System.Drawing.Size(278, 21)
        Me.UltraComboWer1.TabIndex = 10
        Me.UltraComboWer1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Location = New System.Drawing.Point(8, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(283, 39)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "für welchen Teilnehmer wollen Sie die Termine importieren?"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'LabelICS
        '
        Me.LabelICS.BackColor = System.Drawing.Color.White
        Me.LabelICS.Location = New System.Drawing.Point(6, 70)
        Me.LabelICS.Name = "LabelICS"
        Me.LabelICS.Size = New System.Drawing.Size(214, 23)
        Me.LabelICS.TabIndex = 8
        Me.LabelICS.Visible = False
        '
        'UltraButtonAuswahlICS
        '
        Me.UltraButtonAuswahlICS.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButtonAuswahlICS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButtonAuswahlICS.Location = New System.Drawing.Point(226, 71)
        Me.UltraButtonAuswahlICS.Name = "UltraButtonAuswahlICS"
        Me.UltraButtonAuswahlICS.Size = New System.Drawing.Size(63, 22)
        Me.UltraButtonAuswahlICS.TabIndex = 4
        Me.UltraButtonAuswahlICS.Text = "..."
        Me.UltraButtonAuswahlICS.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 249)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(281, 28)
        Me.Label5.TabIndex = 2
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Info
        Me.Label6.Location = New System.Drawing.Point(6, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(283, 28)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "wählen Sie '*.ics'-Datei aus"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Visible = False
        '
        'OpenFileDialogICS
        '
        Me.OpenFileDialogICS.FileName = "*.ics"
        Me.OpenFileDialogICS.Filter = "*.*|*.ics"
        Me.OpenFileDialogICS.Title = "wählen Sie die ICS-Datei aus"
        '
        'GroupBoxaltRiR
        '
        Me.GroupBoxaltRiR.Controls.Add(Me.Label7)
        Me.GroupBoxaltRiR.Controls.Add(Me.Labelwo)
        Me.GroupBoxaltRiR.Controls.Add(Me.UltraButtonRiRstart)
        Me.GroupBoxaltRiR.Controls.Add(Me.LabelaltRiR)
        Me.GroupBoxaltRiR.Controls.Add(Me.Ultraalterir)
        Me.GroupBoxaltRiR.Controls.Add(Me.Labelanzeige)
        Me.GroupBoxaltRiR.Controls.Add(Me.Label10)
        Me.GroupBoxaltRiR.Location = New System.Drawing.Point(1039, 11)
        Me.GroupBoxaltRiR.Name = "GroupBoxaltRiR"
        Me.GroupBoxaltRiR.Size = New System.Drawing.Size(298, 289)
        Me.GroupBoxaltRiR.TabIndex = 9
        Me.GroupBoxaltRiR.TabStop = False
        Me.GroupBoxaltRiR.Text = "aus älteren Terminplanerdatei"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Info
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(283, 71)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "es werden alle Daten aus Ihrer alten Datenbank importiert!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dies kann je na" & _
    "ch Anzahl der Termine etwas dauern!"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelwo
        '
        Me.Labelwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labelwo.Location = New System.Drawing.Point(6, 96)
        Me.Labelwo.Name = "Labelwo"
        Me.Labelwo.Size = New System.Drawing.Size(281, 28)
        Me.Labelwo.TabIndex = 12
        Me.Labelwo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UltraButtonRiRstart
        '
        Me.UltraButtonRiRstart.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.UltraButtonRiRstart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UltraButtonRiRstart.Enabled = False
        Me.UltraButtonRiRstart.Location = New System.Drawing.Point(10, 204)
        Me.UltraButtonRiRstart.Name = "UltraButtonRiRstart"
        Me.UltraButtonRiRstart.Size = New System.Drawing.Size(278, 42)
        Me.UltraButtonRiRstart.TabIndex = 11
        Me.UltraButtonRiRstart.Text = "Import starten"
        '
        'LabelaltRiR
        '
        Me.LabelaltRiR.BackColor = System.Drawing.Color.White
        Me.LabelaltRiR.Location = New System.Drawing.Point(6, 70)
        Me.LabelaltRiR.Name = "LabelaltRiR"
        Me.LabelaltRiR.Size = New System.Drawing.Size(214, 23)
        Me.LabelaltRiR.TabIndex = 8
        '
        'Ultraalterir
        '
        Me.Ultraalterir.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2010Button
        Me.Ultraalterir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ultraalterir.Location = New System.Drawing.Point(226, 71)
        Me.Ultraalterir.Name = "Ultraalterir"
        Me.Ultraalterir.Size = New System.Drawing.Size(63, 22)
        Me.Ultraalterir.TabIndex = 4
        Me.Ultraalterir.Text = "..."
        '
        'Labelanzeige
        '
        Me.Labelanzeige.Location = New System.Drawing.Point(8, 249)
        Me.Labelanzeige.Name = "Labelanzeige"
        Me.Labelanzeige.Size = New System.Drawing.Size(281, 28)
        Me.Labelanzeige.TabIndex = 2
        Me.Labelanzeige.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Info
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(283, 28)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "wählen Sie hier die Terminplaner.rir aus"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialogRiR
        '
        Me.OpenFileDialogRiR.FileName = "*.rir"
        Me.OpenFileDialogRiR.Filter = "*.*|*.rir"
        Me.OpenFileDialogRiR.Title = "wählen Sie die RiR-Datei aus"
        '
        'ToDataSet
        '
        Me.ToDataSet.DataSetName = "ToDataSet"
        Me.ToDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'EinstellungenBindingSource
        '
        Me.EinstellungenBindingSource.DataMember = "Einstellungen"
        Me.EinstellungenBindingSource.DataSource = Me.ToDataSet
        '
        'EinstellungenTableAdapter
        '
        Me.EinstellungenTableAdapter.ClearBeforeFill = True
        '
        'TerminplanerDataSet
        '
        Me.TerminplanerDataSet.DataSetName = "TerminplanerDataSet"
        Me.TerminplanerDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraMessageBoxManager1
        '
        Me.UltraMessageBoxManager1.ContainingControl = Me
        '
        'Import
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(315, 490)
        Me.Controls.Add(Me.GroupBoxaltRiR)
        Me.Controls.Add(Me.GroupBoxICS)
        Me.Controls.Add(Me.GroupBoxOutlook)
        Me.Controls.Add(Me.UltraButtonRiR)
        Me.Controls.Add(Me.UltraButton3)
        Me.Controls.Add(Me.UltraButtonICS)
        Me.Controls.Add(Me.UltraButtonOutlook)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Import"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import"
        Me.GroupBoxOutlook.ResumeLayout(False)
        CType(Me.UltraComboWer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxICS.ResumeLayout(False)
        CType(Me.UltraComboWer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxaltRiR.ResumeLayout(False)
        CType(Me.ToDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EinstellungenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TerminplanerDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelImport As System.Windows.Forms.Label
    Friend WithEvents UltraButtonOutlook As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButtonICS As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButtonRiR As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBoxOutlook As System.Windows.Forms.GroupBox
    Friend WithEvents LabelAuswahl As System.Windows.Forms.Label
    Friend WithEvents ButtonAuswahl As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UltraComboWer As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraButtonStart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBoxICS As System.Windows.Forms.GroupBox
    Friend WithEvents UltraButtonStartICS As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraComboWer1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelICS As System.Windows.Forms.Label
    Friend WithEvents UltraButtonAuswahlICS As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialogICS As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxaltRiR As System.Windows.Forms.GroupBox
    Friend WithEvents UltraButtonRiRstart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents LabelaltRiR As System.Windows.Forms.Label
    Friend WithEvents Ultraalterir As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Labelanzeige As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialogRiR As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Labelwo As System.Windows.Forms.Label
    Friend WithEvents ToDataSet As Importieren.ToDataSet
    Friend WithEvents EinstellungenBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents EinstellungenTableAdapter As Importieren.ToDataSetTableAdapters.EinstellungenTableAdapter
    Friend WithEvents EinstellungenBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EinstellungenBindingNavigatorSaveItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents TerminplanerDataSet As Importieren.TerminplanerDataSet
    Friend WithEvents UltraMessageBoxManager1 As Infragistics.Win.UltraMessageBox.UltraMessageBoxManager
End Class
