Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tDatencheck As System.Windows.Forms.Timer
    Friend WithEvents NicePanel1 As PureComponents.NicePanel.NicePanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents XpButton1 As NETXP.Controls.XPButton
    Friend WithEvents tbTapiPfad As System.Windows.Forms.Label
    Friend WithEvents lUser As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbHistory As System.Windows.Forms.ListBox
    Friend WithEvents niICO As NETXP.Components.NotifyIconEx
    Friend WithEvents btnAdressbuch As NETXP.Controls.XPButton
    Friend WithEvents btnDienstStop As NETXP.Controls.XPButton
    Friend WithEvents btnDienstStart As NETXP.Controls.XPButton
    Friend WithEvents tLizenzchecker As System.Windows.Forms.Timer
    Friend WithEvents btnSettings As NETXP.Controls.XPButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lDavidRoot As System.Windows.Forms.Label
    Friend WithEvents btnÜbernehmen As NETXP.Controls.XPButton
    Friend WithEvents btnHistorydel As NETXP.Controls.XPButton
    Friend WithEvents btnHistorySave As NETXP.Controls.XPButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnEnde As NETXP.Controls.XPButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ContainerImage1 As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle
        Dim HeaderImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim HeaderImage2 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        PanelStyle1 = New PureComponents.NicePanel.PanelStyle
        ContainerStyle1 = New PureComponents.NicePanel.ContainerStyle
        PanelHeaderStyle1 = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle2 = New PureComponents.NicePanel.PanelHeaderStyle
        Me.tDatencheck = New System.Windows.Forms.Timer(Me.components)
        Me.NicePanel1 = New PureComponents.NicePanel.NicePanel
        Me.btnEnde = New NETXP.Controls.XPButton
        Me.btnHistorySave = New NETXP.Controls.XPButton
        Me.btnHistorydel = New NETXP.Controls.XPButton
        Me.btnSettings = New NETXP.Controls.XPButton
        Me.btnDienstStop = New NETXP.Controls.XPButton
        Me.btnDienstStart = New NETXP.Controls.XPButton
        Me.btnAdressbuch = New NETXP.Controls.XPButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbHistory = New System.Windows.Forms.ListBox
        Me.tbTapiPfad = New System.Windows.Forms.Label
        Me.XpButton1 = New NETXP.Controls.XPButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnÜbernehmen = New NETXP.Controls.XPButton
        Me.lDavidRoot = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lUser = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.niICO = New NETXP.Components.NotifyIconEx
        Me.tLizenzchecker = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.NicePanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tDatencheck
        '
        Me.tDatencheck.Interval = 5000
        '
        'NicePanel1
        '
        Me.NicePanel1.BackColor = System.Drawing.Color.Transparent
        Me.NicePanel1.CloseButton = True
        Me.NicePanel1.CollapseButton = False
        ContainerImage1.Alignment = System.Drawing.ContentAlignment.BottomRight
        ContainerImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        ContainerImage1.Image = Nothing
        ContainerImage1.Size = PureComponents.NicePanel.ContainerImageSize.Small
        ContainerImage1.Transparency = 50
        Me.NicePanel1.ContainerImage = ContainerImage1
        Me.NicePanel1.ContextMenuButton = False
        Me.NicePanel1.Controls.Add(Me.btnEnde)
        Me.NicePanel1.Controls.Add(Me.btnHistorySave)
        Me.NicePanel1.Controls.Add(Me.btnHistorydel)
        Me.NicePanel1.Controls.Add(Me.btnSettings)
        Me.NicePanel1.Controls.Add(Me.btnDienstStop)
        Me.NicePanel1.Controls.Add(Me.btnDienstStart)
        Me.NicePanel1.Controls.Add(Me.btnAdressbuch)
        Me.NicePanel1.Controls.Add(Me.GroupBox2)
        Me.NicePanel1.Controls.Add(Me.tbTapiPfad)
        Me.NicePanel1.Controls.Add(Me.XpButton1)
        Me.NicePanel1.Controls.Add(Me.GroupBox1)
        Me.NicePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        HeaderImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage1.Image = Nothing
        Me.NicePanel1.FooterImage = HeaderImage1
        Me.NicePanel1.FooterText = ""
        Me.NicePanel1.ForeColor = System.Drawing.Color.Black
        HeaderImage2.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage2.Image = CType(resources.GetObject("HeaderImage2.Image"), System.Drawing.Image)
        Me.NicePanel1.HeaderImage = HeaderImage2
        Me.NicePanel1.HeaderText = "VELTERIO Sofwareentwicklung - Call-ID Pure Server 3.0 für David.fx 2011"
        Me.NicePanel1.IsExpanded = True
        Me.NicePanel1.Location = New System.Drawing.Point(0, 0)
        Me.NicePanel1.MinimizeButton = True
        Me.NicePanel1.MouseMoveTarget = PureComponents.NicePanel.MouseMoveTarget.Container
        Me.NicePanel1.Name = "NicePanel1"
        Me.NicePanel1.OriginalFooterVisible = True
        Me.NicePanel1.OriginalHeight = 0
        Me.NicePanel1.Resizable = False
        Me.NicePanel1.Size = New System.Drawing.Size(656, 358)
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        ContainerStyle1.BaseColor = System.Drawing.Color.Transparent
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.BorderStyle = PureComponents.NicePanel.BorderStyle.Solid
        ContainerStyle1.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Default
        ContainerStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(252, Byte), Integer))
        ContainerStyle1.FillStyle = PureComponents.NicePanel.FillStyle.LinearBottomTop
        ContainerStyle1.FlashItemBackColor = System.Drawing.Color.Red
        ContainerStyle1.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        ContainerStyle1.Shape = PureComponents.NicePanel.Shape.RectangleSharp
        PanelStyle1.ContainerStyle = ContainerStyle1
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle1.FillStyle = PureComponents.NicePanel.FillStyle.LinearTopBottom
        PanelHeaderStyle1.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle1.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle1.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle1.Size = PureComponents.NicePanel.PanelHeaderSize.Normal
        PanelStyle1.FooterStyle = PanelHeaderStyle1
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.DiagonalForward
        PanelHeaderStyle2.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle2.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle2.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle2.Size = PureComponents.NicePanel.PanelHeaderSize.Large
        PanelStyle1.HeaderStyle = PanelHeaderStyle2
        Me.NicePanel1.Style = PanelStyle1
        Me.NicePanel1.TabIndex = 0
        '
        'btnEnde
        '
        Me.btnEnde.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnde.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnde.Location = New System.Drawing.Point(552, 312)
        Me.btnEnde.Name = "btnEnde"
        Me.btnEnde.Size = New System.Drawing.Size(96, 23)
        Me.btnEnde.TabIndex = 11
        Me.btnEnde.Text = "Beenden"
        '
        'btnHistorySave
        '
        Me.btnHistorySave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHistorySave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistorySave.Location = New System.Drawing.Point(552, 160)
        Me.btnHistorySave.Name = "btnHistorySave"
        Me.btnHistorySave.Size = New System.Drawing.Size(96, 23)
        Me.btnHistorySave.TabIndex = 10
        Me.btnHistorySave.Text = "History speichern"
        '
        'btnHistorydel
        '
        Me.btnHistorydel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHistorydel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHistorydel.Location = New System.Drawing.Point(552, 128)
        Me.btnHistorydel.Name = "btnHistorydel"
        Me.btnHistorydel.Size = New System.Drawing.Size(96, 23)
        Me.btnHistorydel.TabIndex = 9
        Me.btnHistorydel.Text = "History löschen"
        '
        'btnSettings
        '
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSettings.Location = New System.Drawing.Point(552, 280)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(96, 23)
        Me.btnSettings.TabIndex = 8
        Me.btnSettings.Text = "Einstellungen"
        Me.ToolTip1.SetToolTip(Me.btnSettings, "Einstellungen für Call-ID Server")
        '
        'btnDienstStop
        '
        Me.btnDienstStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDienstStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDienstStop.Location = New System.Drawing.Point(552, 248)
        Me.btnDienstStop.Name = "btnDienstStop"
        Me.btnDienstStop.Size = New System.Drawing.Size(96, 23)
        Me.btnDienstStop.TabIndex = 7
        Me.btnDienstStop.Text = "Server stoppen"
        Me.ToolTip1.SetToolTip(Me.btnDienstStop, "Stoppt den Dienst zur Anrufüberwachung.")
        '
        'btnDienstStart
        '
        Me.btnDienstStart.Enabled = False
        Me.btnDienstStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDienstStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDienstStart.Location = New System.Drawing.Point(552, 216)
        Me.btnDienstStart.Name = "btnDienstStart"
        Me.btnDienstStart.Size = New System.Drawing.Size(96, 23)
        Me.btnDienstStart.TabIndex = 6
        Me.btnDienstStart.Text = "Server starten"
        Me.ToolTip1.SetToolTip(Me.btnDienstStart, "Startet den Dienst zur Anrufüberwachung.")
        '
        'btnAdressbuch
        '
        Me.btnAdressbuch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdressbuch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdressbuch.Location = New System.Drawing.Point(552, 72)
        Me.btnAdressbuch.Name = "btnAdressbuch"
        Me.btnAdressbuch.Size = New System.Drawing.Size(96, 23)
        Me.btnAdressbuch.TabIndex = 5
        Me.btnAdressbuch.Text = "Adressbuch"
        Me.ToolTip1.SetToolTip(Me.btnAdressbuch, "Verwaltung der Adressbücher.")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbHistory)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(536, 216)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "History"
        '
        'lbHistory
        '
        Me.lbHistory.HorizontalScrollbar = True
        Me.lbHistory.Location = New System.Drawing.Point(8, 24)
        Me.lbHistory.Name = "lbHistory"
        Me.lbHistory.Size = New System.Drawing.Size(520, 186)
        Me.lbHistory.TabIndex = 0
        '
        'tbTapiPfad
        '
        Me.tbTapiPfad.Location = New System.Drawing.Point(8, 104)
        Me.tbTapiPfad.Name = "tbTapiPfad"
        Me.tbTapiPfad.Size = New System.Drawing.Size(520, 23)
        Me.tbTapiPfad.TabIndex = 3
        Me.tbTapiPfad.Text = "tbTapiPfad"
        Me.tbTapiPfad.Visible = False
        '
        'XpButton1
        '
        Me.XpButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton1.Location = New System.Drawing.Point(552, 40)
        Me.XpButton1.Name = "XpButton1"
        Me.XpButton1.Size = New System.Drawing.Size(96, 23)
        Me.XpButton1.TabIndex = 1
        Me.XpButton1.Text = "Minimieren"
        Me.ToolTip1.SetToolTip(Me.XpButton1, "Minimiert Call-ID Pure Server.")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnÜbernehmen)
        Me.GroupBox1.Controls.Add(Me.lDavidRoot)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lUser)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lizenz"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(8, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(16, 24)
        Me.Panel1.TabIndex = 7
        '
        'btnÜbernehmen
        '
        Me.btnÜbernehmen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnÜbernehmen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnÜbernehmen.Location = New System.Drawing.Point(424, 24)
        Me.btnÜbernehmen.Name = "btnÜbernehmen"
        Me.btnÜbernehmen.Size = New System.Drawing.Size(88, 23)
        Me.btnÜbernehmen.TabIndex = 6
        Me.btnÜbernehmen.Text = "Übernehmen"
        '
        'lDavidRoot
        '
        Me.lDavidRoot.Location = New System.Drawing.Point(302, 48)
        Me.lDavidRoot.Name = "lDavidRoot"
        Me.lDavidRoot.Size = New System.Drawing.Size(234, 23)
        Me.lDavidRoot.TabIndex = 5
        Me.lDavidRoot.Text = "Label3"
        Me.lDavidRoot.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(112, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(304, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lizenzschlüssel:"
        '
        'lUser
        '
        Me.lUser.AutoSize = True
        Me.lUser.Location = New System.Drawing.Point(112, 56)
        Me.lUser.Name = "lUser"
        Me.lUser.Size = New System.Drawing.Size(13, 13)
        Me.lUser.TabIndex = 4
        Me.lUser.Text = "1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(272, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Useranzahl:"
        '
        'niICO
        '
        Me.niICO.Icon = CType(resources.GetObject("niICO.Icon"), System.Drawing.Icon)
        Me.niICO.Text = "Call-ID Pure Server"
        Me.niICO.Visible = True
        '
        'tLizenzchecker
        '
        Me.tLizenzchecker.Enabled = True
        Me.tLizenzchecker.Interval = 25000
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Log File|*.log"
        Me.SaveFileDialog1.Title = "Speichern unter..."
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(656, 358)
        Me.Controls.Add(Me.NicePanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Call-ID Pure Server 1.8"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        Me.NicePanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
