Partial Class MainForm8x6
    Inherits System.Windows.Forms.Form

#Region " Windows 窗體設計工具產生的程式碼 "

    '覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows 窗體設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelGroup As System.Windows.Forms.Panel
    Friend WithEvents lbGroupSample As System.Windows.Forms.Label
    Friend WithEvents pbxBackground As System.Windows.Forms.PictureBox
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanelMenu As System.Windows.Forms.Panel
    Friend WithEvents imgsCloseMenu As System.Windows.Forms.ImageList
    Friend WithEvents imgsOpenMenu As System.Windows.Forms.ImageList
    Friend WithEvents PanelSplit As System.Windows.Forms.Panel
    Friend WithEvents icoCloseMenu As System.Windows.Forms.Label
    Friend WithEvents icoShowMenu As System.Windows.Forms.Label
    Friend WithEvents lbCurrentGroup As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panelright As System.Windows.Forms.Panel
    Friend WithEvents PanelMenuBorder As System.Windows.Forms.Panel
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents PanelBottom2 As System.Windows.Forms.Panel
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents icoMin As System.Windows.Forms.Label
    Friend WithEvents icoClose As System.Windows.Forms.Label
    Friend WithEvents PanelTop2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblAbout As System.Windows.Forms.Label
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lbLanguage As System.Windows.Forms.Label
    Friend WithEvents lblNews As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    '注意: 以下為 Windows 窗體設計工具所需的程序
    '可以使用 Windows 窗體設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm8x6))
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.lbLanguage = New System.Windows.Forms.Label
        Me.PanelGroup = New System.Windows.Forms.Panel
        Me.lbGroupSample = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbCurrentGroup = New System.Windows.Forms.Label
        Me.icoMin = New System.Windows.Forms.Label
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.icoClose = New System.Windows.Forms.Label
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop2 = New System.Windows.Forms.Panel
        Me.lblNews = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblAbout = New System.Windows.Forms.Label
        Me.lblLogin = New System.Windows.Forms.Label
        Me.lblClose = New System.Windows.Forms.Label
        Me.lblHelp = New System.Windows.Forms.Label
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.PanelBottom2 = New System.Windows.Forms.Panel
        Me.pbxBackground = New System.Windows.Forms.PictureBox
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.PanelMenuBorder = New System.Windows.Forms.Panel
        Me.PanelMenu = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.imgsCloseMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.imgsOpenMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelSplit = New System.Windows.Forms.Panel
        Me.icoCloseMenu = New System.Windows.Forms.Label
        Me.icoShowMenu = New System.Windows.Forms.Label
        Me.Panelright = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.PanelGroup.SuspendLayout()
        Me.PanelTop2.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        Me.PanelMenuBorder.SuspendLayout()
        Me.PanelSplit.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.SystemColors.Control
        Me.PanelTop.BackgroundImage = CType(resources.GetObject("PanelTop.BackgroundImage"), System.Drawing.Image)
        Me.PanelTop.Controls.Add(Me.lbLanguage)
        Me.PanelTop.Controls.Add(Me.PanelGroup)
        Me.PanelTop.Controls.Add(Me.lbCurrentGroup)
        Me.PanelTop.Controls.Add(Me.icoMin)
        Me.PanelTop.Controls.Add(Me.icoClose)
        Me.PanelTop.Controls.Add(Me.PanelTop2)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(800, 130)
        Me.PanelTop.TabIndex = 0
        '
        'lbLanguage
        '
        Me.lbLanguage.BackColor = System.Drawing.Color.Transparent
        Me.lbLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbLanguage.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbLanguage.ForeColor = System.Drawing.Color.White
        Me.lbLanguage.Location = New System.Drawing.Point(513, 64)
        Me.lbLanguage.Name = "lbLanguage"
        Me.lbLanguage.Size = New System.Drawing.Size(167, 16)
        Me.lbLanguage.TabIndex = 27
        Me.lbLanguage.Text = "輸入法"
        '
        'PanelGroup
        '
        Me.PanelGroup.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.PanelGroup.BackColor = System.Drawing.Color.Transparent
        Me.PanelGroup.Controls.Add(Me.lbGroupSample)
        Me.PanelGroup.Location = New System.Drawing.Point(288, 88)
        Me.PanelGroup.Name = "PanelGroup"
        Me.PanelGroup.Size = New System.Drawing.Size(464, 48)
        Me.PanelGroup.TabIndex = 21
        '
        'lbGroupSample
        '
        Me.lbGroupSample.BackColor = System.Drawing.Color.Transparent
        Me.lbGroupSample.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbGroupSample.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lbGroupSample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbGroupSample.ImageIndex = 0
        Me.lbGroupSample.ImageList = Me.ImageList1
        Me.lbGroupSample.Location = New System.Drawing.Point(392, 0)
        Me.lbGroupSample.Name = "lbGroupSample"
        Me.lbGroupSample.Size = New System.Drawing.Size(72, 48)
        Me.lbGroupSample.TabIndex = 14
        Me.lbGroupSample.Text = "工作流程管理系統"
        Me.lbGroupSample.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbGroupSample.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(73, 48)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Empty
        '
        'lbCurrentGroup
        '
        Me.lbCurrentGroup.BackColor = System.Drawing.Color.Transparent
        Me.lbCurrentGroup.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbCurrentGroup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbCurrentGroup.Location = New System.Drawing.Point(48, 96)
        Me.lbCurrentGroup.Name = "lbCurrentGroup"
        Me.lbCurrentGroup.Size = New System.Drawing.Size(208, 31)
        Me.lbCurrentGroup.TabIndex = 22
        Me.lbCurrentGroup.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'icoMin
        '
        Me.icoMin.BackColor = System.Drawing.Color.Transparent
        Me.icoMin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.icoMin.ImageIndex = 0
        Me.icoMin.ImageList = Me.ImageList2
        Me.icoMin.Location = New System.Drawing.Point(408, 32)
        Me.icoMin.Name = "icoMin"
        Me.icoMin.Size = New System.Drawing.Size(27, 28)
        Me.icoMin.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.icoMin, "最小化")
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(27, 28)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'icoClose
        '
        Me.icoClose.BackColor = System.Drawing.Color.Transparent
        Me.icoClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.icoClose.ImageIndex = 0
        Me.icoClose.ImageList = Me.ImageList3
        Me.icoClose.Location = New System.Drawing.Point(440, 32)
        Me.icoClose.Name = "icoClose"
        Me.icoClose.Size = New System.Drawing.Size(27, 28)
        Me.icoClose.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.icoClose, "關閉")
        '
        'ImageList3
        '
        Me.ImageList3.ImageSize = New System.Drawing.Size(28, 28)
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        '
        'PanelTop2
        '
        Me.PanelTop2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PanelTop2.BackgroundImage = CType(resources.GetObject("PanelTop2.BackgroundImage"), System.Drawing.Image)
        Me.PanelTop2.Controls.Add(Me.lblNews)
        Me.PanelTop2.Controls.Add(Me.Label2)
        Me.PanelTop2.Controls.Add(Me.Label4)
        Me.PanelTop2.Controls.Add(Me.Label6)
        Me.PanelTop2.Controls.Add(Me.lblAbout)
        Me.PanelTop2.Controls.Add(Me.lblLogin)
        Me.PanelTop2.Controls.Add(Me.lblClose)
        Me.PanelTop2.Controls.Add(Me.lblHelp)
        Me.PanelTop2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelTop2.Location = New System.Drawing.Point(474, 0)
        Me.PanelTop2.Name = "PanelTop2"
        Me.PanelTop2.Size = New System.Drawing.Size(326, 130)
        Me.PanelTop2.TabIndex = 23
        '
        'lblNews
        '
        Me.lblNews.BackColor = System.Drawing.Color.Transparent
        Me.lblNews.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNews.Enabled = False
        Me.lblNews.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblNews.ForeColor = System.Drawing.Color.White
        Me.lblNews.Location = New System.Drawing.Point(208, 64)
        Me.lblNews.Name = "lblNews"
        Me.lblNews.Size = New System.Drawing.Size(64, 16)
        Me.lblNews.TabIndex = 27
        Me.lblNews.Text = "最新消息"
        Me.lblNews.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(222, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(8, 16)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "|"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(158, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "|"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(94, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 16)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "|"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAbout
        '
        Me.lblAbout.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblAbout.BackColor = System.Drawing.Color.Transparent
        Me.lblAbout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAbout.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblAbout.ForeColor = System.Drawing.Color.White
        Me.lblAbout.Location = New System.Drawing.Point(230, 24)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(80, 16)
        Me.lblAbout.TabIndex = 25
        Me.lblAbout.Text = "關於QBoss"
        Me.lblAbout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogin
        '
        Me.lblLogin.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblLogin.BackColor = System.Drawing.Color.Transparent
        Me.lblLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLogin.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblLogin.ForeColor = System.Drawing.Color.White
        Me.lblLogin.Location = New System.Drawing.Point(38, 24)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(64, 16)
        Me.lblLogin.TabIndex = 21
        Me.lblLogin.Text = "重新登入"
        Me.lblLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClose
        '
        Me.lblClose.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblClose.BackColor = System.Drawing.Color.Transparent
        Me.lblClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblClose.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblClose.ForeColor = System.Drawing.Color.White
        Me.lblClose.Location = New System.Drawing.Point(102, 24)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(64, 16)
        Me.lblClose.TabIndex = 20
        Me.lblClose.Text = "結束系統"
        Me.lblClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHelp
        '
        Me.lblHelp.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHelp.Font = New System.Drawing.Font("新細明體", 10.0!)
        Me.lblHelp.ForeColor = System.Drawing.Color.White
        Me.lblHelp.Location = New System.Drawing.Point(166, 24)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(64, 16)
        Me.lblHelp.TabIndex = 23
        Me.lblHelp.Text = "使用說明"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelBottom
        '
        Me.PanelBottom.BackColor = System.Drawing.SystemColors.Control
        Me.PanelBottom.Controls.Add(Me.PanelBottom2)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 522)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(800, 48)
        Me.PanelBottom.TabIndex = 1
        '
        'PanelBottom2
        '
        Me.PanelBottom2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelBottom2.Location = New System.Drawing.Point(752, 0)
        Me.PanelBottom2.Name = "PanelBottom2"
        Me.PanelBottom2.Size = New System.Drawing.Size(48, 48)
        Me.PanelBottom2.TabIndex = 11
        '
        'pbxBackground
        '
        Me.pbxBackground.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.pbxBackground.Location = New System.Drawing.Point(280, 152)
        Me.pbxBackground.Name = "pbxBackground"
        Me.pbxBackground.Size = New System.Drawing.Size(184, 208)
        Me.pbxBackground.TabIndex = 4
        Me.pbxBackground.TabStop = False
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.SystemColors.GrayText
        Me.PanelLeft.BackgroundImage = CType(resources.GetObject("PanelLeft.BackgroundImage"), System.Drawing.Image)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 130)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(46, 392)
        Me.PanelLeft.TabIndex = 2
        '
        'PanelMenuBorder
        '
        Me.PanelMenuBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.PanelMenuBorder.Controls.Add(Me.PanelMenu)
        Me.PanelMenuBorder.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMenuBorder.Location = New System.Drawing.Point(46, 130)
        Me.PanelMenuBorder.Name = "PanelMenuBorder"
        Me.PanelMenuBorder.Size = New System.Drawing.Size(210, 392)
        Me.PanelMenuBorder.TabIndex = 5
        '
        'PanelMenu
        '
        Me.PanelMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelMenu.AutoScroll = True
        Me.PanelMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.PanelMenu.Location = New System.Drawing.Point(4, 4)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(206, 384)
        Me.PanelMenu.TabIndex = 2
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(130, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.Splitter1.Location = New System.Drawing.Point(256, 130)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(4, 392)
        Me.Splitter1.TabIndex = 6
        Me.Splitter1.TabStop = False
        '
        'imgsCloseMenu
        '
        Me.imgsCloseMenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgsCloseMenu.ImageSize = New System.Drawing.Size(16, 84)
        Me.imgsCloseMenu.ImageStream = CType(resources.GetObject("imgsCloseMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgsCloseMenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgsOpenMenu
        '
        Me.imgsOpenMenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgsOpenMenu.ImageSize = New System.Drawing.Size(16, 84)
        Me.imgsOpenMenu.ImageStream = CType(resources.GetObject("imgsOpenMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgsOpenMenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'PanelSplit
        '
        Me.PanelSplit.BackColor = System.Drawing.SystemColors.Control
        Me.PanelSplit.BackgroundImage = CType(resources.GetObject("PanelSplit.BackgroundImage"), System.Drawing.Image)
        Me.PanelSplit.Controls.Add(Me.icoCloseMenu)
        Me.PanelSplit.Controls.Add(Me.icoShowMenu)
        Me.PanelSplit.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelSplit.Location = New System.Drawing.Point(260, 130)
        Me.PanelSplit.Name = "PanelSplit"
        Me.PanelSplit.Size = New System.Drawing.Size(12, 392)
        Me.PanelSplit.TabIndex = 7
        '
        'icoCloseMenu
        '
        Me.icoCloseMenu.ImageIndex = 0
        Me.icoCloseMenu.ImageList = Me.imgsCloseMenu
        Me.icoCloseMenu.Location = New System.Drawing.Point(0, 8)
        Me.icoCloseMenu.Name = "icoCloseMenu"
        Me.icoCloseMenu.Size = New System.Drawing.Size(12, 84)
        Me.icoCloseMenu.TabIndex = 11
        '
        'icoShowMenu
        '
        Me.icoShowMenu.ImageIndex = 0
        Me.icoShowMenu.ImageList = Me.imgsOpenMenu
        Me.icoShowMenu.Location = New System.Drawing.Point(0, 8)
        Me.icoShowMenu.Name = "icoShowMenu"
        Me.icoShowMenu.Size = New System.Drawing.Size(12, 84)
        Me.icoShowMenu.TabIndex = 12
        Me.icoShowMenu.Visible = False
        '
        'Panelright
        '
        Me.Panelright.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panelright.Location = New System.Drawing.Point(753, 130)
        Me.Panelright.Name = "Panelright"
        Me.Panelright.Size = New System.Drawing.Size(47, 392)
        Me.Panelright.TabIndex = 9
        '
        'MainForm8x6
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(800, 570)
        Me.Controls.Add(Me.Panelright)
        Me.Controls.Add(Me.PanelSplit)
        Me.Controls.Add(Me.pbxBackground)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PanelMenuBorder)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.PanelTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MainForm8x6"
        Me.Text = "DorneVex 中小企業進銷存"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelTop.ResumeLayout(False)
        Me.PanelGroup.ResumeLayout(False)
        Me.PanelTop2.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelMenuBorder.ResumeLayout(False)
        Me.PanelSplit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
