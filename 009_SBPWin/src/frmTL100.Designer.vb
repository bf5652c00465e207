Partial Class frmTL100

    ' Form 覆寫 Dispose 以便清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mOK As System.Windows.Forms.MenuItem
    Friend WithEvents mCancel As System.Windows.Forms.MenuItem

    ' 注意: 以下為 Windows Form 設計工具所需的程序
    ' 可以用 Windows Form 設計工具來修改它。
    ' 請勿使用程式碼編輯器來修改它。
    Friend WithEvents txCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txAddress As System.Windows.Forms.TextBox
    Friend WithEvents txEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txAttribName As System.Windows.Forms.TextBox
    Friend WithEvents txUnifyNo As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomerAttribName As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txSite As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txTaxNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txTel As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents txFax As System.Windows.Forms.TextBox
    Friend WithEvents txIndustryID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txBoss As System.Windows.Forms.TextBox
    Friend WithEvents lblIndustryName As System.Windows.Forms.Label
    Friend WithEvents cboIndustryID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chUseHyperWeb As System.Windows.Forms.CheckBox
    Friend WithEvents butRefresh As MyXPButton.MyXPButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mOK = New System.Windows.Forms.MenuItem
        Me.mCancel = New System.Windows.Forms.MenuItem
        Me.txCompanyName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txAddress = New System.Windows.Forms.TextBox
        Me.txEmail = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txAttribName = New System.Windows.Forms.TextBox
        Me.txUnifyNo = New System.Windows.Forms.TextBox
        Me.lbCustomerAttribName = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txSite = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txTaxNo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txTel = New System.Windows.Forms.TextBox
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.txFax = New System.Windows.Forms.TextBox
        Me.txIndustryID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txBoss = New System.Windows.Forms.TextBox
        Me.cboIndustryID = New System.Windows.Forms.ComboBox
        Me.lblIndustryName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chUseHyperWeb = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.butRefresh = New MyXPButton.MyXPButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chUseHyperWeb)
        Me.GroupBox1.Controls.Add(Me.lblIndustryName)
        Me.GroupBox1.Controls.Add(Me.cboIndustryID)
        Me.GroupBox1.Controls.Add(Me.txBoss)
        Me.GroupBox1.Controls.Add(Me.txCompanyName)
        Me.GroupBox1.Controls.Add(Me.txAddress)
        Me.GroupBox1.Controls.Add(Me.txEmail)
        Me.GroupBox1.Controls.Add(Me.txAttribName)
        Me.GroupBox1.Controls.Add(Me.txUnifyNo)
        Me.GroupBox1.Controls.Add(Me.txSite)
        Me.GroupBox1.Controls.Add(Me.txTaxNo)
        Me.GroupBox1.Controls.Add(Me.txTel)
        Me.GroupBox1.Controls.Add(Me.txFax)
        Me.GroupBox1.Controls.Add(Me.txIndustryID)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbCustomerAttribName)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(544, 264)
        Me.GroupBox1.Text = "公司基本資料"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(480, 304)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.TabIndex = 13
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(392, 304)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.TabIndex = 12
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mOK, Me.mCancel})
        Me.MenuItem1.ShowShortcut = False
        Me.MenuItem1.Text = ""
        Me.MenuItem1.Visible = False
        '
        'mOK
        '
        Me.mOK.Index = 0
        Me.mOK.Text = "確定"
        '
        'mCancel
        '
        Me.mCancel.Index = 1
        Me.mCancel.Text = "取消"
        '
        'txCompanyName
        '
        Me.txCompanyName.Enabled = False
        Me.txCompanyName.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txCompanyName.Location = New System.Drawing.Point(88, 32)
        Me.txCompanyName.MaxLength = 100
        Me.txCompanyName.Name = "txCompanyName"
        Me.txCompanyName.Size = New System.Drawing.Size(440, 23)
        Me.txCompanyName.TabIndex = 0
        Me.txCompanyName.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "營業地址"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(240, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "電子郵件"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txAddress
        '
        Me.txAddress.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txAddress.Location = New System.Drawing.Point(88, 104)
        Me.txAddress.MaxLength = 100
        Me.txAddress.Name = "txAddress"
        Me.txAddress.Size = New System.Drawing.Size(440, 23)
        Me.txAddress.TabIndex = 3
        Me.txAddress.Text = ""
        '
        'txEmail
        '
        Me.txEmail.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txEmail.Location = New System.Drawing.Point(312, 152)
        Me.txEmail.MaxLength = 50
        Me.txEmail.Name = "txEmail"
        Me.txEmail.Size = New System.Drawing.Size(216, 23)
        Me.txEmail.TabIndex = 9
        Me.txEmail.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(240, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "網　　址"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txAttribName
        '
        Me.txAttribName.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txAttribName.Location = New System.Drawing.Point(88, 56)
        Me.txAttribName.MaxLength = 100
        Me.txAttribName.Name = "txAttribName"
        Me.txAttribName.Size = New System.Drawing.Size(440, 23)
        Me.txAttribName.TabIndex = 1
        Me.txAttribName.Text = ""
        '
        'txUnifyNo
        '
        Me.txUnifyNo.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txUnifyNo.Location = New System.Drawing.Point(88, 80)
        Me.txUnifyNo.MaxLength = 8
        Me.txUnifyNo.Name = "txUnifyNo"
        Me.txUnifyNo.Size = New System.Drawing.Size(144, 23)
        Me.txUnifyNo.TabIndex = 2
        Me.txUnifyNo.Text = ""
        '
        'lbCustomerAttribName
        '
        Me.lbCustomerAttribName.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbCustomerAttribName.Location = New System.Drawing.Point(16, 56)
        Me.lbCustomerAttribName.Name = "lbCustomerAttribName"
        Me.lbCustomerAttribName.Size = New System.Drawing.Size(72, 23)
        Me.lbCustomerAttribName.TabIndex = 103
        Me.lbCustomerAttribName.Text = "公司簡稱"
        Me.lbCustomerAttribName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 23)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "電        話"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txSite
        '
        Me.txSite.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txSite.Location = New System.Drawing.Point(312, 176)
        Me.txSite.MaxLength = 50
        Me.txSite.Name = "txSite"
        Me.txSite.Size = New System.Drawing.Size(216, 23)
        Me.txSite.TabIndex = 10
        Me.txSite.Text = ""
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label23.Location = New System.Drawing.Point(16, 200)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 23)
        Me.Label23.TabIndex = 108
        Me.Label23.Text = "負  責  人"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 23)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "稅籍編號"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txTaxNo
        '
        Me.txTaxNo.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txTaxNo.Location = New System.Drawing.Point(88, 128)
        Me.txTaxNo.MaxLength = 13
        Me.txTaxNo.Name = "txTaxNo"
        Me.txTaxNo.Size = New System.Drawing.Size(144, 23)
        Me.txTaxNo.TabIndex = 4
        Me.txTaxNo.Text = ""
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 23)
        Me.Label9.TabIndex = 107
        Me.Label9.Text = "傳　　真"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txTel
        '
        Me.txTel.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txTel.Location = New System.Drawing.Point(88, 152)
        Me.txTel.MaxLength = 20
        Me.txTel.Name = "txTel"
        Me.txTel.Size = New System.Drawing.Size(144, 23)
        Me.txTel.TabIndex = 5
        Me.txTel.Text = ""
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 80)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(72, 23)
        Me.lbCustomerID.TabIndex = 101
        Me.lbCustomerID.Text = "統一編號"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txFax
        '
        Me.txFax.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txFax.Location = New System.Drawing.Point(88, 176)
        Me.txFax.MaxLength = 20
        Me.txFax.Name = "txFax"
        Me.txFax.Size = New System.Drawing.Size(144, 23)
        Me.txFax.TabIndex = 6
        Me.txFax.Text = ""
        '
        'txIndustryID
        '
        Me.txIndustryID.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txIndustryID.Location = New System.Drawing.Point(312, 128)
        Me.txIndustryID.MaxLength = 8
        Me.txIndustryID.Name = "txIndustryID"
        Me.txIndustryID.Size = New System.Drawing.Size(88, 23)
        Me.txIndustryID.TabIndex = 8
        Me.txIndustryID.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(240, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "行業代號"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txBoss
        '
        Me.txBoss.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txBoss.Location = New System.Drawing.Point(88, 200)
        Me.txBoss.MaxLength = 20
        Me.txBoss.Name = "txBoss"
        Me.txBoss.Size = New System.Drawing.Size(144, 23)
        Me.txBoss.TabIndex = 7
        Me.txBoss.Text = ""
        '
        'cboIndustryID
        '
        Me.cboIndustryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboIndustryID.Location = New System.Drawing.Point(400, 128)
        Me.cboIndustryID.Name = "cboIndustryID"
        Me.cboIndustryID.Size = New System.Drawing.Size(20, 23)
        Me.cboIndustryID.TabIndex = 116
        Me.cboIndustryID.TabStop = False
        '
        'lblIndustryName
        '
        Me.lblIndustryName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblIndustryName.Location = New System.Drawing.Point(424, 128)
        Me.lblIndustryName.Name = "lblIndustryName"
        Me.lblIndustryName.Size = New System.Drawing.Size(112, 24)
        Me.lblIndustryName.TabIndex = 117
        Me.lblIndustryName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "公司名稱"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chUseHyperWeb
        '
        Me.chUseHyperWeb.Location = New System.Drawing.Point(88, 224)
        Me.chUseHyperWeb.Name = "chUseHyperWeb"
        Me.chUseHyperWeb.Size = New System.Drawing.Size(200, 24)
        Me.chUseHyperWeb.TabIndex = 11
        Me.chUseHyperWeb.Text = "使用 HyperWeb 電子商務大師"
        Me.ToolTip1.SetToolTip(Me.chUseHyperWeb, "有使用 HyperWeb 電子商務大師且進銷存需互相結合者，請打勾。")
        '
        'butRefresh
        '
        Me.butRefresh.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butRefresh.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butRefresh.BtnStyle = MyXPButton.emunType.XPStyle.OfficeXP
        Me.butRefresh.Location = New System.Drawing.Point(296, 304)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(88, 26)
        Me.butRefresh.TabIndex = 14
        Me.butRefresh.Text = "重新載入(&R)"
        '
        'frmTL100
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(578, 339)
        Me.Controls.Add(Me.butRefresh)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmTL100"
        Me.Text = "參數設定"
        Me.Controls.SetChildIndex(Me.butRefresh, 0)
        Me.Controls.SetChildIndex(Me.bnCancel, 0)
        Me.Controls.SetChildIndex(Me.bnOK, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
