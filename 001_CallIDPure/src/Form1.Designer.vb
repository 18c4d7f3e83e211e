<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents NicePanel1 As PureComponents.NicePanel.NicePanel
    Friend WithEvents lName As System.Windows.Forms.Label
    Friend WithEvents lFirma As System.Windows.Forms.Label
    Friend WithEvents lNummer As System.Windows.Forms.Label
    Friend WithEvents lMsn As System.Windows.Forms.Label
    Friend WithEvents tAnrufcheck As System.Windows.Forms.Timer
    Friend WithEvents cmMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents miAdresskarte As System.Windows.Forms.MenuItem
    Friend WithEvents miNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents miProgramme As System.Windows.Forms.MenuItem
    Friend WithEvents miAnrufhistory As System.Windows.Forms.MenuItem
    Friend WithEvents miMsn As System.Windows.Forms.MenuItem
    Friend WithEvents miAnrufinfo As System.Windows.Forms.MenuItem
    Friend WithEvents miProgrammverwaltung As System.Windows.Forms.MenuItem
    Friend WithEvents miVideo As System.Windows.Forms.MenuItem
    Friend WithEvents miBeenden As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim HeaderImage1 As PureComponents.NicePanel.HeaderImage = New PureComponents.NicePanel.HeaderImage
        Dim PanelStyle1 As PureComponents.NicePanel.PanelStyle = New PureComponents.NicePanel.PanelStyle
        Dim ContainerStyle1 As PureComponents.NicePanel.ContainerStyle = New PureComponents.NicePanel.ContainerStyle
        Dim PanelHeaderStyle1 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        Dim PanelHeaderStyle2 As PureComponents.NicePanel.PanelHeaderStyle = New PureComponents.NicePanel.PanelHeaderStyle
        Me.NicePanel1 = New PureComponents.NicePanel.NicePanel
        Me.lName = New System.Windows.Forms.Label
        Me.lFirma = New System.Windows.Forms.Label
        Me.lNummer = New System.Windows.Forms.Label
        Me.lMsn = New System.Windows.Forms.Label
        Me.tAnrufcheck = New System.Windows.Forms.Timer(Me.components)
        Me.cmMenu = New System.Windows.Forms.ContextMenu
        Me.miAdresskarte = New System.Windows.Forms.MenuItem
        Me.miNotiz = New System.Windows.Forms.MenuItem
        Me.miProgramme = New System.Windows.Forms.MenuItem
        Me.miAnrufhistory = New System.Windows.Forms.MenuItem
        Me.miMsn = New System.Windows.Forms.MenuItem
        Me.miAnrufinfo = New System.Windows.Forms.MenuItem
        Me.miProgrammverwaltung = New System.Windows.Forms.MenuItem
        Me.miVideo = New System.Windows.Forms.MenuItem
        Me.miBeenden = New System.Windows.Forms.MenuItem
        Me.NicePanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NicePanel1
        '
        Me.NicePanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.NicePanel1.CloseButton = True
        Me.NicePanel1.MinimizeButton = True
        Me.NicePanel1.ContextMenu = Me.cmMenu
        Me.NicePanel1.Controls.Add(Me.lName)
        Me.NicePanel1.Controls.Add(Me.lFirma)
        Me.NicePanel1.Controls.Add(Me.lNummer)
        Me.NicePanel1.Controls.Add(Me.lMsn)
        Me.NicePanel1.Dock = System.Windows.Forms.DockStyle.Fill
        HeaderImage1.ClipArt = PureComponents.NicePanel.ImageClipArt.None
        HeaderImage1.Image = Global.Call_ID_Pure.My.Resources.Resources.Call_ID_Pure_Client_64
        Me.NicePanel1.HeaderImage = HeaderImage1
        Me.NicePanel1.FooterText = ""
        Me.NicePanel1.ForeColor = System.Drawing.Color.Black
        Me.NicePanel1.Location = New System.Drawing.Point(0, 0)
        Me.NicePanel1.Name = "NicePanel1"
        Me.NicePanel1.Size = New System.Drawing.Size(320, 150)
        ContainerStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(142, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(231, Byte), Integer))
        ContainerStyle1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(150, Byte), Integer))
        ContainerStyle1.FocusItemBackColor = System.Drawing.Color.White
        ContainerStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ContainerStyle1.ForeColor = System.Drawing.Color.Black
        PanelStyle1.ContainerStyle = ContainerStyle1
        PanelHeaderStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(9, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(127, Byte), Integer))
        PanelHeaderStyle1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        PanelHeaderStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(198, Byte), Integer), CType(CType(237, Byte), Integer))
        PanelStyle1.FooterStyle = PanelHeaderStyle1
        PanelHeaderStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(102, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(215, Byte), Integer))
        PanelHeaderStyle2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(227, Byte), Integer))
        PanelHeaderStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        PanelHeaderStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(251, Byte), Integer))
        PanelStyle1.HeaderStyle = PanelHeaderStyle2
        Me.NicePanel1.Style = PanelStyle1
        Me.NicePanel1.TabIndex = 0
        '
        'lName
        '
        Me.lName.BackColor = System.Drawing.Color.Transparent
        Me.lName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lName.Location = New System.Drawing.Point(16, 32)
        Me.lName.Name = "lName"
        Me.lName.Size = New System.Drawing.Size(288, 24)
        Me.lName.Text = ""
        '
        'lFirma
        '
        Me.lFirma.BackColor = System.Drawing.Color.Transparent
        Me.lFirma.Location = New System.Drawing.Point(16, 60)
        Me.lFirma.Name = "lFirma"
        Me.lFirma.Size = New System.Drawing.Size(288, 20)
        Me.lFirma.Text = ""
        '
        'lNummer
        '
        Me.lNummer.BackColor = System.Drawing.Color.Transparent
        Me.lNummer.Location = New System.Drawing.Point(16, 82)
        Me.lNummer.Name = "lNummer"
        Me.lNummer.Size = New System.Drawing.Size(288, 20)
        Me.lNummer.Text = ""
        '
        'lMsn
        '
        Me.lMsn.BackColor = System.Drawing.Color.Transparent
        Me.lMsn.Location = New System.Drawing.Point(16, 104)
        Me.lMsn.Name = "lMsn"
        Me.lMsn.Size = New System.Drawing.Size(288, 20)
        Me.lMsn.Text = ""
        '
        'tAnrufcheck
        '
        Me.tAnrufcheck.Interval = 1000
        '
        'cmMenu
        '
        Me.cmMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miAdresskarte, Me.miNotiz, Me.miProgramme, Me.miAnrufhistory, Me.miMsn, Me.miAnrufinfo, Me.miProgrammverwaltung, Me.miVideo, Me.miBeenden})
        Me.miAdresskarte.Text = "Adresskarte öffnen"
        Me.miNotiz.Text = "Notiz"
        Me.miProgramme.Text = "Programme"
        Me.miAnrufhistory.Text = "Anrufhistory"
        Me.miMsn.Text = "MSN Verwaltung"
        Me.miAnrufinfo.Text = "Anrufinfo"
        Me.miProgrammverwaltung.Text = "Programmverwaltung"
        Me.miVideo.Text = "Video"
        Me.miBeenden.Text = "Beenden"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 150)
        Me.ContextMenu = Me.cmMenu
        Me.Controls.Add(Me.NicePanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Call-ID Pure"
        Me.NicePanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
