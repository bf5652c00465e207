Partial Class frmQuotation
    Inherits WINBase.SingleFormBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Windows Form 設計工具需要此組件。
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents butShift As MyXPButton.MyXPButton
    Friend WithEvents cboQuotationNotes As System.Windows.Forms.ComboBox
    Friend WithEvents dtQuotationDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtValidPeriod As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtDeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboDeliveryAddress As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents copQuotationNo As WINBase.ucFindNo
    Friend WithEvents dUnit As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dNotes As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDiscountRate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPayMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents dSaleAMT As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dQTY As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dPrice As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DeliveryAddress As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryProperty As System.Windows.Forms.Label
    Friend WithEvents lblOuotationDate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txInvType As System.Windows.Forms.TextBox
    Friend WithEvents cboInvType As System.Windows.Forms.ComboBox
    Friend WithEvents txTaxType As System.Windows.Forms.TextBox
    Friend WithEvents cboTaxType As System.Windows.Forms.ComboBox
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents cboSalesManID As System.Windows.Forms.ComboBox
    Friend WithEvents lblChineseName As System.Windows.Forms.Label
    Friend WithEvents dProductName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dProductID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txQuotationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txSalesManID As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents txDeliveryDate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txSumAMT As System.Windows.Forms.TextBox
    Friend WithEvents txCustomerID As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboProjectName As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomerOrderNo As System.Windows.Forms.Label
    Friend WithEvents txSumSaleAMT As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txSumTax As System.Windows.Forms.TextBox
    Friend WithEvents txDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents txProjectName As System.Windows.Forms.TextBox
    Friend WithEvents butDec5 As MyXPButton.MyXPButton
    Friend WithEvents butAdd5 As MyXPButton.MyXPButton
    Friend WithEvents txPayMode As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txDeliveryAddress As System.Windows.Forms.TextBox
    Friend WithEvents txQuotationNo As System.Windows.Forms.TextBox
    Friend WithEvents txValidPeriod As System.Windows.Forms.TextBox

    ''' <summary>
    ''' 請勿使用程式碼編輯器修改
    ''' 這個程序。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.txDeliveryAddress = New System.Windows.Forms.TextBox
        Me.txQuotationDate = New System.Windows.Forms.TextBox
        Me.copQuotationNo = New WINBase.ucFindNo
        Me.txValidPeriod = New System.Windows.Forms.TextBox
        Me.txDeliveryDate = New System.Windows.Forms.TextBox
        Me.txPayMode = New System.Windows.Forms.TextBox
        Me.cboCustomerID = New System.Windows.Forms.ComboBox
        Me.lblCustomerName = New System.Windows.Forms.Label
        Me.txCustomerID = New System.Windows.Forms.TextBox
        Me.cboSalesManID = New System.Windows.Forms.ComboBox
        Me.lblChineseName = New System.Windows.Forms.Label
        Me.txSalesManID = New System.Windows.Forms.TextBox
        Me.txTaxType = New System.Windows.Forms.TextBox
        Me.txInvType = New System.Windows.Forms.TextBox
        Me.cboInvType = New System.Windows.Forms.ComboBox
        Me.txProjectName = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.DeliveryAddress = New System.Windows.Forms.Label
        Me.lblDeliveryProperty = New System.Windows.Forms.Label
        Me.lblOuotationDate = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txQuotationNo = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.lblCustomerOrderNo = New System.Windows.Forms.Label
        Me.txDeliveryID = New System.Windows.Forms.TextBox
        Me.dtQuotationDate = New System.Windows.Forms.DateTimePicker
        Me.dtDeliveryDate = New System.Windows.Forms.DateTimePicker
        Me.dtValidPeriod = New System.Windows.Forms.DateTimePicker
        Me.cboDeliveryAddress = New System.Windows.Forms.ComboBox
        Me.cboProjectName = New System.Windows.Forms.ComboBox
        Me.cboQuotationNotes = New System.Windows.Forms.ComboBox
        Me.cboPayMode = New System.Windows.Forms.ComboBox
        Me.cboTaxType = New System.Windows.Forms.ComboBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dProductID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dProductName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dQTY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dUnit = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dPrice = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dDiscountRate = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dSaleAMT = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dNotes = New System.Windows.Forms.DataGridTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.butDec5 = New MyXPButton.MyXPButton
        Me.butAdd5 = New MyXPButton.MyXPButton
        Me.txSumTax = New System.Windows.Forms.TextBox
        Me.txSumSaleAMT = New System.Windows.Forms.TextBox
        Me.txSumAMT = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.butShift = New MyXPButton.MyXPButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txNotes)
        Me.GroupBox1.Controls.Add(Me.txDeliveryAddress)
        Me.GroupBox1.Controls.Add(Me.txQuotationDate)
        Me.GroupBox1.Controls.Add(Me.copQuotationNo)
        Me.GroupBox1.Controls.Add(Me.txValidPeriod)
        Me.GroupBox1.Controls.Add(Me.txDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.txPayMode)
        Me.GroupBox1.Controls.Add(Me.cboCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblCustomerName)
        Me.GroupBox1.Controls.Add(Me.txCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboSalesManID)
        Me.GroupBox1.Controls.Add(Me.lblChineseName)
        Me.GroupBox1.Controls.Add(Me.txSalesManID)
        Me.GroupBox1.Controls.Add(Me.txTaxType)
        Me.GroupBox1.Controls.Add(Me.txInvType)
        Me.GroupBox1.Controls.Add(Me.cboInvType)
        Me.GroupBox1.Controls.Add(Me.txProjectName)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DeliveryAddress)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.lblOuotationDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txQuotationNo)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Controls.Add(Me.lblCustomerOrderNo)
        Me.GroupBox1.Controls.Add(Me.txDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtQuotationDate)
        Me.GroupBox1.Controls.Add(Me.dtDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.dtValidPeriod)
        Me.GroupBox1.Controls.Add(Me.cboDeliveryAddress)
        Me.GroupBox1.Controls.Add(Me.cboProjectName)
        Me.GroupBox1.Controls.Add(Me.cboQuotationNotes)
        Me.GroupBox1.Controls.Add(Me.cboPayMode)
        Me.GroupBox1.Controls.Add(Me.cboTaxType)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(728, 176)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        '
        'txNotes
        '
        Me.txNotes.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txNotes.Location = New System.Drawing.Point(72, 112)
        Me.txNotes.MaxLength = 500
        Me.txNotes.Multiline = True
        Me.txNotes.Name = "txNotes"
        Me.txNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txNotes.Size = New System.Drawing.Size(368, 48)
        Me.txNotes.TabIndex = 11
        Me.txNotes.Text = ""
        '
        'txDeliveryAddress
        '
        Me.txDeliveryAddress.Location = New System.Drawing.Point(72, 64)
        Me.txDeliveryAddress.MaxLength = 50
        Me.txDeliveryAddress.Name = "txDeliveryAddress"
        Me.txDeliveryAddress.Size = New System.Drawing.Size(368, 23)
        Me.txDeliveryAddress.TabIndex = 3
        Me.txDeliveryAddress.Text = ""
        '
        'txQuotationDate
        '
        Me.txQuotationDate.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txQuotationDate.Location = New System.Drawing.Point(72, 16)
        Me.txQuotationDate.MaxLength = 10
        Me.txQuotationDate.Name = "txQuotationDate"
        Me.txQuotationDate.Size = New System.Drawing.Size(136, 23)
        Me.txQuotationDate.TabIndex = 0
        Me.txQuotationDate.Text = ""
        '
        'copQuotationNo
        '
        Me.copQuotationNo.Location = New System.Drawing.Point(442, 16)
        Me.copQuotationNo.Name = "copQuotationNo"
        Me.copQuotationNo.Size = New System.Drawing.Size(18, 18)
        Me.copQuotationNo.TabIndex = 96
        Me.copQuotationNo.Tooltip = "複製報價單"
        '
        'txValidPeriod
        '
        Me.txValidPeriod.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txValidPeriod.Location = New System.Drawing.Point(528, 88)
        Me.txValidPeriod.MaxLength = 10
        Me.txValidPeriod.Name = "txValidPeriod"
        Me.txValidPeriod.Size = New System.Drawing.Size(152, 23)
        Me.txValidPeriod.TabIndex = 9
        Me.txValidPeriod.Text = ""
        '
        'txDeliveryDate
        '
        Me.txDeliveryDate.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txDeliveryDate.Location = New System.Drawing.Point(528, 64)
        Me.txDeliveryDate.MaxLength = 10
        Me.txDeliveryDate.Name = "txDeliveryDate"
        Me.txDeliveryDate.Size = New System.Drawing.Size(152, 23)
        Me.txDeliveryDate.TabIndex = 8
        Me.txDeliveryDate.Text = ""
        '
        'txPayMode
        '
        Me.txPayMode.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txPayMode.Location = New System.Drawing.Point(528, 40)
        Me.txPayMode.MaxLength = 25
        Me.txPayMode.Name = "txPayMode"
        Me.txPayMode.Size = New System.Drawing.Size(152, 23)
        Me.txPayMode.TabIndex = 7
        Me.txPayMode.Text = ""
        '
        'cboCustomerID
        '
        Me.cboCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerID.Location = New System.Drawing.Point(128, 40)
        Me.cboCustomerID.Name = "cboCustomerID"
        Me.cboCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerID.TabIndex = 90
        Me.cboCustomerID.TabStop = False
        '
        'lblCustomerName
        '
        Me.lblCustomerName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCustomerName.Location = New System.Drawing.Point(152, 44)
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Size = New System.Drawing.Size(80, 16)
        Me.lblCustomerName.TabIndex = 89
        Me.lblCustomerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCustomerID
        '
        Me.txCustomerID.Location = New System.Drawing.Point(72, 40)
        Me.txCustomerID.MaxLength = 8
        Me.txCustomerID.Name = "txCustomerID"
        Me.txCustomerID.Size = New System.Drawing.Size(56, 23)
        Me.txCustomerID.TabIndex = 2
        Me.txCustomerID.Text = ""
        '
        'cboSalesManID
        '
        Me.cboSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSalesManID.Location = New System.Drawing.Point(600, 112)
        Me.cboSalesManID.Name = "cboSalesManID"
        Me.cboSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboSalesManID.TabIndex = 87
        Me.cboSalesManID.TabStop = False
        '
        'lblChineseName
        '
        Me.lblChineseName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblChineseName.Location = New System.Drawing.Point(624, 112)
        Me.lblChineseName.Name = "lblChineseName"
        Me.lblChineseName.Size = New System.Drawing.Size(72, 24)
        Me.lblChineseName.TabIndex = 86
        Me.lblChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txSalesManID
        '
        Me.txSalesManID.Cursor = System.Windows.Forms.Cursors.Default
        Me.txSalesManID.Location = New System.Drawing.Point(528, 112)
        Me.txSalesManID.MaxLength = 8
        Me.txSalesManID.Name = "txSalesManID"
        Me.txSalesManID.Size = New System.Drawing.Size(72, 23)
        Me.txSalesManID.TabIndex = 10
        Me.txSalesManID.Text = ""
        '
        'txTaxType
        '
        Me.txTaxType.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txTaxType.Location = New System.Drawing.Point(528, 16)
        Me.txTaxType.MaxLength = 1
        Me.txTaxType.Name = "txTaxType"
        Me.txTaxType.Size = New System.Drawing.Size(20, 23)
        Me.txTaxType.TabIndex = 6
        Me.txTaxType.Text = ""
        '
        'txInvType
        '
        Me.txInvType.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txInvType.Location = New System.Drawing.Point(296, 40)
        Me.txInvType.MaxLength = 2
        Me.txInvType.Name = "txInvType"
        Me.txInvType.Size = New System.Drawing.Size(24, 23)
        Me.txInvType.TabIndex = 5
        Me.txInvType.Text = ""
        '
        'cboInvType
        '
        Me.cboInvType.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboInvType.Items.AddRange(New Object() {"31  三聯式", "32  二聯式", "33  三聯銷退折讓", "34  二聯銷退折讓", "35  三聯式收銀機", "36  免用發票"})
        Me.cboInvType.Location = New System.Drawing.Point(304, 40)
        Me.cboInvType.MaxLength = 1
        Me.cboInvType.Name = "cboInvType"
        Me.cboInvType.Size = New System.Drawing.Size(156, 23)
        Me.cboInvType.TabIndex = 81
        Me.cboInvType.TabStop = False
        '
        'txProjectName
        '
        Me.txProjectName.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txProjectName.Location = New System.Drawing.Point(72, 88)
        Me.txProjectName.MaxLength = 50
        Me.txProjectName.Name = "txProjectName"
        Me.txProjectName.Size = New System.Drawing.Size(368, 23)
        Me.txProjectName.TabIndex = 4
        Me.txProjectName.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(464, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "付款方式"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(464, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "有效日期"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(464, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "交貨時間"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(464, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 24)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "課  稅  別"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(232, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "發票格式"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(464, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "業務人員"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "客戶代號"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 24)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "專案名稱"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DeliveryAddress
        '
        Me.DeliveryAddress.Location = New System.Drawing.Point(8, 64)
        Me.DeliveryAddress.Name = "DeliveryAddress"
        Me.DeliveryAddress.Size = New System.Drawing.Size(64, 24)
        Me.DeliveryAddress.TabIndex = 66
        Me.DeliveryAddress.Text = "送貨地址"
        Me.DeliveryAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeliveryProperty
        '
        Me.lblDeliveryProperty.Location = New System.Drawing.Point(232, 16)
        Me.lblDeliveryProperty.Name = "lblDeliveryProperty"
        Me.lblDeliveryProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryProperty.TabIndex = 57
        Me.lblDeliveryProperty.Text = "報價單號"
        Me.lblDeliveryProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOuotationDate
        '
        Me.lblOuotationDate.Location = New System.Drawing.Point(8, 16)
        Me.lblOuotationDate.Name = "lblOuotationDate"
        Me.lblOuotationDate.Size = New System.Drawing.Size(64, 24)
        Me.lblOuotationDate.TabIndex = 52
        Me.lblOuotationDate.Text = "報價日期"
        Me.lblOuotationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "備        註"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txQuotationNo
        '
        Me.txQuotationNo.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txQuotationNo.Location = New System.Drawing.Point(296, 16)
        Me.txQuotationNo.MaxLength = 12
        Me.txQuotationNo.Name = "txQuotationNo"
        Me.txQuotationNo.Size = New System.Drawing.Size(128, 23)
        Me.txQuotationNo.TabIndex = 1
        Me.txQuotationNo.Text = ""
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(296, 16)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(144, 23)
        Me.cboID.TabIndex = 84
        Me.cboID.TabStop = False
        '
        'lblCustomerOrderNo
        '
        Me.lblCustomerOrderNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.lblCustomerOrderNo.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCustomerOrderNo.Location = New System.Drawing.Point(464, 136)
        Me.lblCustomerOrderNo.Name = "lblCustomerOrderNo"
        Me.lblCustomerOrderNo.Size = New System.Drawing.Size(64, 24)
        Me.lblCustomerOrderNo.TabIndex = 73
        Me.lblCustomerOrderNo.Text = "銷貨單號"
        Me.lblCustomerOrderNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txDeliveryID
        '
        Me.txDeliveryID.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txDeliveryID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txDeliveryID.Location = New System.Drawing.Point(528, 136)
        Me.txDeliveryID.MaxLength = 10
        Me.txDeliveryID.Name = "txDeliveryID"
        Me.txDeliveryID.ReadOnly = True
        Me.txDeliveryID.Size = New System.Drawing.Size(168, 23)
        Me.txDeliveryID.TabIndex = 74
        Me.txDeliveryID.TabStop = False
        Me.txDeliveryID.Text = ""
        '
        'dtQuotationDate
        '
        Me.dtQuotationDate.Location = New System.Drawing.Point(72, 16)
        Me.dtQuotationDate.Name = "dtQuotationDate"
        Me.dtQuotationDate.Size = New System.Drawing.Size(152, 23)
        Me.dtQuotationDate.TabIndex = 95
        Me.dtQuotationDate.TabStop = False
        '
        'dtDeliveryDate
        '
        Me.dtDeliveryDate.Location = New System.Drawing.Point(552, 64)
        Me.dtDeliveryDate.Name = "dtDeliveryDate"
        Me.dtDeliveryDate.Size = New System.Drawing.Size(144, 23)
        Me.dtDeliveryDate.TabIndex = 100
        Me.dtDeliveryDate.TabStop = False
        '
        'dtValidPeriod
        '
        Me.dtValidPeriod.Location = New System.Drawing.Point(552, 88)
        Me.dtValidPeriod.Name = "dtValidPeriod"
        Me.dtValidPeriod.Size = New System.Drawing.Size(144, 23)
        Me.dtValidPeriod.TabIndex = 101
        Me.dtValidPeriod.TabStop = False
        '
        'cboDeliveryAddress
        '
        Me.cboDeliveryAddress.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboDeliveryAddress.Location = New System.Drawing.Point(440, 64)
        Me.cboDeliveryAddress.Name = "cboDeliveryAddress"
        Me.cboDeliveryAddress.Size = New System.Drawing.Size(20, 23)
        Me.cboDeliveryAddress.TabIndex = 98
        Me.cboDeliveryAddress.TabStop = False
        '
        'cboProjectName
        '
        Me.cboProjectName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboProjectName.Location = New System.Drawing.Point(440, 88)
        Me.cboProjectName.Name = "cboProjectName"
        Me.cboProjectName.Size = New System.Drawing.Size(20, 23)
        Me.cboProjectName.TabIndex = 103
        Me.cboProjectName.TabStop = False
        '
        'cboQuotationNotes
        '
        Me.cboQuotationNotes.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboQuotationNotes.Location = New System.Drawing.Point(440, 112)
        Me.cboQuotationNotes.Name = "cboQuotationNotes"
        Me.cboQuotationNotes.Size = New System.Drawing.Size(20, 23)
        Me.cboQuotationNotes.TabIndex = 99
        Me.cboQuotationNotes.TabStop = False
        '
        'cboPayMode
        '
        Me.cboPayMode.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboPayMode.Location = New System.Drawing.Point(676, 40)
        Me.cboPayMode.Name = "cboPayMode"
        Me.cboPayMode.Size = New System.Drawing.Size(20, 23)
        Me.cboPayMode.TabIndex = 104
        Me.cboPayMode.TabStop = False
        '
        'cboTaxType
        '
        Me.cboTaxType.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboTaxType.Items.AddRange(New Object() {"1    應稅", "2    零稅-經海關", "3    免稅", "9    零稅-非經海關"})
        Me.cboTaxType.Location = New System.Drawing.Point(528, 16)
        Me.cboTaxType.MaxLength = 1
        Me.cboTaxType.Name = "cboTaxType"
        Me.cboTaxType.Size = New System.Drawing.Size(168, 23)
        Me.cboTaxType.TabIndex = 83
        Me.cboTaxType.TabStop = False
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionText = "報價單明細"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 216)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(728, 176)
        Me.DataGrid1.TabIndex = 12
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dProductID, Me.dProductName, Me.dQTY, Me.dUnit, Me.dPrice, Me.dDiscountRate, Me.dSaleAMT, Me.dNotes})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "QuotationDetail"
        '
        'dProductID
        '
        Me.dProductID.Format = ""
        Me.dProductID.FormatInfo = Nothing
        Me.dProductID.HeaderText = "品名編號"
        Me.dProductID.MappingName = "ProductID"
        Me.dProductID.Width = 85
        '
        'dProductName
        '
        Me.dProductName.Format = ""
        Me.dProductName.FormatInfo = Nothing
        Me.dProductName.HeaderText = "品名規格"
        Me.dProductName.MappingName = "ProductName"
        Me.dProductName.NullText = ""
        Me.dProductName.ReadOnly = True
        Me.dProductName.Width = 170
        '
        'dQTY
        '
        Me.dQTY.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dQTY.Format = "##,##0.00"
        Me.dQTY.FormatInfo = Nothing
        Me.dQTY.HeaderText = "數量"
        Me.dQTY.MappingName = "QTY"
        Me.dQTY.NullText = ""
        Me.dQTY.Width = 75
        '
        'dUnit
        '
        Me.dUnit.Format = ""
        Me.dUnit.FormatInfo = Nothing
        Me.dUnit.HeaderText = "單位"
        Me.dUnit.MappingName = "Unit"
        Me.dUnit.NullText = ""
        Me.dUnit.Width = 50
        '
        'dPrice
        '
        Me.dPrice.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPrice.Format = "#,##0.00"
        Me.dPrice.FormatInfo = Nothing
        Me.dPrice.HeaderText = "單價"
        Me.dPrice.MappingName = "Price"
        Me.dPrice.NullText = ""
        Me.dPrice.Width = 75
        '
        'dDiscountRate
        '
        Me.dDiscountRate.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dDiscountRate.Format = "#,##0.00"
        Me.dDiscountRate.FormatInfo = Nothing
        Me.dDiscountRate.HeaderText = "折數"
        Me.dDiscountRate.MappingName = "DiscountRate"
        Me.dDiscountRate.NullText = ""
        Me.dDiscountRate.Width = 50
        '
        'dSaleAMT
        '
        Me.dSaleAMT.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dSaleAMT.Format = "#,##0"
        Me.dSaleAMT.FormatInfo = Nothing
        Me.dSaleAMT.HeaderText = "金額"
        Me.dSaleAMT.MappingName = "SaleAMT"
        Me.dSaleAMT.NullText = ""
        Me.dSaleAMT.Width = 75
        '
        'dNotes
        '
        Me.dNotes.Format = ""
        Me.dNotes.FormatInfo = Nothing
        Me.dNotes.HeaderText = "備註"
        Me.dNotes.MappingName = "Notes"
        Me.dNotes.NullText = ""
        Me.dNotes.Width = 105
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.butDec5)
        Me.GroupBox2.Controls.Add(Me.butAdd5)
        Me.GroupBox2.Controls.Add(Me.txSumTax)
        Me.GroupBox2.Controls.Add(Me.txSumSaleAMT)
        Me.GroupBox2.Controls.Add(Me.txSumAMT)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.butShift)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 392)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(728, 48)
        Me.GroupBox2.TabIndex = 54
        Me.GroupBox2.TabStop = False
        '
        'butDec5
        '
        Me.butDec5.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butDec5.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butDec5.BtnStyle = MyXPButton.emunType.XPStyle.Star
        Me.butDec5.Location = New System.Drawing.Point(544, 16)
        Me.butDec5.Name = "butDec5"
        Me.butDec5.Size = New System.Drawing.Size(96, 24)
        Me.butDec5.TabIndex = 72
        Me.butDec5.Text = "內含稅，-5%"
        Me.ToolTip1.SetToolTip(Me.butDec5, "銷售額內含稅,要減 5%")
        '
        'butAdd5
        '
        Me.butAdd5.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butAdd5.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butAdd5.BtnStyle = MyXPButton.emunType.XPStyle.Star
        Me.butAdd5.Location = New System.Drawing.Point(544, 16)
        Me.butAdd5.Name = "butAdd5"
        Me.butAdd5.Size = New System.Drawing.Size(96, 23)
        Me.butAdd5.TabIndex = 71
        Me.butAdd5.Text = "還原"
        Me.ToolTip1.SetToolTip(Me.butAdd5, "還原原來銷售額")
        Me.butAdd5.Visible = False
        '
        'txSumTax
        '
        Me.txSumTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txSumTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txSumTax.Location = New System.Drawing.Point(296, 16)
        Me.txSumTax.Name = "txSumTax"
        Me.txSumTax.ReadOnly = True
        Me.txSumTax.Size = New System.Drawing.Size(80, 23)
        Me.txSumTax.TabIndex = 58
        Me.txSumTax.TabStop = False
        Me.txSumTax.Text = ""
        Me.txSumTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txSumSaleAMT
        '
        Me.txSumSaleAMT.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txSumSaleAMT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txSumSaleAMT.Location = New System.Drawing.Point(144, 16)
        Me.txSumSaleAMT.Name = "txSumSaleAMT"
        Me.txSumSaleAMT.ReadOnly = True
        Me.txSumSaleAMT.Size = New System.Drawing.Size(80, 23)
        Me.txSumSaleAMT.TabIndex = 57
        Me.txSumSaleAMT.TabStop = False
        Me.txSumSaleAMT.Text = ""
        Me.txSumSaleAMT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txSumAMT
        '
        Me.txSumAMT.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txSumAMT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txSumAMT.Location = New System.Drawing.Point(448, 16)
        Me.txSumAMT.Name = "txSumAMT"
        Me.txSumAMT.ReadOnly = True
        Me.txSumAMT.Size = New System.Drawing.Size(88, 23)
        Me.txSumAMT.TabIndex = 59
        Me.txSumAMT.TabStop = False
        Me.txSumAMT.Text = ""
        Me.txSumAMT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(80, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 24)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "銷  售  額"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(232, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 24)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "稅　　額"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(384, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 24)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "總　　計"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butShift
        '
        Me.butShift.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butShift.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butShift.BtnStyle = MyXPButton.emunType.XPStyle.Explorer
        Me.butShift.Location = New System.Drawing.Point(640, 16)
        Me.butShift.Name = "butShift"
        Me.butShift.Size = New System.Drawing.Size(72, 24)
        Me.butShift.TabIndex = 73
        Me.butShift.Text = "結轉銷貨"
        Me.ToolTip1.SetToolTip(Me.butShift, "將本報價單結轉銷貨檔")
        '
        'frmQuotation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(744, 468)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmQuotation"
        Me.Text = "報價單維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
