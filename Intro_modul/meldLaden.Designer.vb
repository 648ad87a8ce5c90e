<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class meldLaden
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(meldLaden))
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Buttonzu = New System.Windows.Forms.Button()
        Me.Panelinfo = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panelfreischaltung = New System.Windows.Forms.Panel()
        Me.UltraButton1 = New Infragistics.Win.Misc.UltraButton()
        Me.TextBoxSeriennummer = New System.Windows.Forms.TextBox()
        Me.Buttonfreischalten = New Infragistics.Win.Misc.UltraButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelDemo = New System.Windows.Forms.Panel()
        Me.ButtonweiterDemo = New Infragistics.Win.Misc.UltraButton()
        Me.ButtonhabeNummer = New Infragistics.Win.Misc.UltraButton()
        Me.Buttonkaufen = New Infragistics.Win.Misc.UltraButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DorneRioLogoBox = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panelinfo.SuspendLayout()
        Me.Panelfreischaltung.SuspendLayout()
        Me.PanelDemo.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DorneRioLogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Buttonzu)
        Me.Panel1.Controls.Add(Me.Panelinfo)
        Me.Panel1.Controls.Add(Me.Panelfreischaltung)
        Me.Panel1.Controls.Add(Me.PanelDemo)
        Me.Panel1.Controls.Add(Me.PictureBoxLogo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.DorneRioLogoBox)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Buttonzu
        '
        resources.ApplyResources(Me.Buttonzu, "Buttonzu")
        Me.Buttonzu.Name = "Buttonzu"
        Me.Buttonzu.UseVisualStyleBackColor = True
        '
        'Panelinfo
        '
        Me.Panelinfo.Controls.Add(Me.Label8)
        Me.Panelinfo.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.Panelinfo, "Panelinfo")
        Me.Panelinfo.Name = "Panelinfo"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Panelfreischaltung
        '
        Me.Panelfreischaltung.Controls.Add(Me.UltraButton1)
        Me.Panelfreischaltung.Controls.Add(Me.TextBoxSeriennummer)
        Me.Panelfreischaltung.Controls.Add(Me.Buttonfreischalten)
        Me.Panelfreischaltung.Controls.Add(Me.Label6)
        Me.Panelfreischaltung.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panelfreischaltung, "Panelfreischaltung")
        Me.Panelfreischaltung.Name = "Panelfreischaltung"
        '
        'UltraButton1
        '
        Appearance14.Image = My.Resources.Resources.delete
        Appearance14.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Stretched
        Me.UltraButton1.Appearance = Appearance14
        Me.UltraButton1.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        resources.ApplyResources(Me.UltraButton1, "UltraButton1")
        Me.UltraButton1.Name = "UltraButton1"
        '
        'TextBoxSeriennummer
        '
        resources.ApplyResources(Me.TextBoxSeriennummer, "TextBoxSeriennummer")
        Me.TextBoxSeriennummer.Name = "TextBoxSeriennummer"
        '
        'Buttonfreischalten
        '
        resources.ApplyResources(Me.Buttonfreischalten, "Buttonfreischalten")
        Me.Buttonfreischalten.Name = "Buttonfreischalten"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'PanelDemo
        '
        Me.PanelDemo.Controls.Add(Me.ButtonweiterDemo)
        Me.PanelDemo.Controls.Add(Me.ButtonhabeNummer)
        Me.PanelDemo.Controls.Add(Me.Buttonkaufen)
        Me.PanelDemo.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.PanelDemo, "PanelDemo")
        Me.PanelDemo.Name = "PanelDemo"
        '
        'ButtonweiterDemo
        '
        resources.ApplyResources(Me.ButtonweiterDemo, "ButtonweiterDemo")
        Me.ButtonweiterDemo.Name = "ButtonweiterDemo"
        '
        'ButtonhabeNummer
        '
        resources.ApplyResources(Me.ButtonhabeNummer, "ButtonhabeNummer")
        Me.ButtonhabeNummer.Name = "ButtonhabeNummer"
        '
        'Buttonkaufen
        '
        resources.ApplyResources(Me.Buttonkaufen, "Buttonkaufen")
        Me.Buttonkaufen.Name = "Buttonkaufen"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'PictureBoxLogo
        '
        resources.ApplyResources(Me.PictureBoxLogo, "PictureBoxLogo")
        Me.PictureBoxLogo.Image = My.Resources.Resources.demo
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'DorneRioLogoBox
        '
        resources.ApplyResources(Me.DorneRioLogoBox, "DorneRioLogoBox")
        Me.DorneRioLogoBox.Name = "DorneRioLogoBox"
        Me.DorneRioLogoBox.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Name = "Label1"
        '
        'meldLaden
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "meldLaden"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panelinfo.ResumeLayout(False)
        Me.Panelfreischaltung.ResumeLayout(False)
        Me.Panelfreischaltung.PerformLayout()
        Me.PanelDemo.ResumeLayout(False)
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DorneRioLogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DorneRioLogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents PanelDemo As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panelfreischaltung As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Buttonkaufen As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ButtonhabeNummer As Infragistics.Win.Misc.UltraButton
    Friend WithEvents ButtonweiterDemo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Buttonfreischalten As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TextBoxSeriennummer As System.Windows.Forms.TextBox
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panelinfo As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Buttonzu As System.Windows.Forms.Button
    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
