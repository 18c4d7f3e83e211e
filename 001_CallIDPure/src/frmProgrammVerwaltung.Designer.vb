<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgrammVerwaltung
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
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents XpButton5 As NETXP.Controls.XPButton
    Friend WithEvents XpButton6 As NETXP.Controls.XPButton
    Friend WithEvents XpButton8 As NETXP.Controls.XPButton
    Friend WithEvents XpButton9 As NETXP.Controls.XPButton
    Friend WithEvents tvBaum As System.Windows.Forms.TreeView
    Friend WithEvents cmTest As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents btnDel As NETXP.Controls.XPButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgrammVerwaltung))
        Me.NicePanel1 = New PureComponents.NicePanel.NicePanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.XpButton9 = New NETXP.Controls.XPButton
        Me.XpButton8 = New NETXP.Controls.XPButton
        Me.btnDel = New NETXP.Controls.XPButton
        Me.XpButton6 = New NETXP.Controls.XPButton
        Me.XpButton5 = New NETXP.Controls.XPButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tvBaum = New System.Windows.Forms.TreeView
        Me.cmTest = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NicePanel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'NicePanel1
        '
        Me.NicePanel1.BackColor = System.Drawing.Color.Transparent
        Me.NicePanel1.CloseButton = True
        Me.NicePanel1.CollapseButton = False
        Dim ContainerImage1 As PureComponents.NicePanel.ContainerImage = New PureComponents.NicePanel.ContainerImage
        ContainerImage1.Alignment = System.Drawing.ContentAlignment.BottomRight
        ContainerImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        ContainerImage1.Image = Nothing
        ContainerImage1.Size = PureComponents.NicePanel.ContainerImageSize.Normal
        ContainerImage1.Transparency = 50
        Me.NicePanel1.ContainerImage = ContainerImage1
        Me.NicePanel1.ContextMenuButton = False
        Me.NicePanel1.Controls.Add(Me.GroupBox3)
        Me.NicePanel1.Controls.Add(Me.GroupBox2)
        Me.NicePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Dim HeaderImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        HeaderImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage1.Image = Nothing
        Me.NicePanel1.FooterImage = HeaderImage1
        Me.NicePanel1.FooterText = "© 2005 Nordlicht Media"
        Me.NicePanel1.ForeColor = System.Drawing.Color.Black
        Dim HeaderImage2 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        HeaderImage2.ClipArt = PureComponents.NicePanel.ImageClipArt.XP
        HeaderImage2.Image = Nothing
        Me.NicePanel1.HeaderImage = HeaderImage2
        Me.NicePanel1.HeaderText = "Programmverwaltung"
        Me.NicePanel1.IsExpanded = True
        Me.NicePanel1.Location = New System.Drawing.Point(0, 0)
        Me.NicePanel1.Name = "NicePanel1"
        Me.NicePanel1.OriginalFooterVisible = True
        Me.NicePanel1.OriginalHeight = 0
        Me.NicePanel1.Resizable = False
        Me.NicePanel1.Size = New System.Drawing.Size(656, 438)
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle = New PureComponents.NicePanel.ContainerStyle
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        ContainerStyle1.BaseColor = System.Drawing.Color.Transparent
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.BorderStyle = PureComponents.NicePanel.BorderStyle.ThreeD
        ContainerStyle1.CaptionAlign = PureComponents.NicePanel.CaptionAlign.Left
        ContainerStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(252, Byte), Integer))
        ContainerStyle1.FillStyle = PureComponents.NicePanel.FillStyle.DiagonalForward
        ContainerStyle1.FlashItemBackColor = System.Drawing.Color.Red
        ContainerStyle1.FocusItemBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        ContainerStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        ContainerStyle1.Shape = PureComponents.NicePanel.Shape.Rectangle
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle
        PanelStyle1.ContainerStyle = ContainerStyle1
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle1.FadeColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle1.FillStyle = PureComponents.NicePanel.FillStyle.Gradient
        PanelHeaderStyle1.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle1.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle1.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelHeaderStyle1.Size = PureComponents.NicePanel.PanelHeaderSize.Small
        PanelStyle1.FooterStyle = PanelHeaderStyle1
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle2.FadeColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle2.FillStyle = PureComponents.NicePanel.FillStyle.Solid
        PanelHeaderStyle2.FlashBackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(1, Byte), Integer))
        PanelHeaderStyle2.FlashFadeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(159, Byte), Integer))
        PanelHeaderStyle2.FlashForeColor = System.Drawing.Color.White
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelHeaderStyle2.Size = PureComponents.NicePanel.PanelHeaderSize.Normal
        PanelStyle1.HeaderStyle = PanelHeaderStyle2
        Me.NicePanel1.Style = PanelStyle1
        Me.NicePanel1.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.XpButton9)
        Me.GroupBox3.Controls.Add(Me.XpButton8)
        Me.GroupBox3.Controls.Add(Me.btnDel)
        Me.GroupBox3.Controls.Add(Me.XpButton6)
        Me.GroupBox3.Controls.Add(Me.XpButton5)
        Me.GroupBox3.Location = New System.Drawing.Point(544, 24)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(104, 392)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'XpButton9
        '
        Me.XpButton9.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.XpButton9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton9.Image = CType(resources.GetObject("XpButton9.Image"), System.Drawing.Image)
        Me.XpButton9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton9.Location = New System.Drawing.Point(8, 360)
        Me.XpButton9.Name = "XpButton9"
        Me.XpButton9.Size = New System.Drawing.Size(88, 23)
        Me.XpButton9.TabIndex = 5
        Me.XpButton9.Text = "Schließen"
        Me.ToolTip1.SetToolTip(Me.XpButton9, "Programmverwaltung verlassen.")
        '
        'XpButton8
        '
        Me.XpButton8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton8.Image = CType(resources.GetObject("XpButton8.Image"), System.Drawing.Image)
        Me.XpButton8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton8.Location = New System.Drawing.Point(8, 328)
        Me.XpButton8.Name = "XpButton8"
        Me.XpButton8.Size = New System.Drawing.Size(88, 23)
        Me.XpButton8.TabIndex = 4
        Me.XpButton8.Text = "Speichern"
        Me.ToolTip1.SetToolTip(Me.XpButton8, "Programmverwaltung speichern.")
        '
        'btnDel
        '
        Me.btnDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDel.Image = CType(resources.GetObject("btnDel.Image"), System.Drawing.Image)
        Me.btnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDel.Location = New System.Drawing.Point(8, 88)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(88, 23)
        Me.btnDel.TabIndex = 3
        Me.btnDel.Text = "Entfernen"
        Me.ToolTip1.SetToolTip(Me.btnDel, "Den ausgewählten Eintrag in der Liste entfernen.")
        '
        'XpButton6
        '
        Me.XpButton6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton6.Image = CType(resources.GetObject("XpButton6.Image"), System.Drawing.Image)
        Me.XpButton6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton6.Location = New System.Drawing.Point(8, 56)
        Me.XpButton6.Name = "XpButton6"
        Me.XpButton6.Size = New System.Drawing.Size(88, 23)
        Me.XpButton6.TabIndex = 2
        Me.XpButton6.Text = "Editieren"
        Me.ToolTip1.SetToolTip(Me.XpButton6, "Den ausgewählten Eintrag in der Liste editieren.")
        '
        'XpButton5
        '
        Me.XpButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.XpButton5.Image = CType(resources.GetObject("XpButton5.Image"), System.Drawing.Image)
        Me.XpButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpButton5.Location = New System.Drawing.Point(8, 24)
        Me.XpButton5.Name = "XpButton5"
        Me.XpButton5.Size = New System.Drawing.Size(88, 23)
        Me.XpButton5.TabIndex = 1
        Me.XpButton5.Text = "Hinzufügen"
        Me.ToolTip1.SetToolTip(Me.XpButton5, "Ein neues Programm hinzufügen.")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tvBaum)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(536, 392)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'tvBaum
        '
        Me.tvBaum.ContextMenu = Me.cmTest
        Me.tvBaum.LabelEdit = True
        Me.tvBaum.Location = New System.Drawing.Point(8, 16)
        Me.tvBaum.Name = "tvBaum"
        Me.tvBaum.Size = New System.Drawing.Size(520, 368)
        Me.tvBaum.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.tvBaum, "Liste der Programme.")
        '
        'cmTest
        '
        Me.cmTest.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Programme"
        '
        'frmProgrammVerwaltung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 438)
        Me.Controls.Add(Me.NicePanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProgrammVerwaltung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programmverwaltung"
        Me.NicePanel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
