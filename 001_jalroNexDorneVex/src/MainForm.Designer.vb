<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 設計工具所需的程序
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具來進行修改。
    '請不要以程式碼編輯器來修改它。
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents PanelMenuBorder As System.Windows.Forms.Panel
    Friend WithEvents PanelMenu As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pbxBackground As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Protected WithEvents bnUpdate As MyXPButton.MyXPButton
    Protected WithEvents MyXPButton1 As MyXPButton.MyXPButton
    Protected WithEvents MyXPButton2 As MyXPButton.MyXPButton
    Protected WithEvents MyXPButton3 As MyXPButton.MyXPButton
    Protected WithEvents MyXPButton4 As MyXPButton.MyXPButton
    Friend WithEvents lbCurrentGroup As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents icoMin As System.Windows.Forms.Label
    Friend WithEvents icoClose As System.Windows.Forms.Label
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents icoCloseMenu As System.Windows.Forms.Label
    Friend WithEvents imgsCloseMenu As System.Windows.Forms.ImageList
    Friend WithEvents imgsOpenMenu As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelSplit As System.Windows.Forms.Panel
    Friend WithEvents lbLanguage As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAbout As System.Windows.Forms.Label
    Friend WithEvents PanelBottm As System.Windows.Forms.Panel
    Friend WithEvents PanelGroup As System.Windows.Forms.Panel
    Friend WithEvents lbGroupSample As System.Windows.Forms.Label
    Friend WithEvents lblNews As System.Windows.Forms.Label
    Friend WithEvents icoShowMenu As System.Windows.Forms.Label

    'Windows Form 設計工具會用到這項程序
    'Windows Form 設計工具可以使用這個程序修改這個表單。
    '請不要使用程式碼編輯器來修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Me.PanelMenuBorder = New System.Windows.Forms.Panel
        Me.PanelMenu = New System.Windows.Forms.Panel
        Me.icoCloseMenu = New System.Windows.Forms.Label
        Me.imgsCloseMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.lblNews = New System.Windows.Forms.Label
        Me.PanelGroup = New System.Windows.Forms.Panel
        Me.lbGroupSample = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblAbout = New System.Windows.Forms.Label
        Me.lbLanguage = New System.Windows.Forms.Label
        Me.icoMin = New System.Windows.Forms.Label
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbCurrentGroup = New System.Windows.Forms.Label
        Me.lblLogin = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.icoClose = New System.Windows.Forms.Label
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelRight = New System.Windows.Forms.Panel
        Me.PanelBottm = New System.Windows.Forms.Panel
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.PanelSplit = New System.Windows.Forms.Panel
        Me.icoShowMenu = New System.Windows.Forms.Label
        Me.imgsOpenMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.pbxBackground = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelMenuBorder.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.PanelGroup.SuspendLayout()
        Me.PanelSplit.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelMenuBorder
        '
        Me.PanelMenuBorder.BackColor = System.Drawing.Color.FromArgb(CType(130, Byte), CType(139, Byte), CType(148, Byte))
        Me.PanelMenuBorder.Controls.Add(Me.PanelMenu)
        Me.PanelMenuBorder.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMenuBorder.Location = New System.Drawing.Point(46, 134)
        Me.PanelMenuBorder.Name = "PanelMenuBorder"
        Me.PanelMenuBorder.Size = New System.Drawing.Size(208, 556)
        Me.PanelMenuBorder.TabIndex = 0
        '
        'PanelMenu
        '
        Me.PanelMenu.AutoScroll = True
        Me.PanelMenu.BackColor = System.Drawing.Color.FromArgb(CType(130, Byte), CType(139, Byte), CType(148, Byte))
        Me.PanelMenu.Location = New System.Drawing.Point(8, 104)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(192, 256)
        Me.PanelMenu.TabIndex = 1
        '
        'icoCloseMenu
        '
        Me.icoCloseMenu.ImageIndex = 0
        Me.icoCloseMenu.ImageList = Me.imgsCloseMenu
        Me.icoCloseMenu.Location = New System.Drawing.Point(0, 8)
        Me.icoCloseMenu.Name = "icoCloseMenu"
        Me.icoCloseMenu.Size = New System.Drawing.Size(12, 84)
        Me.icoCloseMenu.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.icoCloseMenu, "隱藏選單")
        '
        'imgsCloseMenu
        '
        Me.imgsCloseMenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgsCloseMenu.ImageSize = New System.Drawing.Size(16, 84)
        Me.imgsCloseMenu.ImageStream = CType(resources.GetObject("imgsCloseMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgsCloseMenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(73, 48)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Empty
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(130, Byte), CType(139, Byte), CType(148, Byte))
        Me.Splitter1.Location = New System.Drawing.Point(254, 134)
        Me.Splitter1.MinExtra = 100
        Me.Splitter1.MinSize = 100
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(2, 556)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.FromArgb(CType(69, Byte), CType(66, Byte), CType(66, Byte))
        Me.PanelTop.BackgroundImage = CType(resources.GetObject("PanelTop.BackgroundImage"), System.Drawing.Image)
        Me.PanelTop.Controls.Add(Me.lblNews)
        Me.PanelTop.Controls.Add(Me.PanelGroup)
        Me.PanelTop.Controls.Add(Me.Label2)
        Me.PanelTop.Controls.Add(Me.Label4)
        Me.PanelTop.Controls.Add(Me.Label6)
        Me.PanelTop.Controls.Add(Me.lblAbout)
        Me.PanelTop.Controls.Add(Me.lbLanguage)
        Me.PanelTop.Controls.Add(Me.icoMin)
        Me.PanelTop.Controls.Add(Me.lbCurrentGroup)
        Me.PanelTop.Controls.Add(Me.lblLogin)
        Me.PanelTop.Controls.Add(Me.lblClose)
        Me.PanelTop.Controls.Add(Me.lblHelp)
        Me.PanelTop.Controls.Add(Me.icoClose)
        Me.PanelTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1024, 134)
        Me.PanelTop.TabIndex = 2
        '
        'lblNews
        '
        Me.lblNews.BackColor = System.Drawing.Color.Transparent
        Me.lblNews.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNews.Enabled = False
        Me.lblNews.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblNews.ForeColor = System.Drawing.Color.White
        Me.lblNews.Location = New System.Drawing.Point(896, 64)
        Me.lblNews.Name = "lblNews"
        Me.lblNews.Size = New System.Drawing.Size(64, 16)
        Me.lblNews.TabIndex = 21
        Me.lblNews.Text = "最新消息"
        Me.lblNews.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelGroup
        '
        Me.PanelGroup.BackColor = System.Drawing.Color.Transparent
        Me.PanelGroup.Controls.Add(Me.lbGroupSample)
        Me.PanelGroup.Location = New System.Drawing.Point(352, 87)
        Me.PanelGroup.Name = "PanelGroup"
        Me.PanelGroup.Size = New System.Drawing.Size(616, 48)
        Me.PanelGroup.TabIndex = 20
        '
        'lbGroupSample
        '
        Me.lbGroupSample.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbGroupSample.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lbGroupSample.ForeColor = System.Drawing.Color.FromArgb(CType(64, Byte), CType(64, Byte), CType(64, Byte))
        Me.lbGroupSample.ImageIndex = 0
        Me.lbGroupSample.ImageList = Me.ImageList1
        Me.lbGroupSample.Location = New System.Drawing.Point(543, 0)
        Me.lbGroupSample.Name = "lbGroupSample"
        Me.lbGroupSample.Size = New System.Drawing.Size(73, 48)
        Me.lbGroupSample.TabIndex = 13
        Me.lbGroupSample.Text = "工作流程管理系統"
        Me.lbGroupSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbGroupSample.Visible = False
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(928, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(8, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "|"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(864, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "|"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(800, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "|"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAbout
        '
        Me.lblAbout.BackColor = System.Drawing.Color.Transparent
        Me.lblAbout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAbout.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblAbout.ForeColor = System.Drawing.Color.White
        Me.lblAbout.Location = New System.Drawing.Point(936, 24)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(80, 16)
        Me.lblAbout.TabIndex = 18
        Me.lblAbout.Text = "關於QBoss"
        Me.lblAbout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbLanguage
        '
        Me.lbLanguage.BackColor = System.Drawing.Color.Transparent
        Me.lbLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbLanguage.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbLanguage.ForeColor = System.Drawing.Color.White
        Me.lbLanguage.Location = New System.Drawing.Point(744, 66)
        Me.lbLanguage.Name = "lbLanguage"
        Me.lbLanguage.Size = New System.Drawing.Size(152, 16)
        Me.lbLanguage.TabIndex = 17
        Me.lbLanguage.Text = "輸入法"
        '
        'icoMin
        '
        Me.icoMin.BackColor = System.Drawing.Color.Transparent
        Me.icoMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.icoMin.ImageIndex = 0
        Me.icoMin.ImageList = Me.ImageList2
        Me.icoMin.Location = New System.Drawing.Point(648, 32)
        Me.icoMin.Name = "icoMin"
        Me.icoMin.Size = New System.Drawing.Size(27, 28)
        Me.icoMin.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.icoMin, "最小化")
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(27, 28)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'lbCurrentGroup
        '
        Me.lbCurrentGroup.BackColor = System.Drawing.Color.Transparent
        Me.lbCurrentGroup.Font = New System.Drawing.Font("新細明體", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbCurrentGroup.ForeColor = System.Drawing.Color.FromArgb(CType(64, Byte), CType(64, Byte), CType(64, Byte))
        Me.lbCurrentGroup.Location = New System.Drawing.Point(48, 98)
        Me.lbCurrentGroup.Name = "lbCurrentGroup"
        Me.lbCurrentGroup.Size = New System.Drawing.Size(208, 31)
        Me.lbCurrentGroup.TabIndex = 13
        Me.lbCurrentGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogin
        '
        Me.lblLogin.BackColor = System.Drawing.Color.Transparent
        Me.lblLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLogin.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblLogin.ForeColor = System.Drawing.Color.White
        Me.lblLogin.Location = New System.Drawing.Point(744, 24)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(64, 16)
        Me.lblLogin.TabIndex = 11
        Me.lblLogin.Text = "重新登入"
        Me.lblLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClose
        '
        Me.lblClose.BackColor = System.Drawing.Color.Transparent
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblClose.ForeColor = System.Drawing.Color.White
        Me.lblClose.Location = New System.Drawing.Point(808, 24)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(64, 16)
        Me.lblClose.TabIndex = 11
        Me.lblClose.Text = "結束系統"
        Me.lblClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHelp.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblHelp.ForeColor = System.Drawing.Color.White
        Me.lblHelp.Location = New System.Drawing.Point(872, 24)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(64, 16)
        Me.lblHelp.TabIndex = 11
        Me.lblHelp.Text = "使用說明"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'icoClose
        '
        Me.icoClose.BackColor = System.Drawing.Color.Transparent
        Me.icoClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.icoClose.ImageIndex = 0
        Me.icoClose.ImageList = Me.ImageList3
        Me.icoClose.Location = New System.Drawing.Point(680, 32)
        Me.icoClose.Name = "icoClose"
        Me.icoClose.Size = New System.Drawing.Size(27, 28)
        Me.icoClose.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.icoClose, "關閉")
        '
        'ImageList3
        '
        Me.ImageList3.ImageSize = New System.Drawing.Size(28, 28)
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'PanelRight
        '
        Me.PanelRight.BackColor = System.Drawing.SystemColors.Control
        Me.PanelRight.BackgroundImage = CType(resources.GetObject("PanelRight.BackgroundImage"), System.Drawing.Image)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelRight.Location = New System.Drawing.Point(977, 134)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(47, 556)
        Me.PanelRight.TabIndex = 2
        '
        'PanelBottm
        '
        Me.PanelBottm.BackColor = System.Drawing.SystemColors.Control
        Me.PanelBottm.BackgroundImage = CType(resources.GetObject("PanelBottm.BackgroundImage"), System.Drawing.Image)
        Me.PanelBottm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottm.Location = New System.Drawing.Point(0, 690)
        Me.PanelBottm.Name = "PanelBottm"
        Me.PanelBottm.Size = New System.Drawing.Size(1024, 48)
        Me.PanelBottm.TabIndex = 2
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.SystemColors.Control
        Me.PanelLeft.BackgroundImage = CType(resources.GetObject("PanelLeft.BackgroundImage"), System.Drawing.Image)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 134)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(46, 556)
        Me.PanelLeft.TabIndex = 3
        '
        'PanelSplit
        '
        Me.PanelSplit.BackColor = System.Drawing.SystemColors.Control
        Me.PanelSplit.BackgroundImage = CType(resources.GetObject("PanelSplit.BackgroundImage"), System.Drawing.Image)
        Me.PanelSplit.Controls.Add(Me.icoCloseMenu)
        Me.PanelSplit.Controls.Add(Me.icoShowMenu)
        Me.PanelSplit.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelSplit.Location = New System.Drawing.Point(256, 134)
        Me.PanelSplit.Name = "PanelSplit"
        Me.PanelSplit.Size = New System.Drawing.Size(12, 556)
        Me.PanelSplit.TabIndex = 5
        '
        'icoShowMenu
        '
        Me.icoShowMenu.ImageIndex = 0
        Me.icoShowMenu.ImageList = Me.imgsOpenMenu
        Me.icoShowMenu.Location = New System.Drawing.Point(0, 8)
        Me.icoShowMenu.Name = "icoShowMenu"
        Me.icoShowMenu.Size = New System.Drawing.Size(12, 84)
        Me.icoShowMenu.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.icoShowMenu, "顯示選單")
        Me.icoShowMenu.Visible = False
        '
        'imgsOpenMenu
        '
        Me.imgsOpenMenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgsOpenMenu.ImageSize = New System.Drawing.Size(16, 84)
        Me.imgsOpenMenu.ImageStream = CType(resources.GetObject("imgsOpenMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgsOpenMenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'pbxBackground
        '
        Me.pbxBackground.BackgroundImage = CType(resources.GetObject("pbxBackground.BackgroundImage"), System.Drawing.Image)
        Me.pbxBackground.Location = New System.Drawing.Point(320, 192)
        Me.pbxBackground.Name = "pbxBackground"
        Me.pbxBackground.Size = New System.Drawing.Size(280, 312)
        Me.pbxBackground.TabIndex = 9
        Me.pbxBackground.TabStop = False
        Me.pbxBackground.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
        Me.ClientSize = New System.Drawing.Size(1024, 738)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbxBackground)
        Me.Controls.Add(Me.PanelSplit)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PanelMenuBorder)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.PanelBottm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DorneVex 中小企業進銷存"
        Me.PanelMenuBorder.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelGroup.ResumeLayout(False)
        Me.PanelSplit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
