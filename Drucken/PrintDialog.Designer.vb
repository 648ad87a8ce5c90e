<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintDialog
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintDialog))
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Me.chkIncludeDateHeader = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.btnClose = New Infragistics.Win.Misc.UltraButton()
        Me.btnPrintPreview = New Infragistics.Win.Misc.UltraButton()
        Me.lblStartDate = New Infragistics.Win.Misc.UltraLabel()
        Me.lblEndDate = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPrintColorStyle = New Infragistics.Win.Misc.UltraLabel()
        Me.cboPrintStyle = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboPrintColorStyle = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.chkIncludeCalInfoNotes = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkIncludeLinedNotes = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkMergeOwners = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkIncludeBlankNotes = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.UltraSchedulePrintDocument1 = New Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument(Me.components)
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpStartDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.cboPrintRange = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.dtpEndDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBoxZeit = New System.Windows.Forms.GroupBox()
        Me.abUhr = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.bisUhr = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.picOrientation = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.optOrientation = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.grpMargins = New System.Windows.Forms.GroupBox()
        Me.mskMarginsLeft = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit()
        Me.lblMarginsRight = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMarginsBottom = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMarginsLeft = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMarginsTop = New Infragistics.Win.Misc.UltraLabel()
        Me.mskMarginsBottom = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit()
        Me.mskMarginsTop = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit()
        Me.mskMarginsRight = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Drucker1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cboPaperSource = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblPaperSource = New Infragistics.Win.Misc.UltraLabel()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.trePaperType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Groupoehmi = New System.Windows.Forms.GroupBox()
        Me.UltraComboEditorMitarbeiter = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.GroupMax = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        CType(Me.chkIncludeDateHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPrintStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPrintColorStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIncludeCalInfoNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIncludeLinedNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMergeOwners, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIncludeBlankNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtpStartDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPrintRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxZeit.SuspendLayout()
        CType(Me.abUhr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bisUhr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.optOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMargins.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Drucker1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPaperSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.trePaperType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.Groupoehmi.SuspendLayout()
        CType(Me.UltraComboEditorMitarbeiter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupMax.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkIncludeDateHeader
        '
        resources.ApplyResources(Me.chkIncludeDateHeader, "chkIncludeDateHeader")
        Me.chkIncludeDateHeader.Name = "chkIncludeDateHeader"
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'btnPrintPreview
        '
        resources.ApplyResources(Me.btnPrintPreview, "btnPrintPreview")
        Me.btnPrintPreview.Name = "btnPrintPreview"
        '
        'lblStartDate
        '
        resources.ApplyResources(Me.lblStartDate, "lblStartDate")
        Me.lblStartDate.Name = "lblStartDate"
        '
        'lblEndDate
        '
        resources.ApplyResources(Me.lblEndDate, "lblEndDate")
        Me.lblEndDate.Name = "lblEndDate"
        '
        'lblPrintColorStyle
        '
        resources.ApplyResources(Me.lblPrintColorStyle, "lblPrintColorStyle")
        Me.lblPrintColorStyle.Name = "lblPrintColorStyle"
        '
        'cboPrintStyle
        '
        Me.cboPrintStyle.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboPrintStyle, "cboPrintStyle")
        Me.cboPrintStyle.Name = "cboPrintStyle"
        '
        'cboPrintColorStyle
        '
        Me.cboPrintColorStyle.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboPrintColorStyle, "cboPrintColorStyle")
        Me.cboPrintColorStyle.Name = "cboPrintColorStyle"
        '
        'chkIncludeCalInfoNotes
        '
        resources.ApplyResources(Me.chkIncludeCalInfoNotes, "chkIncludeCalInfoNotes")
        Me.chkIncludeCalInfoNotes.Name = "chkIncludeCalInfoNotes"
        '
        'chkIncludeLinedNotes
        '
        resources.ApplyResources(Me.chkIncludeLinedNotes, "chkIncludeLinedNotes")
        Me.chkIncludeLinedNotes.Name = "chkIncludeLinedNotes"
        '
        'chkMergeOwners
        '
        resources.ApplyResources(Me.chkMergeOwners, "chkMergeOwners")
        Me.chkMergeOwners.Name = "chkMergeOwners"
        '
        'chkIncludeBlankNotes
        '
        resources.ApplyResources(Me.chkIncludeBlankNotes, "chkIncludeBlankNotes")
        Me.chkIncludeBlankNotes.Name = "chkIncludeBlankNotes"
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.UltraSchedulePrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'UltraSchedulePrintDocument1
        '
        '
        'UltraLabel1
        '
        resources.ApplyResources(Me.UltraLabel1, "UltraLabel1")
        Me.UltraLabel1.Name = "UltraLabel1"
        '
        'UltraLabel2
        '
        resources.ApplyResources(Me.UltraLabel2, "UltraLabel2")
        Me.UltraLabel2.Name = "UltraLabel2"
        '
        'UltraLabel3
        '
        resources.ApplyResources(Me.UltraLabel3, "UltraLabel3")
        Me.UltraLabel3.Name = "UltraLabel3"
        '
        'UltraLabel4
        '
        resources.ApplyResources(Me.UltraLabel4, "UltraLabel4")
        Me.UltraLabel4.Name = "UltraLabel4"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtpStartDate)
        Me.GroupBox1.Controls.Add(Me.cboPrintRange)
        Me.GroupBox1.Controls.Add(Me.dtpEndDate)
        Me.GroupBox1.Controls.Add(Me.lblStartDate)
        Me.GroupBox1.Controls.Add(Me.lblEndDate)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dtpStartDate
        '
        resources.ApplyResources(DateButton1, "DateButton1")
        Me.dtpStartDate.DateButtons.Add(DateButton1)
        resources.ApplyResources(Me.dtpStartDate, "dtpStartDate")
        Me.dtpStartDate.Format = "dddd dd.MM.yyyy"
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.NonAutoSizeHeight = 21
        Me.dtpStartDate.Value = ""
        '
        'cboPrintRange
        '
        Me.cboPrintRange.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboPrintRange, "cboPrintRange")
        Me.cboPrintRange.Name = "cboPrintRange"
        '
        'dtpEndDate
        '
        resources.ApplyResources(DateButton2, "DateButton2")
        Me.dtpEndDate.DateButtons.Add(DateButton2)
        resources.ApplyResources(Me.dtpEndDate, "dtpEndDate")
        Me.dtpEndDate.Format = "dddd dd.MM.yyyy"
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.NonAutoSizeHeight = 21
        Me.dtpEndDate.Value = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.UltraLabel5)
        Me.GroupBox2.Controls.Add(Me.cboPrintStyle)
        Me.GroupBox2.Controls.Add(Me.cboPrintColorStyle)
        Me.GroupBox2.Controls.Add(Me.lblPrintColorStyle)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'UltraLabel5
        '
        resources.ApplyResources(Me.UltraLabel5, "UltraLabel5")
        Me.UltraLabel5.Name = "UltraLabel5"
        '
        'GroupBoxZeit
        '
        Me.GroupBoxZeit.Controls.Add(Me.abUhr)
        Me.GroupBoxZeit.Controls.Add(Me.bisUhr)
        Me.GroupBoxZeit.Controls.Add(Me.UltraLabel1)
        Me.GroupBoxZeit.Controls.Add(Me.UltraLabel2)
        Me.GroupBoxZeit.Controls.Add(Me.UltraLabel4)
        Me.GroupBoxZeit.Controls.Add(Me.UltraLabel3)
        resources.ApplyResources(Me.GroupBoxZeit, "GroupBoxZeit")
        Me.GroupBoxZeit.Name = "GroupBoxZeit"
        Me.GroupBoxZeit.TabStop = False
        '
        'abUhr
        '
        Me.abUhr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.abUhr, "abUhr")
        Me.abUhr.Name = "abUhr"
        '
        'bisUhr
        '
        Me.bisUhr.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.bisUhr, "bisUhr")
        Me.bisUhr.Name = "bisUhr"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.grpMargins)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.picOrientation)
        Me.GroupBox6.Controls.Add(Me.optOrientation)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'picOrientation
        '
        Me.picOrientation.BorderShadowColor = System.Drawing.Color.Empty
        Me.picOrientation.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        resources.ApplyResources(Me.picOrientation, "picOrientation")
        Me.picOrientation.MaintainAspectRatio = False
        Me.picOrientation.Name = "picOrientation"
        Me.picOrientation.Padding = New System.Drawing.Size(2, 2)
        '
        'optOrientation
        '
        Me.optOrientation.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ValueListItem3.DataValue = False
        resources.ApplyResources(ValueListItem3, "ValueListItem3")
        ValueListItem3.ForceApplyResources = ""
        ValueListItem4.DataValue = True
        resources.ApplyResources(ValueListItem4, "ValueListItem4")
        ValueListItem4.ForceApplyResources = ""
        Me.optOrientation.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4})
        Me.optOrientation.ItemSpacingVertical = 10
        resources.ApplyResources(Me.optOrientation, "optOrientation")
        Me.optOrientation.Name = "optOrientation"
        Me.optOrientation.TextIndentation = 2
        '
        'grpMargins
        '
        Me.grpMargins.Controls.Add(Me.mskMarginsLeft)
        Me.grpMargins.Controls.Add(Me.lblMarginsRight)
        Me.grpMargins.Controls.Add(Me.lblMarginsBottom)
        Me.grpMargins.Controls.Add(Me.lblMarginsLeft)
        Me.grpMargins.Controls.Add(Me.lblMarginsTop)
        Me.grpMargins.Controls.Add(Me.mskMarginsBottom)
        Me.grpMargins.Controls.Add(Me.mskMarginsTop)
        Me.grpMargins.Controls.Add(Me.mskMarginsRight)
        resources.ApplyResources(Me.grpMargins, "grpMargins")
        Me.grpMargins.Name = "grpMargins"
        Me.grpMargins.TabStop = False
        '
        'mskMarginsLeft
        '
        Me.mskMarginsLeft.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Double
        Me.mskMarginsLeft.InputMask = "nnn.nnn"
        resources.ApplyResources(Me.mskMarginsLeft, "mskMarginsLeft")
        Me.mskMarginsLeft.MinValue = 0
        Me.mskMarginsLeft.Name = "mskMarginsLeft"
        Me.mskMarginsLeft.NonAutoSizeHeight = 20
        Me.mskMarginsLeft.Nullable = False
        Me.mskMarginsLeft.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        '
        'lblMarginsRight
        '
        resources.ApplyResources(Me.lblMarginsRight, "lblMarginsRight")
        Me.lblMarginsRight.Name = "lblMarginsRight"
        '
        'lblMarginsBottom
        '
        resources.ApplyResources(Me.lblMarginsBottom, "lblMarginsBottom")
        Me.lblMarginsBottom.Name = "lblMarginsBottom"
        '
        'lblMarginsLeft
        '
        resources.ApplyResources(Me.lblMarginsLeft, "lblMarginsLeft")
        Me.lblMarginsLeft.Name = "lblMarginsLeft"
        '
        'lblMarginsTop
        '
        resources.ApplyResources(Me.lblMarginsTop, "lblMarginsTop")
        Me.lblMarginsTop.Name = "lblMarginsTop"
        '
        'mskMarginsBottom
        '
        Me.mskMarginsBottom.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Double
        Me.mskMarginsBottom.InputMask = "nnn.nnn"
        resources.ApplyResources(Me.mskMarginsBottom, "mskMarginsBottom")
        Me.mskMarginsBottom.MinValue = 0
        Me.mskMarginsBottom.Name = "mskMarginsBottom"
        Me.mskMarginsBottom.NonAutoSizeHeight = 20
        Me.mskMarginsBottom.Nullable = False
        Me.mskMarginsBottom.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        '
        'mskMarginsTop
        '
        Me.mskMarginsTop.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Double
        Me.mskMarginsTop.InputMask = "nnn.nnn"
        resources.ApplyResources(Me.mskMarginsTop, "mskMarginsTop")
        Me.mskMarginsTop.MinValue = 0
        Me.mskMarginsTop.Name = "mskMarginsTop"
        Me.mskMarginsTop.NonAutoSizeHeight = 20
        Me.mskMarginsTop.Nullable = False
        Me.mskMarginsTop.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        '
        'mskMarginsRight
        '
        Me.mskMarginsRight.EditAs = Infragistics.Win.UltraWinMaskedEdit.EditAsType.Double
        Me.mskMarginsRight.InputMask = "nnn.nnn"
        resources.ApplyResources(Me.mskMarginsRight, "mskMarginsRight")
        Me.mskMarginsRight.MinValue = 0
        Me.mskMarginsRight.Name = "mskMarginsRight"
        Me.mskMarginsRight.NonAutoSizeHeight = 20
        Me.mskMarginsRight.Nullable = False
        Me.mskMarginsRight.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkMergeOwners)
        Me.GroupBox3.Controls.Add(Me.chkIncludeDateHeader)
        Me.GroupBox3.Controls.Add(Me.chkIncludeCalInfoNotes)
        Me.GroupBox3.Controls.Add(Me.chkIncludeBlankNotes)
        Me.GroupBox3.Controls.Add(Me.chkIncludeLinedNotes)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Drucker1
        '
        Me.Drucker1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.Drucker1, "Drucker1")
        Me.Drucker1.Name = "Drucker1"
        '
        'cboPaperSource
        '
        Me.cboPaperSource.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.cboPaperSource, "cboPaperSource")
        Me.cboPaperSource.Name = "cboPaperSource"
        '
        'lblPaperSource
        '
        resources.ApplyResources(Me.lblPaperSource, "lblPaperSource")
        Me.lblPaperSource.Name = "lblPaperSource"
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.AutoZoom = False
        resources.ApplyResources(Me.PrintPreviewControl1, "PrintPreviewControl1")
        Me.PrintPreviewControl1.Document = Me.UltraSchedulePrintDocument1
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Zoom = 0.44396920444824639R
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.trePaperType)
        Me.GroupBox5.Controls.Add(Me.cboPaperSource)
        Me.GroupBox5.Controls.Add(Me.Drucker1)
        Me.GroupBox5.Controls.Add(Me.lblPaperSource)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'trePaperType
        '
        Me.trePaperType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.trePaperType, "trePaperType")
        Me.trePaperType.Name = "trePaperType"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.White
        Me.GroupBox7.Controls.Add(Me.Groupoehmi)
        Me.GroupBox7.Controls.Add(Me.GroupBoxZeit)
        Me.GroupBox7.Controls.Add(Me.GroupMax)
        Me.GroupBox7.Controls.Add(Me.GroupBox4)
        Me.GroupBox7.Controls.Add(Me.GroupBox5)
        Me.GroupBox7.Controls.Add(Me.GroupBox3)
        Me.GroupBox7.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'Groupoehmi
        '
        Me.Groupoehmi.Controls.Add(Me.UltraComboEditorMitarbeiter)
        resources.ApplyResources(Me.Groupoehmi, "Groupoehmi")
        Me.Groupoehmi.Name = "Groupoehmi"
        Me.Groupoehmi.TabStop = False
        '
        'UltraComboEditorMitarbeiter
        '
        Me.UltraComboEditorMitarbeiter.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        resources.ApplyResources(Me.UltraComboEditorMitarbeiter, "UltraComboEditorMitarbeiter")
        Me.UltraComboEditorMitarbeiter.Name = "UltraComboEditorMitarbeiter"
        '
        'GroupMax
        '
        Me.GroupMax.Controls.Add(Me.NumericUpDown1)
        resources.ApplyResources(Me.GroupMax, "GroupMax")
        Me.GroupMax.Name = "GroupMax"
        Me.GroupMax.TabStop = False
        '
        'NumericUpDown1
        '
        resources.ApplyResources(Me.NumericUpDown1, "NumericUpDown1")
        Me.NumericUpDown1.Name = "NumericUpDown1"
        '
        'PrintDialog
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrintPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintDialog"
        Me.ShowInTaskbar = False
        CType(Me.chkIncludeDateHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPrintStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPrintColorStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIncludeCalInfoNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIncludeLinedNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMergeOwners, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIncludeBlankNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dtpStartDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPrintRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxZeit.ResumeLayout(False)
        Me.GroupBoxZeit.PerformLayout()
        CType(Me.abUhr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bisUhr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.optOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMargins.ResumeLayout(False)
        Me.grpMargins.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.Drucker1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPaperSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.trePaperType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.Groupoehmi.ResumeLayout(False)
        Me.Groupoehmi.PerformLayout()
        CType(Me.UltraComboEditorMitarbeiter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupMax.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkIncludeDateHeader As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnPrintPreview As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblStartDate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblEndDate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPrintColorStyle As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboPrintStyle As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents cboPrintColorStyle As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents chkIncludeCalInfoNotes As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkIncludeLinedNotes As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkMergeOwners As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkIncludeBlankNotes As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents dtpEndDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents cboPrintRange As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents dtpStartDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents GroupBoxZeit As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents abUhr As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents bisUhr As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents UltraSchedulePrintDocument1 As Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocument
    Friend WithEvents picOrientation As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents optOrientation As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Drucker1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents grpMargins As System.Windows.Forms.GroupBox
    Friend WithEvents mskMarginsLeft As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents lblMarginsRight As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMarginsBottom As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMarginsLeft As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMarginsTop As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents mskMarginsBottom As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents mskMarginsTop As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents mskMarginsRight As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Friend WithEvents cboPaperSource As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblPaperSource As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents trePaperType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupMax As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Groupoehmi As System.Windows.Forms.GroupBox
    Friend WithEvents UltraComboEditorMitarbeiter As Infragistics.Win.UltraWinEditors.UltraComboEditor

End Class
