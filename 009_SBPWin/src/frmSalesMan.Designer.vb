Partial Class frmSalesMan
    Inherits WINBase.SingleFormBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txEMail As System.Windows.Forms.TextBox
    Friend WithEvents txContactAddress As System.Windows.Forms.TextBox
    Friend WithEvents txMobilePhone As System.Windows.Forms.TextBox
    Friend WithEvents txContactPhone As System.Windows.Forms.TextBox
    Friend WithEvents txEnglishName As System.Windows.Forms.TextBox
    Friend WithEvents lbChineseName As System.Windows.Forms.Label
    Friend WithEvents lbSalesManID As System.Windows.Forms.Label
    Friend WithEvents txChineseName As System.Windows.Forms.TextBox
    Friend WithEvents txSalesManID As System.Windows.Forms.TextBox
    Friend WithEvents lbContactPhone As System.Windows.Forms.Label
    Friend WithEvents lbEmail As System.Windows.Forms.Label
    Friend WithEvents lbContactAddress As System.Windows.Forms.Label
    Friend WithEvents lbMobilePhone As System.Windows.Forms.Label
    Friend WithEvents lbEnglishName As System.Windows.Forms.Label
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents butFindNo As ucFindNo

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE- The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butFindNo = New WINBase.ucFindNo
        Me.txEMail = New System.Windows.Forms.TextBox
        Me.txContactAddress = New System.Windows.Forms.TextBox
        Me.txMobilePhone = New System.Windows.Forms.TextBox
        Me.txContactPhone = New System.Windows.Forms.TextBox
        Me.txEnglishName = New System.Windows.Forms.TextBox
        Me.lbEmail = New System.Windows.Forms.Label
        Me.lbContactAddress = New System.Windows.Forms.Label
        Me.lbMobilePhone = New System.Windows.Forms.Label
        Me.lbContactPhone = New System.Windows.Forms.Label
        Me.lbEnglishName = New System.Windows.Forms.Label
        Me.lbChineseName = New System.Windows.Forms.Label
        Me.lbSalesManID = New System.Windows.Forms.Label
        Me.txChineseName = New System.Windows.Forms.TextBox
        Me.txSalesManID = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butFindNo)
        Me.GroupBox1.Controls.Add(Me.txEMail)
        Me.GroupBox1.Controls.Add(Me.txContactAddress)
        Me.GroupBox1.Controls.Add(Me.txMobilePhone)
        Me.GroupBox1.Controls.Add(Me.txContactPhone)
        Me.GroupBox1.Controls.Add(Me.txEnglishName)
        Me.GroupBox1.Controls.Add(Me.lbEmail)
        Me.GroupBox1.Controls.Add(Me.lbContactAddress)
        Me.GroupBox1.Controls.Add(Me.lbMobilePhone)
        Me.GroupBox1.Controls.Add(Me.lbContactPhone)
        Me.GroupBox1.Controls.Add(Me.lbEnglishName)
        Me.GroupBox1.Controls.Add(Me.lbChineseName)
        Me.GroupBox1.Controls.Add(Me.lbSalesManID)
        Me.GroupBox1.Controls.Add(Me.txChineseName)
        Me.GroupBox1.Controls.Add(Me.txSalesManID)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 264)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本資料"
        '
        'butFindNo
        '
        Me.butFindNo.Location = New System.Drawing.Point(248, 32)
        Me.butFindNo.Name = "butFindNo"
        Me.butFindNo.Size = New System.Drawing.Size(18, 18)
        Me.butFindNo.TabIndex = 46
        Me.butFindNo.Tooltip = "搜尋號碼"
        '
        'txEMail
        '
        Me.txEMail.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txEMail.Location = New System.Drawing.Point(96, 224)
        Me.txEMail.MaxLength = 30
        Me.txEMail.Name = "txEMail"
        Me.txEMail.Size = New System.Drawing.Size(416, 23)
        Me.txEMail.TabIndex = 20
        Me.txEMail.Text = ""
        '
        'txContactAddress
        '
        Me.txContactAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txContactAddress.Location = New System.Drawing.Point(96, 192)
        Me.txContactAddress.MaxLength = 60
        Me.txContactAddress.Name = "txContactAddress"
        Me.txContactAddress.Size = New System.Drawing.Size(416, 23)
        Me.txContactAddress.TabIndex = 19
        Me.txContactAddress.Text = ""
        '
        'txMobilePhone
        '
        Me.txMobilePhone.Location = New System.Drawing.Point(96, 160)
        Me.txMobilePhone.MaxLength = 10
        Me.txMobilePhone.Name = "txMobilePhone"
        Me.txMobilePhone.Size = New System.Drawing.Size(140, 23)
        Me.txMobilePhone.TabIndex = 18
        Me.txMobilePhone.Text = ""
        '
        'txContactPhone
        '
        Me.txContactPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txContactPhone.Location = New System.Drawing.Point(96, 128)
        Me.txContactPhone.MaxLength = 20
        Me.txContactPhone.Name = "txContactPhone"
        Me.txContactPhone.Size = New System.Drawing.Size(140, 23)
        Me.txContactPhone.TabIndex = 17
        Me.txContactPhone.Text = ""
        '
        'txEnglishName
        '
        Me.txEnglishName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txEnglishName.Location = New System.Drawing.Point(96, 96)
        Me.txEnglishName.MaxLength = 15
        Me.txEnglishName.Name = "txEnglishName"
        Me.txEnglishName.Size = New System.Drawing.Size(140, 23)
        Me.txEnglishName.TabIndex = 16
        Me.txEnglishName.Text = ""
        '
        'lbEmail
        '
        Me.lbEmail.Location = New System.Drawing.Point(16, 224)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.Size = New System.Drawing.Size(72, 23)
        Me.lbEmail.TabIndex = 27
        Me.lbEmail.Text = "電子郵件"
        Me.lbEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbContactAddress
        '
        Me.lbContactAddress.Location = New System.Drawing.Point(16, 192)
        Me.lbContactAddress.Name = "lbContactAddress"
        Me.lbContactAddress.Size = New System.Drawing.Size(72, 23)
        Me.lbContactAddress.TabIndex = 26
        Me.lbContactAddress.Text = "聯絡地址"
        Me.lbContactAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbMobilePhone
        '
        Me.lbMobilePhone.Location = New System.Drawing.Point(16, 160)
        Me.lbMobilePhone.Name = "lbMobilePhone"
        Me.lbMobilePhone.Size = New System.Drawing.Size(72, 23)
        Me.lbMobilePhone.TabIndex = 25
        Me.lbMobilePhone.Text = "行動電話"
        Me.lbMobilePhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbContactPhone
        '
        Me.lbContactPhone.Location = New System.Drawing.Point(16, 128)
        Me.lbContactPhone.Name = "lbContactPhone"
        Me.lbContactPhone.Size = New System.Drawing.Size(72, 23)
        Me.lbContactPhone.TabIndex = 24
        Me.lbContactPhone.Text = "聯絡電話"
        Me.lbContactPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbEnglishName
        '
        Me.lbEnglishName.Location = New System.Drawing.Point(16, 96)
        Me.lbEnglishName.Name = "lbEnglishName"
        Me.lbEnglishName.Size = New System.Drawing.Size(72, 23)
        Me.lbEnglishName.TabIndex = 23
        Me.lbEnglishName.Text = "英文名字"
        Me.lbEnglishName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbChineseName
        '
        Me.lbChineseName.Location = New System.Drawing.Point(16, 64)
        Me.lbChineseName.Name = "lbChineseName"
        Me.lbChineseName.Size = New System.Drawing.Size(72, 23)
        Me.lbChineseName.TabIndex = 22
        Me.lbChineseName.Text = "業務員姓名"
        Me.lbChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSalesManID
        '
        Me.lbSalesManID.Location = New System.Drawing.Point(16, 32)
        Me.lbSalesManID.Name = "lbSalesManID"
        Me.lbSalesManID.Size = New System.Drawing.Size(80, 23)
        Me.lbSalesManID.TabIndex = 21
        Me.lbSalesManID.Text = "業務員編號"
        Me.lbSalesManID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txChineseName
        '
        Me.txChineseName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txChineseName.Location = New System.Drawing.Point(96, 64)
        Me.txChineseName.MaxLength = 8
        Me.txChineseName.Name = "txChineseName"
        Me.txChineseName.Size = New System.Drawing.Size(140, 23)
        Me.txChineseName.TabIndex = 15
        Me.txChineseName.Text = ""
        '
        'txSalesManID
        '
        Me.txSalesManID.Location = New System.Drawing.Point(96, 32)
        Me.txSalesManID.MaxLength = 8
        Me.txSalesManID.Name = "txSalesManID"
        Me.txSalesManID.Size = New System.Drawing.Size(123, 23)
        Me.txSalesManID.TabIndex = 14
        Me.txSalesManID.Text = ""
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(96, 32)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(140, 23)
        Me.cboID.TabIndex = 45
        '
        'frmSalesMan
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(594, 351)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmSalesMan"
        Me.Text = "業務員資料維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
