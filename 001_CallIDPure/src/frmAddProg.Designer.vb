<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddProg
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer


    Friend WithEvents NicePanel1 As PureComponents.NicePanel.NicePanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents XpButton1 As NETXP.Controls.XPButton
    Friend WithEvents XpButton2 As NETXP.Controls.XPButton
    Friend WithEvents XpButton3 As NETXP.Controls.XPButton
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents tbPfad As System.Windows.Forms.TextBox
    Friend WithEvents cbAtr1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAtr2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbAtr3 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ContainerImage2 As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage
        Dim ContainerStyle10 As PureComponents.NicePanel.ContainerStyle
        Dim HeaderImage3 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim HeaderImage4 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim PanelHeaderStyle9 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelHeaderStyle10 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelStyle53 As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle()
        ContainerStyle10 = New PureComponents.NicePanel.ContainerStyle()
        PanelHeaderStyle9 = New PureComponents.NicePanel.PanelHeaderStyle()
        PanelHeaderStyle10 = New PureComponents.NicePanel.PanelHeaderStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddProg))
        Me.NicePanel1 = New PureComponents.NicePanel.NicePanel
        Me.XpButton3 = New NETXP.Controls.XPButton
        Me.XpButton2 = New NETXP.Controls.XPButton
        Me.XpButton1 = New NETXP.Controls.XPButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbAtr3 = New System.Windows.Forms.ComboBox
        Me.cbAtr2 = New System.Windows.Forms.ComboBox
        Me.cbAtr1 = New System.Windows.Forms.ComboBox
        Me.tbPfad = New System.Windows.Forms.TextBox
        Me.tbName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NicePanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NicePanel1
        '
        Me.NicePanel1.BackColor = System.Drawing.Color.Transparent
        Me.NicePanel1.CloseButton = True
        Me.NicePanel1.CollapseButton = False
        ContainerImage2.Alignment = System.Drawing.ContentAlignment.BottomRight
        ContainerImage2.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        ContainerImage2.Image = Nothing
        ContainerImage2.Size = PureComponents.NicePanel.ContainerImageSize.Normal
        ContainerImage2.Transparency = 50
        Me.NicePanel1.ContainerImage = ContainerImage2
        Me.NicePanel1.ContextMenuButton = False
        Me.NicePanel1.Controls.Add(Me.XpButton3)
        Me.NicePanel1.Controls.Add(Me.XpButton2)
        Me.NicePanel1.Controls.Add(Me.XpButton1)
        Me.NicePanel1.Controls.Add(Me.GroupBox1)
        Me.NicePanel1.Controls.Add(Me.tbPfad)
        Me.NicePanel1.Controls.Add(Me.tbName)
        Me.NicePanel1.Controls.Add(Me.Label2)
        Me.NicePanel1.Controls.Add(Me.Label1)
        Me.NicePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        HeaderImage3.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage3.Image = Nothing
        Me.NicePanel1.FooterImage = HeaderImage3
        Me.NicePanel1.FooterText = "PureComponents NicePanel for .NET WinForms V1.0."
        Me.NicePanel1.FooterVisible = False
        Me.NicePanel1.ForeColor = System.Drawing.Color.Black
        HeaderImage4.ClipArt = PureComponents.NicePanel.ImageClipArt.Dot
        HeaderImage4.Image = Nothing
        Me.NicePanel1.HeaderImage = HeaderImage4
        Me.NicePanel1.HeaderText = "Programm auswahl"
        Me.NicePanel1.IsExpanded = True
        Me.NicePanel1.Location = New System.Drawing.Point(0, 0)
        Me.NicePanel1.Name = "NicePanel1"
        Me.NicePanel1.OriginalFooterVisible = False
        Me.NicePanel1.OriginalHeight = 0
        Me.NicePanel1.Resizable = False
        Me.NicePanel1.Size = New System.Drawing.Size(488, 190)
        ContainerStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        ContainerStyle10.BaseColor = System.Drawing.Color.Transparent
        ContainerStyle10.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle10.BorderStyle = PureComponents.NicePanel.BorderStyle.Shaded
        ContainerStyle10.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Center
        ContainerStyle10.FadeColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(252, Byte), Integer))
        ContainerStyle10.FillStyle = PureComponents.NicePanel.FillStyle.DiagonalForward
        ContainerStyle10.FlashItemBackColor = System.Drawing.Color.Red
        ContainerStyle10.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle10.ForeColor = System.Drawing.Color.Black
        ContainerStyle10.Shape = PureComponents.NicePanel.Shape.Rectangle
        PanelStyle53.ContainerStyle = ContainerStyle10
        PanelHeaderStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle9.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle9.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle9.FillStyle = PureComponents.NicePanel.FillStyle.HorizontalGradient
        PanelHeaderStyle9.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle9.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle9.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle9.Size = PureComponents.NicePanel.PanelHeaderSize.Slim
        PanelStyle53.FooterStyle = PanelHeaderStyle9
        PanelHeaderStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle10.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle10.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle10.FillStyle = PureComponents.NicePanel.FillStyle.VerticalGradient
        PanelHeaderStyle10.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle10.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle10.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        PanelHeaderStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle10.Size = PureComponents.NicePanel.PanelHeaderSize.Normal
        PanelStyle53.HeaderStyle = PanelHeaderStyle10
        Me.NicePanel1.Style = PanelStyle53
        Me.NicePanel1.TabIndex = 0
        '
        'XpButton3
        '
        Me.XpButton3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.XpButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton3.Image = CType(resources.GetObject("XpButton3.Image"), System.Drawing.Image)
        Me.XpButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton3.Location = New System.Drawing.Point(384, 160)
        Me.XpButton3.Name = "XpButton3"
        Me.XpButton3.Size = New System.Drawing.Size(88, 23)
        Me.XpButton3.TabIndex = 7
        Me.XpButton3.Text = "Abbrechen"
        '
        'XpButton2
        '
        Me.XpButton2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.XpButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton2.Image = CType(resources.GetObject("XpButton2.Image"), System.Drawing.Image)
        Me.XpButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton2.Location = New System.Drawing.Point(288, 160)
        Me.XpButton2.Name = "XpButton2"
        Me.XpButton2.Size = New System.Drawing.Size(88, 23)
        Me.XpButton2.TabIndex = 6
        Me.XpButton2.Text = "Ok"
        '
        'XpButton1
        '
        Me.XpButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton1.Location = New System.Drawing.Point(448, 68)
        Me.XpButton1.Name = "XpButton1"
        Me.XpButton1.Size = New System.Drawing.Size(24, 23)
        Me.XpButton1.TabIndex = 2
        Me.XpButton1.Text = "..."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cbAtr3)
        Me.GroupBox1.Controls.Add(Me.cbAtr2)
        Me.GroupBox1.Controls.Add(Me.cbAtr1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(16, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 56)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Attribute"
        '
        'cbAtr3
        '
        Me.cbAtr3.Items.AddRange(New Object() {"[ID]", "[Anrede]", "[Bild]", "[Bundesland]", "[Email]", "[Alt. Email]", "[Fax]", "[Alt. Fax]", "[Firma]", "[Geburtsdatum]", "[Telefon Geschäft]", "[Telefon Privat]", "[Telefon Mobil]", "[Land]", "[Lokale Nebenstelle]", "[Ort]", "[Postleitzahl]", "[SMS/Pager]", "[Strasse]", "[Titel]", "[Voicebox]", "[VoIP Adresse]", "[VoIP Nummer]", "[Alt. Vorname]", "[Website]", "[Zusatz]", "[Vorname]", "[Nachname]", "[Angezeigter Name]", "[Eingehende Rufnummer]"})
        Me.cbAtr3.Location = New System.Drawing.Point(312, 24)
        Me.cbAtr3.Name = "cbAtr3"
        Me.cbAtr3.Size = New System.Drawing.Size(144, 21)
        Me.cbAtr3.TabIndex = 5
        Me.cbAtr3.Text = "Attribut 3"
        Me.ToolTip1.SetToolTip(Me.cbAtr3, "Parameter der übergeben werden soll.")
        '
        'cbAtr2
        '
        Me.cbAtr2.Items.AddRange(New Object() {"[ID]", "[Anrede]", "[Bild]", "[Bundesland]", "[Email]", "[Alt. Email]", "[Fax]", "[Alt. Fax]", "[Firma]", "[Geburtsdatum]", "[Telefon Geschäft]", "[Telefon Privat]", "[Telefon Mobil]", "[Land]", "[Lokale Nebenstelle]", "[Ort]", "[Postleitzahl]", "[SMS/Pager]", "[Strasse]", "[Titel]", "[Voicebox]", "[VoIP Adresse]", "[VoIP Nummer]", "[Alt. Vorname]", "[Website]", "[Zusatz]", "[Vorname]", "[Nachname]", "[Angezeigter Name]", "[Eingehende Rufnummer]"})
        Me.cbAtr2.Location = New System.Drawing.Point(164, 24)
        Me.cbAtr2.Name = "cbAtr2"
        Me.cbAtr2.Size = New System.Drawing.Size(144, 21)
        Me.cbAtr2.TabIndex = 4
        Me.cbAtr2.Text = "Attribut 2"
        Me.ToolTip1.SetToolTip(Me.cbAtr2, "Parameter der übergeben werden soll.")
        '
        'cbAtr1
        '
        Me.cbAtr1.Items.AddRange(New Object() {"[ID]", "[Anrede]", "[Bild]", "[Bundesland]", "[Email]", "[Alt. Email]", "[Fax]", "[Alt. Fax]", "[Firma]", "[Geburtsdatum]", "[Telefon Geschäft]", "[Telefon Privat]", "[Telefon Mobil]", "[Land]", "[Lokale Nebenstelle]", "[Ort]", "[Postleitzahl]", "[SMS/Pager]", "[Strasse]", "[Titel]", "[Voicebox]", "[VoIP Adresse]", "[VoIP Nummer]", "[Alt. Vorname]", "[Website]", "[Zusatz]", "[Vorname]", "[Nachname]", "[Angezeigter Name]", "[Eingehende Rufnummer]"})
        Me.cbAtr1.Location = New System.Drawing.Point(16, 24)
        Me.cbAtr1.Name = "cbAtr1"
        Me.cbAtr1.Size = New System.Drawing.Size(144, 21)
        Me.cbAtr1.TabIndex = 3
        Me.cbAtr1.Text = "Attribut 1"
        Me.ToolTip1.SetToolTip(Me.cbAtr1, "Parameter der übergeben werden soll.")
        '
        'tbPfad
        '
        Me.tbPfad.Location = New System.Drawing.Point(128, 70)
        Me.tbPfad.Name = "tbPfad"
        Me.tbPfad.Size = New System.Drawing.Size(312, 20)
        Me.tbPfad.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.tbPfad, "Programmpfad welches gestartet werden soll.")
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(128, 38)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(312, 20)
        Me.tbName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.tbName, "Name der Angezeigt werden soll in der Liste.")
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(13, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Programmpfad:"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Programmname:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Exe-Dateien(*.exe)|*.exe|Batch-Dateien (*.bat)|*.bat|Alle Dateien (*.*)|*.*"
        Me.OpenFileDialog1.Title = "Programm auswählen"
        '
        'frmAddProg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(488, 190)
        Me.Controls.Add(Me.NicePanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAddProg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programm auswahl"
        Me.NicePanel1.ResumeLayout(False)
        Me.NicePanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
