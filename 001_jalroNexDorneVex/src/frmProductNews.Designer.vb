Partial Class frmProductNews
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProductNews))
        Me.butDownload = New MyXPButton.MyXPButton()
        Me.butLink = New MyXPButton.MyXPButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.bnFirst = New MyXPButton.MyXPButton()
        Me.bnPrior = New MyXPButton.MyXPButton()
        Me.bnNext = New MyXPButton.MyXPButton()
        Me.bnLast = New MyXPButton.MyXPButton()
        Me.cbxEnable = New System.Windows.Forms.CheckBox()
        Me.txtNews = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.txtLinkType = New System.Windows.Forms.TextBox()
        Me.PanelTool = New System.Windows.Forms.Panel()
        Me.butClose = New MyXPButton.MyXPButton()
        Me.butDeleteAll = New MyXPButton.MyXPButton()
        Me.butDelete = New MyXPButton.MyXPButton()
        Me.picClose = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtNewsID = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.StatusBarPanelTotalRow = New System.Windows.Forms.Label()
        Me.StatusBarPanelPosition = New System.Windows.Forms.Label()
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        Me.PanelTool.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'butDownload
        '
        Me.butDownload.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butDownload.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.butDownload.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butDownload.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.butDownload.Enabled = False
        Me.butDownload.Location = New System.Drawing.Point(40, 128)
        Me.butDownload.Name = "butDownload"
        Me.butDownload.Size = New System.Drawing.Size(72, 24)
        Me.butDownload.TabIndex = 15
        Me.butDownload.Text = "下載檔案"
        Me.ToolTip1.SetToolTip(Me.butDownload, "下載檔案")
        '
        'butLink
        '
        Me.butLink.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butLink.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.butLink.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butLink.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.butLink.Enabled = False
        Me.butLink.Location = New System.Drawing.Point(120, 128)
        Me.butLink.Name = "butLink"
        Me.butLink.Size = New System.Drawing.Size(72, 24)
        Me.butLink.TabIndex = 14
        Me.butLink.Text = "瀏覽網頁"
        Me.ToolTip1.SetToolTip(Me.butLink, "瀏覽網頁內容")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "訊息內容："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTime
        '
        Me.lblTime.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblTime.Location = New System.Drawing.Point(296, 128)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(120, 24)
        Me.lblTime.TabIndex = 17
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'bnFirst
        '
        Me.bnFirst.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnFirst.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnFirst.BtnStyle = MyXPButton.emunType.XPStyle.Xp3
        Me.bnFirst.Enabled = False
        Me.bnFirst.Location = New System.Drawing.Point(16, 2)
        Me.bnFirst.Name = "bnFirst"
        Me.bnFirst.Size = New System.Drawing.Size(48, 24)
        Me.bnFirst.TabIndex = 18
        Me.bnFirst.Tag = ""
        Me.bnFirst.Text = "首筆"
        '
        'bnPrior
        '
        Me.bnPrior.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnPrior.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnPrior.BtnStyle = MyXPButton.emunType.XPStyle.Xp3
        Me.bnPrior.Enabled = False
        Me.bnPrior.Location = New System.Drawing.Point(64, 2)
        Me.bnPrior.Name = "bnPrior"
        Me.bnPrior.Size = New System.Drawing.Size(56, 24)
        Me.bnPrior.TabIndex = 19
        Me.bnPrior.Text = "前筆"
        '
        'bnNext
        '
        Me.bnNext.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnNext.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnNext.BtnStyle = MyXPButton.emunType.XPStyle.Xp3
        Me.bnNext.Enabled = False
        Me.bnNext.Location = New System.Drawing.Point(120, 2)
        Me.bnNext.Name = "bnNext"
        Me.bnNext.Size = New System.Drawing.Size(56, 24)
        Me.bnNext.TabIndex = 20
        Me.bnNext.Text = "次筆"
        '
        'bnLast
        '
        Me.bnLast.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnLast.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnLast.BtnStyle = MyXPButton.emunType.XPStyle.Xp3
        Me.bnLast.Enabled = False
        Me.bnLast.Location = New System.Drawing.Point(176, 2)
        Me.bnLast.Name = "bnLast"
        Me.bnLast.Size = New System.Drawing.Size(56, 24)
        Me.bnLast.TabIndex = 21
        Me.bnLast.Text = "末筆"
        '
        'cbxEnable
        '
        Me.cbxEnable.BackColor = System.Drawing.Color.Transparent
        Me.cbxEnable.Location = New System.Drawing.Point(32, 160)
        Me.cbxEnable.Name = "cbxEnable"
        Me.cbxEnable.Size = New System.Drawing.Size(144, 24)
        Me.cbxEnable.TabIndex = 23
        Me.cbxEnable.Text = "不要再顯示這個訊息"
        '
        'txtNews
        '
        Me.txtNews.BackColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(238, Byte), CType(252, Byte))
        Me.txtNews.Location = New System.Drawing.Point(16, 80)
        Me.txtNews.Multiline = True
        Me.txtNews.Name = "txtNews"
        Me.txtNews.ReadOnly = True
        Me.txtNews.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNews.Size = New System.Drawing.Size(408, 104)
        Me.txtNews.TabIndex = 24
        Me.txtNews.Text = ""
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(80, 184)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(352, 23)
        Me.LinkLabel1.TabIndex = 27
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.LinkLabel1, "瀏覽網頁")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "詳細內容："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "test.zip"
        Me.SaveFileDialog1.Filter = "ZIP 檔案|*.zip"
        Me.SaveFileDialog1.Title = "檔案下載"
        '
        'txtLinkType
        '
        Me.txtLinkType.Location = New System.Drawing.Point(40, 160)
        Me.txtLinkType.Name = "txtLinkType"
        Me.txtLinkType.Size = New System.Drawing.Size(48, 22)
        Me.txtLinkType.TabIndex = 29
        Me.txtLinkType.Text = ""
        '
        'PanelTool
        '
        Me.PanelTool.Controls.Add(Me.butClose)
        Me.PanelTool.Controls.Add(Me.butDeleteAll)
        Me.PanelTool.Controls.Add(Me.butDelete)
        Me.PanelTool.Controls.Add(Me.bnFirst)
        Me.PanelTool.Controls.Add(Me.bnLast)
        Me.PanelTool.Controls.Add(Me.bnNext)
        Me.PanelTool.Controls.Add(Me.bnPrior)
        Me.PanelTool.Location = New System.Drawing.Point(0, 208)
        Me.PanelTool.Name = "PanelTool"
        Me.PanelTool.Size = New System.Drawing.Size(440, 28)
        Me.PanelTool.TabIndex = 31
        '
        'butClose
        '
        Me.butClose.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butClose.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butClose.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.butClose.Location = New System.Drawing.Point(384, 2)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(48, 24)
        Me.butClose.TabIndex = 24
        Me.butClose.Tag = ""
        Me.butClose.Text = "關閉"
        '
        'butDeleteAll
        '
        Me.butDeleteAll.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butDeleteAll.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butDeleteAll.BtnStyle = MyXPButton.emunType.XPStyle.Xp3
        Me.butDeleteAll.Location = New System.Drawing.Point(288, 2)
        Me.butDeleteAll.Name = "butDeleteAll"
        Me.butDeleteAll.Size = New System.Drawing.Size(96, 24)
        Me.butDeleteAll.TabIndex = 23
        Me.butDeleteAll.Text = "刪除所有訊息"
        '
        'butDelete
        '
        Me.butDelete.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butDelete.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butDelete.BtnStyle = MyXPButton.emunType.XPStyle.Xp3
        Me.butDelete.Location = New System.Drawing.Point(232, 2)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(56, 24)
        Me.butDelete.TabIndex = 22
        Me.butDelete.Text = "刪除"
        '
        'picClose
        '
        Me.picClose.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.picClose.BackgroundImage = CType(resources.GetObject("picClose.BackgroundImage"), System.Drawing.Image)
        Me.picClose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.picClose.Location = New System.Drawing.Point(592, 1)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(17, 15)
        Me.picClose.TabIndex = 33
        Me.picClose.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtNews)
        Me.Panel2.Controls.Add(Me.txtNewsID)
        Me.Panel2.Controls.Add(Me.butDownload)
        Me.Panel2.Controls.Add(Me.butLink)
        Me.Panel2.Controls.Add(Me.cbxEnable)
        Me.Panel2.Controls.Add(Me.txtLinkType)
        Me.Panel2.Controls.Add(Me.picClose)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.PanelTool)
        Me.Panel2.Controls.Add(Me.lblTime)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.pbIcon)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(440, 266)
        Me.Panel2.TabIndex = 34
        '
        'txtNewsID
        '
        Me.txtNewsID.Location = New System.Drawing.Point(128, 160)
        Me.txtNewsID.Name = "txtNewsID"
        Me.txtNewsID.Size = New System.Drawing.Size(48, 22)
        Me.txtNewsID.TabIndex = 30
        Me.txtNewsID.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.StatusBarPanelTotalRow)
        Me.Panel1.Controls.Add(Me.StatusBarPanelPosition)
        Me.Panel1.Location = New System.Drawing.Point(0, 240)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 25)
        Me.Panel1.TabIndex = 31
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(328, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 16)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "資料筆數 : "
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(224, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 16)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "目前位置 : "
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusBarPanelTotalRow
        '
        Me.StatusBarPanelTotalRow.Location = New System.Drawing.Point(392, 4)
        Me.StatusBarPanelTotalRow.Name = "StatusBarPanelTotalRow"
        Me.StatusBarPanelTotalRow.Size = New System.Drawing.Size(32, 16)
        Me.StatusBarPanelTotalRow.TabIndex = 6
        Me.StatusBarPanelTotalRow.Text = "0"
        Me.StatusBarPanelTotalRow.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'StatusBarPanelPosition
        '
        Me.StatusBarPanelPosition.Location = New System.Drawing.Point(288, 4)
        Me.StatusBarPanelPosition.Name = "StatusBarPanelPosition"
        Me.StatusBarPanelPosition.Size = New System.Drawing.Size(40, 16)
        Me.StatusBarPanelPosition.TabIndex = 5
        Me.StatusBarPanelPosition.Text = "0"
        Me.StatusBarPanelPosition.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pbIcon
        '
        Me.pbIcon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbIcon.Image = CType(resources.GetObject("pbIcon.Image"), System.Drawing.Image)
        Me.pbIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pbIcon.Location = New System.Drawing.Point(0, 0)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(440, 60)
        Me.pbIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbIcon.TabIndex = 35
        Me.pbIcon.TabStop = False
        '
        'frmProductNews
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.ClientSize = New System.Drawing.Size(440, 266)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProductNews"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DorneVex 最新訊息"
        Me.PanelTool.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Protected WithEvents bnFirst As MyXPButton.MyXPButton
    Protected WithEvents bnPrior As MyXPButton.MyXPButton
    Protected WithEvents bnNext As MyXPButton.MyXPButton
    Protected WithEvents bnLast As MyXPButton.MyXPButton
    Friend WithEvents butDownload As MyXPButton.MyXPButton
    Friend WithEvents butLink As MyXPButton.MyXPButton
    Friend WithEvents cbxEnable As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLinkType As System.Windows.Forms.TextBox
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Protected WithEvents butDelete As MyXPButton.MyXPButton
    Protected WithEvents butDeleteAll As MyXPButton.MyXPButton
    Friend WithEvents txtNewsID As System.Windows.Forms.TextBox
    Friend WithEvents PanelTool As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanelPosition As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanelTotalRow As System.Windows.Forms.Label
    Friend WithEvents txtNews As System.Windows.Forms.TextBox
    Friend WithEvents pbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Protected WithEvents butClose As MyXPButton.MyXPButton

End Class
