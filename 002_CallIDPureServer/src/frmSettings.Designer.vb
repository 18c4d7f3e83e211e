Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Die Form überschreibt den Löschvorgang der Basisklasse.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbLogPfad As System.Windows.Forms.TextBox
    Friend WithEvents btnDir As NETXP.Controls.XPButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSave As NETXP.Controls.XPButton
    Friend WithEvents btnClose As NETXP.Controls.XPButton
    Friend WithEvents fbdDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents nudTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbMiniStart As System.Windows.Forms.CheckBox
    Friend WithEvents sfdDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbUserName As System.Windows.Forms.TextBox
    Friend WithEvents tbUserPW As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chbAdressakt As System.Windows.Forms.CheckBox
    Friend WithEvents chbBenutzer As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnAccTest As NETXP.Controls.XPButton
    Friend WithEvents chbZHinzufügen As NETXP.Controls.XPCheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbZeichenkette As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudZEntfernen As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCreateInfo As NETXP.Controls.XPButton
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist nur mit dem Windows Form-Designer möglich.  
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim ContainerImage1 As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle
        Dim HeaderImage2 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim HeaderImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim PanelHeaderStyle3 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle
        ContainerStyle1 = New PureComponents.NicePanel.ContainerStyle
        PanelHeaderStyle3 = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle2 = New PureComponents.NicePanel.PanelHeaderStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.NicePanel1 = New PureComponents.NicePanel.NicePanel
        Me.btnCreateInfo = New NETXP.Controls.XPButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudZEntfernen = New System.Windows.Forms.NumericUpDown
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.tbZeichenkette = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chbZHinzufügen = New NETXP.Controls.XPCheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnAccTest = New NETXP.Controls.XPButton
        Me.tbUserPW = New System.Windows.Forms.TextBox
        Me.tbUserName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chbBenutzer = New System.Windows.Forms.CheckBox
        Me.btnClose = New NETXP.Controls.XPButton
        Me.btnSave = New NETXP.Controls.XPButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cbMiniStart = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnDir = New NETXP.Controls.XPButton
        Me.tbLogPfad = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chbAdressakt = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.nudTime = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fbdDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.sfdDialog = New System.Windows.Forms.SaveFileDialog
        Me.NicePanel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudZEntfernen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NicePanel1
        '
        Me.NicePanel1.BackColor = System.Drawing.Color.Transparent
        Me.NicePanel1.CollapseButton = False
        ContainerImage1.Alignment = System.Drawing.ContentAlignment.BottomRight
        ContainerImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.IconStar
        ContainerImage1.Image = Nothing
        ContainerImage1.Size = PureComponents.NicePanel.ContainerImageSize.Small
        ContainerImage1.Transparency = 50
        Me.NicePanel1.ContainerImage = ContainerImage1
        Me.NicePanel1.ContextMenuButton = False
        Me.NicePanel1.Controls.Add(Me.btnCreateInfo)
        Me.NicePanel1.Controls.Add(Me.GroupBox6)
        Me.NicePanel1.Controls.Add(Me.GroupBox5)
        Me.NicePanel1.Controls.Add(Me.GroupBox4)
        Me.NicePanel1.Controls.Add(Me.btnClose)
        Me.NicePanel1.Controls.Add(Me.btnSave)
        Me.NicePanel1.Controls.Add(Me.GroupBox3)
        Me.NicePanel1.Controls.Add(Me.GroupBox2)
        Me.NicePanel1.Controls.Add(Me.GroupBox1)
        Me.NicePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        HeaderImage2.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage2.Image = Nothing
        Me.NicePanel1.FooterImage = HeaderImage2
        Me.NicePanel1.FooterText = ""
        Me.NicePanel1.FooterVisible = False
        Me.NicePanel1.ForeColor = System.Drawing.Color.Black
        HeaderImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.IconStar
        HeaderImage1.Image = Nothing
        Me.NicePanel1.HeaderImage = HeaderImage1
        Me.NicePanel1.HeaderText = "Einstellungen"
        Me.NicePanel1.IsExpanded = True
        Me.NicePanel1.Location = New System.Drawing.Point(0, 0)
        Me.NicePanel1.Name = "NicePanel1"
        Me.NicePanel1.OriginalFooterVisible = False
        Me.NicePanel1.OriginalHeight = 0
        Me.NicePanel1.Resizable = False
        Me.NicePanel1.Size = New System.Drawing.Size(392, 480)
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        ContainerStyle1.BaseColor = System.Drawing.Color.Transparent
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.BorderStyle = PureComponents.NicePanel.BorderStyle.CurvyCorners
        ContainerStyle1.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Left
        ContainerStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(252, Byte), Integer))
        ContainerStyle1.FillStyle = PureComponents.NicePanel.FillStyle.DiagonalBackward
        ContainerStyle1.FlashItemBackColor = System.Drawing.Color.Red
        ContainerStyle1.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        ContainerStyle1.Shape = PureComponents.NicePanel.Shape.Rectangle
        PanelStyle1.ContainerStyle = ContainerStyle1
        PanelHeaderStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle3.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle3.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle3.FillStyle = PureComponents.NicePanel.FillStyle.TopBottom
        PanelHeaderStyle3.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle3.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle3.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle3.Size = PureComponents.NicePanel.PanelHeaderSize.Small
        PanelStyle1.FooterStyle = PanelHeaderStyle3
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.LeftRight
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
        'btnCreateInfo
        '
        Me.btnCreateInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateInfo.Location = New System.Drawing.Point(8, 448)
        Me.btnCreateInfo.Name = "btnCreateInfo"
        Me.btnCreateInfo.Size = New System.Drawing.Size(75, 23)
        Me.btnCreateInfo.TabIndex = 10
        Me.btnCreateInfo.Text = "Info erstellen"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.nudZEntfernen)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 312)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(376, 48)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(62, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(304, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Anzahl der Zeichen die entfernt werden sollen"
        '
        'nudZEntfernen
        '
        Me.nudZEntfernen.Location = New System.Drawing.Point(16, 16)
        Me.nudZEntfernen.Name = "nudZEntfernen"
        Me.nudZEntfernen.Size = New System.Drawing.Size(40, 20)
        Me.nudZEntfernen.TabIndex = 7
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.tbZeichenkette)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.chbZHinzufügen)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 360)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(376, 80)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        '
        'tbZeichenkette
        '
        Me.tbZeichenkette.Enabled = False
        Me.tbZeichenkette.Location = New System.Drawing.Point(88, 48)
        Me.tbZeichenkette.Name = "tbZeichenkette"
        Me.tbZeichenkette.Size = New System.Drawing.Size(176, 20)
        Me.tbZeichenkette.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(16, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 17)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Zeichenkette:"
        '
        'chbZHinzufügen
        '
        Me.chbZHinzufügen.BackColor = System.Drawing.Color.Transparent
        Me.chbZHinzufügen.Location = New System.Drawing.Point(16, 16)
        Me.chbZHinzufügen.Name = "chbZHinzufügen"
        Me.chbZHinzufügen.Size = New System.Drawing.Size(128, 24)
        Me.chbZHinzufügen.TabIndex = 7
        Me.chbZHinzufügen.Text = "Zeichen hinzufügen"
        Me.chbZHinzufügen.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Controls.Add(Me.chbBenutzer)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(376, 96)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Tobit Login"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnAccTest)
        Me.Panel2.Controls.Add(Me.tbUserPW)
        Me.Panel2.Controls.Add(Me.tbUserName)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(8, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(328, 48)
        Me.Panel2.TabIndex = 5
        '
        'btnAccTest
        '
        Me.btnAccTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAccTest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAccTest.Location = New System.Drawing.Point(240, 24)
        Me.btnAccTest.Name = "btnAccTest"
        Me.btnAccTest.Size = New System.Drawing.Size(40, 24)
        Me.btnAccTest.TabIndex = 4
        Me.btnAccTest.Text = "Test"
        '
        'tbUserPW
        '
        Me.tbUserPW.Location = New System.Drawing.Point(72, 24)
        Me.tbUserPW.Name = "tbUserPW"
        Me.tbUserPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.tbUserPW.Size = New System.Drawing.Size(160, 20)
        Me.tbUserPW.TabIndex = 3
        '
        'tbUserName
        '
        Me.tbUserName.Location = New System.Drawing.Point(72, 0)
        Me.tbUserName.Name = "tbUserName"
        Me.tbUserName.Size = New System.Drawing.Size(160, 20)
        Me.tbUserName.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 18)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Passwort:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Loginname:"
        '
        'chbBenutzer
        '
        Me.chbBenutzer.Location = New System.Drawing.Point(16, 16)
        Me.chbBenutzer.Name = "chbBenutzer"
        Me.chbBenutzer.Size = New System.Drawing.Size(328, 24)
        Me.chbBenutzer.TabIndex = 4
        Me.chbBenutzer.Text = "Mit anderem Benutzeraccount einloggen"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(312, 448)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Schließen"
        '
        'btnSave
        '
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(232, 448)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Speichern"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbMiniStart)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 256)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(376, 56)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sonstige"
        '
        'cbMiniStart
        '
        Me.cbMiniStart.Location = New System.Drawing.Point(16, 24)
        Me.cbMiniStart.Name = "cbMiniStart"
        Me.cbMiniStart.Size = New System.Drawing.Size(120, 24)
        Me.cbMiniStart.TabIndex = 0
        Me.cbMiniStart.Text = "Minimiert starten"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnDir)
        Me.GroupBox2.Controls.Add(Me.tbLogPfad)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 48)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Logfile"
        '
        'btnDir
        '
        Me.btnDir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDir.Location = New System.Drawing.Point(344, 16)
        Me.btnDir.Name = "btnDir"
        Me.btnDir.Size = New System.Drawing.Size(24, 23)
        Me.btnDir.TabIndex = 2
        Me.btnDir.Text = "..."
        '
        'tbLogPfad
        '
        Me.tbLogPfad.Location = New System.Drawing.Point(48, 16)
        Me.tbLogPfad.Name = "tbLogPfad"
        Me.tbLogPfad.Size = New System.Drawing.Size(288, 20)
        Me.tbLogPfad.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Pfad:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chbAdressakt)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 80)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Adressaktualisierung"
        '
        'chbAdressakt
        '
        Me.chbAdressakt.Location = New System.Drawing.Point(16, 16)
        Me.chbAdressakt.Name = "chbAdressakt"
        Me.chbAdressakt.Size = New System.Drawing.Size(208, 24)
        Me.chbAdressakt.TabIndex = 5
        Me.chbAdressakt.Text = "Adressaktualisierung aktivieren"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.nudTime)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(8, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(344, 32)
        Me.Panel1.TabIndex = 4
        '
        'nudTime
        '
        Me.nudTime.Location = New System.Drawing.Point(72, 0)
        Me.nudTime.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudTime.Name = "nudTime"
        Me.nudTime.Size = New System.Drawing.Size(40, 20)
        Me.nudTime.TabIndex = 1
        Me.nudTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(116, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "(Stunden)"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Zeitintervall:"
        '
        'sfdDialog
        '
        Me.sfdDialog.Filter = "Log-Datei|*.log"
        '
        'frmSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 480)
        Me.Controls.Add(Me.NicePanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Einstellungen"
        Me.NicePanel1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nudZEntfernen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.nudTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
