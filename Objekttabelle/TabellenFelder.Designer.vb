<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabellenFelder
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Felder", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Feldname")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("FeldTyp", -1, 350655110)
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Beschriftung1")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Beschriftung2")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("textausrichtung", -1, 39774110)
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("anzeigen")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("anzeigen1")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("edit")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("aktiv", 0)
        Dim ActiveAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("aktiv")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("löschen", 1)
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("löschen")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OK", 2)
        Dim CellButtonAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("OK")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("speichern", 3)
        Dim CellButtonAppearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance("Speichern")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueList1 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(39774110)
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueList2 As Infragistics.Win.ValueList = New Infragistics.Win.ValueList(350655110)
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabellenFelder))
        Me.FeldGrid = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.DataSet1 = New System.Data.DataSet()
        Me.FeldTabelle = New System.Data.DataTable()
        Me.Feldname = New System.Data.DataColumn()
        Me.FeldTyp = New System.Data.DataColumn()
        Me.Beschriftung1 = New System.Data.DataColumn()
        Me.Beschriftung2 = New System.Data.DataColumn()
        Me.Textausrichtung = New System.Data.DataColumn()
        Me.anzeigen = New System.Data.DataColumn()
        Me.anzeigen1 = New System.Data.DataColumn()
        Me.edit = New System.Data.DataColumn()
        Me.TerminplanerDataSet = New Objekttabelle.TerminplanerDataSet()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UltraMessageBoxManager1 = New Infragistics.Win.UltraMessageBox.UltraMessageBoxManager(Me.components)
        Me.EinstellungenBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.EinstellungenTableAdapter = New Objekttabelle.TerminplanerDataSetTableAdapters.EinstellungenTableAdapter()
        Me.LabelMeldung = New System.Windows.Forms.Label()
        Me.TabelleTermin = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.TabelleObjekte = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UltraGridObj1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        CType(Me.FeldGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FeldTabelle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TerminplanerDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EinstellungenBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabelleTermin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabelleObjekte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UltraGridObj1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FeldGrid
        '
        Me.FeldGrid.DataSource = Me.DataSet1
        Me.FeldGrid.DisplayLayout.AddNewBox.Hidden = False
        Me.FeldGrid.DisplayLayout.AddNewBox.Prompt = "Feld ..."
        Appearance1.BackColor = System.Drawing.Color.WhiteSmoke
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackHatchStyle = Infragistics.Win.BackHatchStyle.LightHorizontal
        Me.FeldGrid.DisplayLayout.Appearance = Appearance1
        UltraGridBand1.AddButtonCaption = "neues Feld anlegen"
        UltraGridBand1.AddButtonToolTipText = "klicken Sie hier um ein neues Feld nach Ihren Wünschen anzulegen."
        UltraGridBand1.ColHeaderLines = 2
        UltraGridColumn1.Header.Editor = Nothing
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.Editor = Nothing
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        UltraGridColumn3.Header.Editor = Nothing
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.Editor = Nothing
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn5.Header.Editor = Nothing
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        UltraGridColumn6.Header.Caption = "In Objekttabelle" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen"
        UltraGridColumn6.Header.Editor = Nothing
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn7.Header.Caption = "In Wartungstermine" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen"
        UltraGridColumn7.Header.Editor = Nothing
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn8.Header.Editor = Nothing
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Hidden = True
        UltraGridColumn9.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        ActiveAppearance1.Cursor = System.Windows.Forms.Cursors.Hand
        ActiveAppearance1.Image = My.Resources.Resources._126_Edit_16x16_72
        ActiveAppearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn9.CellButtonAppearance = ActiveAppearance1
        UltraGridColumn9.Header.Caption = ""
        UltraGridColumn9.Header.Editor = Nothing
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn9.MinWidth = 20
        UltraGridColumn9.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        UltraGridColumn9.Width = 30
        UltraGridColumn10.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        Appearance4.Cursor = System.Windows.Forms.Cursors.Hand
        Appearance4.Image = My.Resources.Resources.delete
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Center
        UltraGridColumn10.CellButtonAppearance = Appearance4
        UltraGridColumn10.Header.Caption = ""
        UltraGridColumn10.Header.Editor = Nothing
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.MinWidth = 20
        UltraGridColumn10.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        UltraGridColumn10.Width = 30
        UltraGridColumn11.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        CellButtonAppearance1.Cursor = System.Windows.Forms.Cursors.Hand
        CellButtonAppearance1.Image = My.Resources.Resources.button_ok
        CellButtonAppearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        CellButtonAppearance1.TextHAlignAsString = "Center"
        CellButtonAppearance1.TextVAlignAsString = "Middle"
        UltraGridColumn11.CellButtonAppearance = CellButtonAppearance1
        UltraGridColumn11.Header.Caption = ""
        UltraGridColumn11.Header.Editor = Nothing
        UltraGridColumn11.Header.VisiblePosition = 10
        UltraGridColumn11.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        UltraGridColumn11.Width = 30
        UltraGridColumn12.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.OnRowActivate
        CellButtonAppearance2.Cursor = System.Windows.Forms.Cursors.Hand
        CellButtonAppearance2.FontData.BoldAsString = "True"
        CellButtonAppearance2.ForeColor = System.Drawing.Color.Red
        CellButtonAppearance2.Image = My.Resources.Resources.button_ok
        CellButtonAppearance2.ImageHAlign = Infragistics.Win.HAlign.Left
        CellButtonAppearance2.TextHAlignAsString = "Right"
        UltraGridColumn12.CellButtonAppearance = CellButtonAppearance2
        UltraGridColumn12.Header.Caption = ""
        UltraGridColumn12.Header.Editor = Nothing
        UltraGridColumn12.Header.VisiblePosition = 11
        UltraGridColumn12.Hidden = True
        UltraGridColumn12.NullText = ""
        UltraGridColumn12.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        UltraGridColumn12.Width = 80
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn12})
        Me.FeldGrid.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.FeldGrid.DisplayLayout.GroupByBox.Hidden = True
        Me.FeldGrid.DisplayLayout.InterBandSpacing = 10
        Me.FeldGrid.DisplayLayout.MaxColScrollRegions = 1
        Me.FeldGrid.DisplayLayout.MaxRowScrollRegions = 1
        Me.FeldGrid.DisplayLayout.Override.BorderStyleHeader = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.FeldGrid.DisplayLayout.Override.BorderStyleRowSelector = Infragistics.Win.UIElementBorderStyle.InsetSoft
        Appearance2.BackColor = System.Drawing.Color.Transparent
        Me.FeldGrid.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.LightYellow
        Appearance3.BackColor2 = System.Drawing.Color.PaleGoldenrod
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.FeldGrid.DisplayLayout.Override.CellAppearance = Appearance3
        Me.FeldGrid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance5.BackColor = System.Drawing.Color.LimeGreen
        Appearance5.BackColor2 = System.Drawing.Color.DarkGreen
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.FontData.SizeInPoints = 10.0!
        Appearance5.ForeColor = System.Drawing.Color.WhiteSmoke
        Appearance5.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.FeldGrid.DisplayLayout.Override.HeaderAppearance = Appearance5
        Me.FeldGrid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Appearance6.ForeColor = System.Drawing.Color.DarkGreen
        Me.FeldGrid.DisplayLayout.Override.RowSelectorAppearance = Appearance6
        Me.FeldGrid.DisplayLayout.Override.RowSelectorWidth = 25
        Me.FeldGrid.DisplayLayout.Override.RowSpacingAfter = 3
        Me.FeldGrid.DisplayLayout.Override.RowSpacingBefore = 3
        Appearance7.BackColor = System.Drawing.Color.DarkGreen
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.None
        Appearance7.BackHatchStyle = Infragistics.Win.BackHatchStyle.None
        Appearance7.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FeldGrid.DisplayLayout.Override.SelectedRowAppearance = Appearance7
        Me.FeldGrid.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FeldGrid.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.FeldGrid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.FeldGrid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        ValueListItem1.DataValue = "ValueListItem0"
        ValueListItem1.DisplayText = "Links"
        ValueListItem2.DataValue = "ValueListItem2"
        ValueListItem2.DisplayText = "Mitte"
        ValueListItem3.DataValue = "ValueListItem1"
        ValueListItem3.DisplayText = "Rechts"
        ValueList1.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        ValueListItem4.DataValue = "Textfeld"
        ValueListItem4.DisplayText = "Textfeld"
        ValueListItem5.DataValue = "Datum"
        ValueListItem5.DisplayText = "Datum"
        ValueListItem6.DataValue = "Ja/Nein"
        ValueListItem6.DisplayText = "Ja/Nein"
        ValueListItem7.DataValue = "Zahlenfeld"
        ValueListItem7.DisplayText = "Zahlenfeld"
        ValueList2.ValueListItems.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7})
        Me.FeldGrid.DisplayLayout.ValueLists.AddRange(New Infragistics.Win.ValueList() {ValueList1, ValueList2})
        Me.FeldGrid.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.FeldGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FeldGrid.Location = New System.Drawing.Point(3, 425)
        Me.FeldGrid.Name = "FeldGrid"
        Me.FeldGrid.Size = New System.Drawing.Size(1056, 294)
        Me.FeldGrid.TabIndex = 0
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "TabellenFelder"
        Me.DataSet1.Tables.AddRange(New System.Data.DataTable() {Me.FeldTabelle})
        '
        'FeldTabelle
        '
        Me.FeldTabelle.Columns.AddRange(New System.Data.DataColumn() {Me.Feldname, Me.FeldTyp, Me.Beschriftung1, Me.Beschriftung2, Me.Textausrichtung, Me.anzeigen, Me.anzeigen1, Me.edit})
        Me.FeldTabelle.TableName = "Felder"
        '
        'Feldname
        '
        Me.Feldname.ColumnName = "Feldname"
        '
        'FeldTyp
        '
        Me.FeldTyp.Caption = "Feld-Typ"
        Me.FeldTyp.ColumnName = "FeldTyp"
        '
        'Beschriftung1
        '
        Me.Beschriftung1.Caption = "Beschriftung Zeile 1"
        Me.Beschriftung1.ColumnName = "Beschriftung1"
        '
        'Beschriftung2
        '
        Me.Beschriftung2.Caption = "Beschriftung Zeile 2"
        Me.Beschriftung2.ColumnName = "Beschriftung2"
        '
        'Textausrichtung
        '
        Me.Textausrichtung.Caption = "Textausrichtung"
        Me.Textausrichtung.ColumnName = "textausrichtung"
        '
        'anzeigen
        '
        Me.anzeigen.Caption = "In Objekttabelle anzeigen"
        Me.anzeigen.ColumnName = "anzeigen"
        Me.anzeigen.DataType = GetType(Boolean)
        '
        'anzeigen1
        '
        Me.anzeigen1.Caption = "In Wartungstermine anzeigen"
        Me.anzeigen1.ColumnName = "anzeigen1"
        Me.anzeigen1.DataType = GetType(Boolean)
        '
        'edit
        '
        Me.edit.Caption = "edit"
        Me.edit.ColumnName = "edit"
        Me.edit.DataType = GetType(Boolean)
        '
        'TerminplanerDataSet
        '
        Me.TerminplanerDataSet.DataSetName = "TerminplanerDataSet"
        Me.TerminplanerDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 382)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1056, 35)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Tabellen Felder bearbeiten"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1056, 35)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Vorschau fällige Wartungstermine"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1056, 35)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Vorschau Tabelle Objekte"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UltraMessageBoxManager1
        '
        Me.UltraMessageBoxManager1.ContainingControl = Me
        '
        'EinstellungenBindingSource
        '
        Me.EinstellungenBindingSource.DataMember = "Einstellungen"
        Me.EinstellungenBindingSource.DataSource = Me.TerminplanerDataSet
        '
        'EinstellungenTableAdapter
        '
        Me.EinstellungenTableAdapter.ClearBeforeFill = True
        '
        'LabelMeldung
        '
        Me.LabelMeldung.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.LabelMeldung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelMeldung.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMeldung.Location = New System.Drawing.Point(3, 722)
        Me.LabelMeldung.Name = "LabelMeldung"
        Me.LabelMeldung.Size = New System.Drawing.Size(1056, 40)
        Me.LabelMeldung.TabIndex = 0
        Me.LabelMeldung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabelleTermin
        '
        Appearance8.BackColor = System.Drawing.Color.White
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.TabelleTermin.DisplayLayout.Appearance = Appearance8
        Me.TabelleTermin.DisplayLayout.GroupByBox.Hidden = True
        Me.TabelleTermin.DisplayLayout.InterBandSpacing = 10
        Me.TabelleTermin.DisplayLayout.MaxColScrollRegions = 1
        Me.TabelleTermin.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.TabelleTermin.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Me.TabelleTermin.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance16.ForeColor = System.Drawing.Color.Black
        Appearance16.TextHAlignAsString = "Left"
        Appearance16.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.TabelleTermin.DisplayLayout.Override.HeaderAppearance = Appearance16
        Me.TabelleTermin.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance17.BorderColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TabelleTermin.DisplayLayout.Override.RowAppearance = Appearance17
        Appearance22.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
        Appearance22.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.TabelleTermin.DisplayLayout.Override.RowSelectorAppearance = Appearance22
        Me.TabelleTermin.DisplayLayout.Override.RowSelectorWidth = 12
        Me.TabelleTermin.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(199, Byte), Integer))
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18.ForeColor = System.Drawing.Color.Black
        Me.TabelleTermin.DisplayLayout.Override.SelectedRowAppearance = Appearance18
        Me.TabelleTermin.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.TabelleTermin.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.TabelleTermin.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.TabelleTermin.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.TabelleTermin.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.TabelleTermin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabelleTermin.Location = New System.Drawing.Point(3, 259)
        Me.TabelleTermin.Name = "TabelleTermin"
        Me.TabelleTermin.Size = New System.Drawing.Size(1056, 120)
        Me.TabelleTermin.TabIndex = 1
        '
        'TabelleObjekte
        '
        Appearance19.BackColor = System.Drawing.Color.White
        Appearance19.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.TabelleObjekte.DisplayLayout.Appearance = Appearance19
        Me.TabelleObjekte.DisplayLayout.GroupByBox.Hidden = True
        Me.TabelleObjekte.DisplayLayout.InterBandSpacing = 10
        Me.TabelleObjekte.DisplayLayout.MaxColScrollRegions = 1
        Me.TabelleObjekte.DisplayLayout.MaxRowScrollRegions = 1
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Me.TabelleObjekte.DisplayLayout.Override.CardAreaAppearance = Appearance20
        Me.TabelleObjekte.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.ForeColor = System.Drawing.Color.Black
        Appearance10.TextHAlignAsString = "Left"
        Appearance10.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.TabelleObjekte.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.TabelleObjekte.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance11.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.TabelleObjekte.DisplayLayout.Override.RowAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.TabelleObjekte.DisplayLayout.Override.RowSelectorAppearance = Appearance12
        Me.TabelleObjekte.DisplayLayout.Override.RowSelectorWidth = 12
        Me.TabelleObjekte.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance13.ForeColor = System.Drawing.Color.Black
        Me.TabelleObjekte.DisplayLayout.Override.SelectedRowAppearance = Appearance13
        Me.TabelleObjekte.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.TabelleObjekte.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.TabelleObjekte.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.TabelleObjekte.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.TabelleObjekte.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.TabelleObjekte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabelleObjekte.Location = New System.Drawing.Point(3, 93)
        Me.TabelleObjekte.Name = "TabelleObjekte"
        Me.TabelleObjekte.Size = New System.Drawing.Size(1056, 120)
        Me.TabelleObjekte.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.UltraGridObj1, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.FeldGrid, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TabelleTermin, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelMeldung, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TabelleObjekte, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1062, 803)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.NavajoWhite
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1056, 50)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Sie können die Breite der Spalten verändern, Spalten durch ziehen versetzten."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UltraGridObj1
        '
        Appearance14.BackColor = System.Drawing.Color.White
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.UltraGridObj1.DisplayLayout.Appearance = Appearance14
        Me.UltraGridObj1.DisplayLayout.GroupByBox.Hidden = True
        Me.UltraGridObj1.DisplayLayout.InterBandSpacing = 10
        Me.UltraGridObj1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGridObj1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance15.BackColor = System.Drawing.Color.Transparent
        Me.UltraGridObj1.DisplayLayout.Override.CardAreaAppearance = Appearance15
        Me.UltraGridObj1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.ForeColor = System.Drawing.Color.Black
        Appearance23.TextHAlignAsString = "Left"
        Appearance23.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.UltraGridObj1.DisplayLayout.Override.HeaderAppearance = Appearance23
        Me.UltraGridObj1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance24.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UltraGridObj1.DisplayLayout.Override.RowAppearance = Appearance24
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance25.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.UltraGridObj1.DisplayLayout.Override.RowSelectorAppearance = Appearance25
        Me.UltraGridObj1.DisplayLayout.Override.RowSelectorWidth = 12
        Me.UltraGridObj1.DisplayLayout.Override.RowSpacingBefore = 2
        Appearance26.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance26.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance26.ForeColor = System.Drawing.Color.Black
        Me.UltraGridObj1.DisplayLayout.Override.SelectedRowAppearance = Appearance26
        Me.UltraGridObj1.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.UltraGridObj1.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.UltraGridObj1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGridObj1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGridObj1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGridObj1.Location = New System.Drawing.Point(3, 765)
        Me.UltraGridObj1.Name = "UltraGridObj1"
        Me.UltraGridObj1.Size = New System.Drawing.Size(219, 35)
        Me.UltraGridObj1.TabIndex = 12
        Me.UltraGridObj1.Visible = False
        '
        'TabellenFelder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1062, 803)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TabellenFelder"
        Me.Text = "TabellenFelder"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.FeldGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FeldTabelle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TerminplanerDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EinstellungenBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabelleTermin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabelleObjekte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UltraGridObj1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FeldGrid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents DataSet1 As System.Data.DataSet
    Friend WithEvents FeldTabelle As System.Data.DataTable
    Friend WithEvents Feldname As System.Data.DataColumn
    Friend WithEvents FeldTyp As System.Data.DataColumn
    Friend WithEvents Beschriftung1 As System.Data.DataColumn
    Friend WithEvents Beschriftung2 As System.Data.DataColumn
    Friend WithEvents Textausrichtung As System.Data.DataColumn
    Friend WithEvents anzeigen As System.Data.DataColumn
    Friend WithEvents anzeigen1 As System.Data.DataColumn
    Friend WithEvents edit As System.Data.DataColumn
    Friend WithEvents UltraMessageBoxManager1 As Infragistics.Win.UltraMessageBox.UltraMessageBoxManager
    Friend WithEvents TerminplanerDataSet As Objekttabelle.TerminplanerDataSet
    Friend WithEvents EinstellungenBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents EinstellungenTableAdapter As Objekttabelle.TerminplanerDataSetTableAdapters.EinstellungenTableAdapter
    Friend WithEvents LabelMeldung As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabelleTermin As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents TabelleObjekte As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UltraGridObj1 As Infragistics.Win.UltraWinGrid.UltraGrid
End Class
