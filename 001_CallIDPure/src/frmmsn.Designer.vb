<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmsn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents NicePanel1 As PureComponents.NicePanel.NicePanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbMsn As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents XpButton1 As NETXP.Controls.XPButton
    Friend WithEvents XpButton2 As NETXP.Controls.XPButton
    Friend WithEvents XpButton3 As NETXP.Controls.XPButton
    Friend WithEvents XpButton4 As NETXP.Controls.XPButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> private sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim NicePanel1_ContainerImage As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage
        Dim NicePanel1_FooterImage As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim NicePanel1_HeaderImage As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim NicePanel1_Style As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle
        Dim PanelStyle1 As PureComponents.NicePanel.ContainerStyle = New PureComponents.NicePanel.ContainerStyle
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmsn))
        Me.NicePanel1 = New PureComponents.NicePanel.NicePanel
        Me.XpButton4 = New NETXP.Controls.XPButton
        Me.XpButton3 = New NETXP.Controls.XPButton
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.XpButton2 = New NETXP.Controls.XPButton
        Me.XpButton1 = New NETXP.Controls.XPButton
        Me.tbMsn = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NicePanel1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NicePanel1
        '
        Me.NicePanel1.BackColor = System.Drawing.Color.Transparent
        Me.NicePanel1.CloseButton = True
        Me.NicePanel1.CollapseButton = False
        NicePanel1_ContainerImage.Alignment = System.Drawing.ContentAlignment.TopRight
        NicePanel1_ContainerImage.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        NicePanel1_ContainerImage.Image = Nothing
        NicePanel1_ContainerImage.Size = PureComponents.NicePanel.ContainerImageSize.Original
        NicePanel1_ContainerImage.Transparency = 50
        Me.NicePanel1.ContainerImage = NicePanel1_ContainerImage
        Me.NicePanel1.ContextMenuButton = False
        Me.NicePanel1.Controls.Add(Me.XpButton4)
        Me.NicePanel1.Controls.Add(Me.XpButton3)
        Me.NicePanel1.Controls.Add(Me.DataGrid1)
        Me.NicePanel1.Controls.Add(Me.GroupBox1)
        Me.NicePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        NicePanel1_FooterImage.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        NicePanel1_FooterImage.Image = Nothing
        Me.NicePanel1.FooterImage = NicePanel1_FooterImage
        Me.NicePanel1.FooterText = "PureComponents NicePanel for .NET WinForms V1.0."
        Me.NicePanel1.FooterVisible = False
        Me.NicePanel1.ForeColor = System.Drawing.Color.Black
        NicePanel1_HeaderImage.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        NicePanel1_HeaderImage.Image = Nothing
        Me.NicePanel1.HeaderImage = NicePanel1_HeaderImage
        Me.NicePanel1.HeaderText = "MSN Verwaltung"
        Me.NicePanel1.IsExpanded = True
        Me.NicePanel1.Location = New System.Drawing.Point(0, 0)
        Me.NicePanel1.MouseMoveTarget = PureComponents.NicePanel.MouseMoveTarget.ControlBorders
        Me.NicePanel1.Name = "NicePanel1"
        Me.NicePanel1.OriginalFooterVisible = False
        Me.NicePanel1.OriginalHeight = 0
        Me.NicePanel1.Resizable = False
        Me.NicePanel1.Size = New System.Drawing.Size(400, 334)
        PanelStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        PanelStyle1.BaseColor = System.Drawing.Color.Transparent
        PanelStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        PanelStyle1.BorderStyle = PureComponents.NicePanel.BorderStyle.SeparatorPanel
        PanelStyle1.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Left
        PanelStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(252, Byte), Integer))
        PanelStyle1.FillStyle = PureComponents.NicePanel.FillStyle.DiagonalBackward
        PanelStyle1.FlashItemBackColor = System.Drawing.Color.Red
        PanelStyle1.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        PanelStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PanelStyle1.ForeColor = System.Drawing.Color.Black
        PanelStyle1.Shape = PureComponents.NicePanel.Shape.Standard
        NicePanel1_Style.ContainerStyle = PanelStyle1
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle1.FillStyle = PureComponents.NicePanel.FillStyle.Vertical
        PanelHeaderStyle1.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle1.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle1.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle1.Size = PureComponents.NicePanel.PanelHeaderSize.Small
        NicePanel1_Style.FooterStyle = PanelHeaderStyle1
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.Horizontal
        PanelHeaderStyle2.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle2.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle2.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle2.Size = PureComponents.NicePanel.PanelHeaderSize.Small
        NicePanel1_Style.HeaderStyle = PanelHeaderStyle2
        Me.NicePanel1.Style = NicePanel1_Style
        Me.NicePanel1.TabIndex = 0
        '
        'XpButton4
        '
        Me.XpButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton4.Image = CType(resources.GetObject("XpButton4.Image"), System.Drawing.Image)
        Me.XpButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton4.Location = New System.Drawing.Point(304, 304)
        Me.XpButton4.Name = "XpButton4"
        Me.XpButton4.Size = New System.Drawing.Size(88, 24)
        Me.XpButton4.TabIndex = 6
        Me.XpButton4.Text = "Abbrechen"
        Me.ToolTip1.SetToolTip(Me.XpButton4, "MSN-Verwaltung ohne speichern verlassen.")
        '
        'XpButton3
        '
        Me.XpButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton3.Image = CType(resources.GetObject("XpButton3.Image"), System.Drawing.Image)
        Me.XpButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton3.Location = New System.Drawing.Point(216, 304)
        Me.XpButton3.Name = "XpButton3"
        Me.XpButton3.Size = New System.Drawing.Size(80, 24)
        Me.XpButton3.TabIndex = 5
        Me.XpButton3.Text = "Speichern"
        Me.ToolTip1.SetToolTip(Me.XpButton3, "Speichert die Einstellungen.")
        '
        'DataGrid1
        '
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 152)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(384, 144)
        Me.DataGrid1.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.DataGrid1, "Liste der zu signalisierenden MSN-Nummern.")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.XpButton2)
        Me.GroupBox1.Controls.Add(Me.XpButton1)
        Me.GroupBox1.Controls.Add(Me.tbMsn)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.tbName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 112)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'XpButton2
        '
        Me.XpButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton2.Image = CType(resources.GetObject("XpButton2.Image"), System.Drawing.Image)
        Me.XpButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton2.Location = New System.Drawing.Point(296, 79)
        Me.XpButton2.Name = "XpButton2"
        Me.XpButton2.Size = New System.Drawing.Size(80, 23)
        Me.XpButton2.TabIndex = 3
        Me.XpButton2.Text = "Entfernen"
        Me.ToolTip1.SetToolTip(Me.XpButton2, "Entfernt den ausgewählten Eintrag aus der Liste.")
        '
        'XpButton1
        '
        Me.XpButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton1.Image = CType(resources.GetObject("XpButton1.Image"), System.Drawing.Image)
        Me.XpButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton1.Location = New System.Drawing.Point(296, 31)
        Me.XpButton1.Name = "XpButton1"
        Me.XpButton1.Size = New System.Drawing.Size(80, 23)
        Me.XpButton1.TabIndex = 2
        Me.XpButton1.Text = "Einfügen"
        Me.ToolTip1.SetToolTip(Me.XpButton1, "Fügt die Daten in die zu signalisierenden MSN-Liste hinzu.")
        '
        'tbMsn
        '
        Me.tbMsn.Location = New System.Drawing.Point(24, 80)
        Me.tbMsn.Name = "tbMsn"
        Me.tbMsn.Size = New System.Drawing.Size(240, 20)
        Me.tbMsn.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.tbMsn, "MSN-Nummer die Signalisiert werden soll.")
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "MSN:"
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(24, 32)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(240, 20)
        Me.tbName.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.tbName, "Name der MSN-Nummer z.B. Zentrale.")
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'frmmsn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(400, 334)
        Me.Controls.Add(Me.NicePanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmmsn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MSN verwaltung"
        Me.TransparencyKey = System.Drawing.Color.Tan
        Me.NicePanel1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End sub

End Class
