Partial Public Class frmCustomer
	Inherits WINBase.SingleFormBase

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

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

	Friend WithEvents bnAddNew As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txCustomerID As System.Windows.Forms.TextBox
	Friend WithEvents txFax As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents txInvoiceNo As System.Windows.Forms.TextBox
	Friend WithEvents txRocID As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents lbCustomerAttribName As System.Windows.Forms.Label
	Friend WithEvents lbCustomerID As System.Windows.Forms.Label
	Friend WithEvents txContactPhone1 As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txContactMan1 As System.Windows.Forms.TextBox
	Friend WithEvents txContactMan2 As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents txOwner As System.Windows.Forms.TextBox
	Friend WithEvents txContactPhone2 As System.Windows.Forms.TextBox
	Friend WithEvents txCustomerAttribName As System.Windows.Forms.TextBox
	Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
	Friend WithEvents txDeliveryAddress As System.Windows.Forms.TextBox
	Friend WithEvents txInvoiceAddress As System.Windows.Forms.TextBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents txCustomerAddress As System.Windows.Forms.TextBox
	Friend WithEvents cboID As System.Windows.Forms.ComboBox
	Friend WithEvents txCreditLine As System.Windows.Forms.TextBox
	Friend WithEvents txAdvance As System.Windows.Forms.TextBox
	Friend WithEvents txPayDays As System.Windows.Forms.TextBox
	Friend WithEvents txCreditBalance As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents cboUnifyNo As System.Windows.Forms.ComboBox
	Friend WithEvents cboSalesManID As System.Windows.Forms.ComboBox
	Friend WithEvents lblChineseName As System.Windows.Forms.Label
	Friend WithEvents txSalesManID As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txLastDeliveryDate As System.Windows.Forms.TextBox
	Friend WithEvents butFindNo As WINBase.ucFindNo
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txNotes As System.Windows.Forms.TextBox
	Friend WithEvents butLabel As MyXPButton.MyXPButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.butLabel = New MyXPButton.MyXPButton
		Me.txNotes = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.butFindNo = New WINBase.ucFindNo
		Me.Label1 = New System.Windows.Forms.Label
		Me.txAdvance = New System.Windows.Forms.TextBox
		Me.cboSalesManID = New System.Windows.Forms.ComboBox
		Me.lblChineseName = New System.Windows.Forms.Label
		Me.txSalesManID = New System.Windows.Forms.TextBox
		Me.txCustomerID = New System.Windows.Forms.TextBox
		Me.txFax = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.txInvoiceNo = New System.Windows.Forms.TextBox
		Me.txRocID = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.lbCustomerAttribName = New System.Windows.Forms.Label
		Me.lbCustomerID = New System.Windows.Forms.Label
		Me.txContactPhone1 = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.txContactMan1 = New System.Windows.Forms.TextBox
		Me.txContactMan2 = New System.Windows.Forms.TextBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.txOwner = New System.Windows.Forms.TextBox
		Me.txContactPhone2 = New System.Windows.Forms.TextBox
		Me.txCustomerAttribName = New System.Windows.Forms.TextBox
		Me.txCustomerName = New System.Windows.Forms.TextBox
		Me.txDeliveryAddress = New System.Windows.Forms.TextBox
		Me.txInvoiceAddress = New System.Windows.Forms.TextBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.txCustomerAddress = New System.Windows.Forms.TextBox
		Me.cboID = New System.Windows.Forms.ComboBox
		Me.txPayDays = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.txCreditLine = New System.Windows.Forms.TextBox
		Me.txCreditBalance = New System.Windows.Forms.TextBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.cboUnifyNo = New System.Windows.Forms.ComboBox
		Me.txLastDeliveryDate = New System.Windows.Forms.TextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.butLabel)
		Me.GroupBox1.Controls.Add(Me.txNotes)
		Me.GroupBox1.Controls.Add(Me.Label3)
		Me.GroupBox1.Controls.Add(Me.butFindNo)
		Me.GroupBox1.Controls.Add(Me.Label1)
		Me.GroupBox1.Controls.Add(Me.txAdvance)
		Me.GroupBox1.Controls.Add(Me.cboSalesManID)
		Me.GroupBox1.Controls.Add(Me.lblChineseName)
		Me.GroupBox1.Controls.Add(Me.txSalesManID)
		Me.GroupBox1.Controls.Add(Me.txCustomerID)
		Me.GroupBox1.Controls.Add(Me.txFax)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.txInvoiceNo)
		Me.GroupBox1.Controls.Add(Me.txRocID)
		Me.GroupBox1.Controls.Add(Me.Label7)
		Me.GroupBox1.Controls.Add(Me.lbCustomerAttribName)
		Me.GroupBox1.Controls.Add(Me.lbCustomerID)
		Me.GroupBox1.Controls.Add(Me.txContactPhone1)
		Me.GroupBox1.Controls.Add(Me.Label4)
		Me.GroupBox1.Controls.Add(Me.Label5)
		Me.GroupBox1.Controls.Add(Me.txContactMan1)
		Me.GroupBox1.Controls.Add(Me.txContactMan2)
		Me.GroupBox1.Controls.Add(Me.Label13)
		Me.GroupBox1.Controls.Add(Me.txOwner)
		Me.GroupBox1.Controls.Add(Me.txContactPhone2)
		Me.GroupBox1.Controls.Add(Me.txCustomerAttribName)
		Me.GroupBox1.Controls.Add(Me.txCustomerName)
		Me.GroupBox1.Controls.Add(Me.txDeliveryAddress)
		Me.GroupBox1.Controls.Add(Me.txInvoiceAddress)
		Me.GroupBox1.Controls.Add(Me.Label23)
		Me.GroupBox1.Controls.Add(Me.Label16)
		Me.GroupBox1.Controls.Add(Me.Label9)
		Me.GroupBox1.Controls.Add(Me.Label15)
		Me.GroupBox1.Controls.Add(Me.txCustomerAddress)
		Me.GroupBox1.Controls.Add(Me.cboID)
		Me.GroupBox1.Controls.Add(Me.txPayDays)
		Me.GroupBox1.Controls.Add(Me.Label10)
		Me.GroupBox1.Controls.Add(Me.txCreditLine)
		Me.GroupBox1.Controls.Add(Me.txCreditBalance)
		Me.GroupBox1.Controls.Add(Me.Label11)
		Me.GroupBox1.Controls.Add(Me.Label18)
		Me.GroupBox1.Controls.Add(Me.cboUnifyNo)
		Me.GroupBox1.Controls.Add(Me.txLastDeliveryDate)
		Me.GroupBox1.Controls.Add(Me.Label17)
		Me.GroupBox1.Controls.Add(Me.Label24)
		Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(560, 312)
		Me.GroupBox1.TabIndex = 44
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "基本資料"
		'
		'butLabel
		'
		Me.butLabel.AdjustImageLocation = New System.Drawing.Point(0, 0)
		Me.butLabel.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
		Me.butLabel.BtnStyle = MyXPButton.emunType.XPStyle.Standard
		Me.butLabel.Cursor = System.Windows.Forms.Cursors.Hand
		Me.butLabel.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.butLabel.Location = New System.Drawing.Point(472, 32)
		Me.butLabel.Name = "butLabel"
		Me.butLabel.Size = New System.Drawing.Size(64, 24)
		Me.butLabel.TabIndex = 113
		Me.butLabel.TabStop = False
		Me.butLabel.Text = "列印標籤"
		'
		'txNotes
		'
		Me.txNotes.Location = New System.Drawing.Point(96, 272)
		Me.txNotes.MaxLength = 50
		Me.txNotes.Name = "txNotes"
		Me.txNotes.Size = New System.Drawing.Size(96, 23)
		Me.txNotes.TabIndex = 112
		Me.txNotes.Text = ""
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(16, 272)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(64, 23)
		Me.Label3.TabIndex = 111
		Me.Label3.Text = "備        註"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'butFindNo
		'
		Me.butFindNo.Location = New System.Drawing.Point(216, 32)
		Me.butFindNo.Name = "butFindNo"
		Me.butFindNo.Size = New System.Drawing.Size(18, 18)
		Me.butFindNo.TabIndex = 110
		Me.butFindNo.Tooltip = "搜尋號碼"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(328, 152)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(64, 23)
		Me.Label1.TabIndex = 109
		Me.Label1.Text = "傳        真"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txAdvance
		'
		Me.txAdvance.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
		Me.txAdvance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txAdvance.Location = New System.Drawing.Point(432, 272)
		Me.txAdvance.Name = "txAdvance"
		Me.txAdvance.ReadOnly = True
		Me.txAdvance.Size = New System.Drawing.Size(104, 23)
		Me.txAdvance.TabIndex = 18
		Me.txAdvance.TabStop = False
		Me.txAdvance.Text = ""
		Me.txAdvance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cboSalesManID
		'
		Me.cboSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.cboSalesManID.Location = New System.Drawing.Point(456, 128)
		Me.cboSalesManID.Name = "cboSalesManID"
		Me.cboSalesManID.Size = New System.Drawing.Size(20, 23)
		Me.cboSalesManID.TabIndex = 108
		Me.cboSalesManID.TabStop = False
		'
		'lblChineseName
		'
		Me.lblChineseName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.lblChineseName.Location = New System.Drawing.Point(480, 128)
		Me.lblChineseName.Name = "lblChineseName"
		Me.lblChineseName.Size = New System.Drawing.Size(56, 24)
		Me.lblChineseName.TabIndex = 107
		Me.lblChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txSalesManID
		'
		Me.txSalesManID.Cursor = System.Windows.Forms.Cursors.Default
		Me.txSalesManID.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txSalesManID.Location = New System.Drawing.Point(400, 128)
		Me.txSalesManID.MaxLength = 4
		Me.txSalesManID.Name = "txSalesManID"
		Me.txSalesManID.Size = New System.Drawing.Size(56, 23)
		Me.txSalesManID.TabIndex = 11
		Me.txSalesManID.Text = ""
		'
		'txCustomerID
		'
		Me.txCustomerID.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txCustomerID.Location = New System.Drawing.Point(96, 32)
		Me.txCustomerID.MaxLength = 8
		Me.txCustomerID.Name = "txCustomerID"
		Me.txCustomerID.Size = New System.Drawing.Size(94, 23)
		Me.txCustomerID.TabIndex = 1
		Me.txCustomerID.Text = ""
		'
		'txFax
		'
		Me.txFax.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txFax.Location = New System.Drawing.Point(400, 152)
		Me.txFax.MaxLength = 20
		Me.txFax.Name = "txFax"
		Me.txFax.Size = New System.Drawing.Size(136, 23)
		Me.txFax.TabIndex = 12
		Me.txFax.Text = ""
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(16, 56)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(64, 23)
		Me.Label2.TabIndex = 57
		Me.Label2.Text = "統一編號"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(328, 104)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(64, 23)
		Me.Label6.TabIndex = 66
		Me.Label6.Text = "身  份  證"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txInvoiceNo
		'
		Me.txInvoiceNo.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txInvoiceNo.Location = New System.Drawing.Point(96, 56)
		Me.txInvoiceNo.MaxLength = 8
		Me.txInvoiceNo.Name = "txInvoiceNo"
		Me.txInvoiceNo.Size = New System.Drawing.Size(94, 23)
		Me.txInvoiceNo.TabIndex = 2
		Me.txInvoiceNo.Text = ""
		'
		'txRocID
		'
		Me.txRocID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.txRocID.Location = New System.Drawing.Point(400, 104)
		Me.txRocID.MaxLength = 10
		Me.txRocID.Name = "txRocID"
		Me.txRocID.Size = New System.Drawing.Size(136, 23)
		Me.txRocID.TabIndex = 10
		Me.txRocID.Text = ""
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(16, 152)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(72, 23)
		Me.Label7.TabIndex = 59
		Me.Label7.Text = "電        話"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbCustomerAttribName
		'
		Me.lbCustomerAttribName.Location = New System.Drawing.Point(16, 80)
		Me.lbCustomerAttribName.Name = "lbCustomerAttribName"
		Me.lbCustomerAttribName.Size = New System.Drawing.Size(72, 23)
		Me.lbCustomerAttribName.TabIndex = 55
		Me.lbCustomerAttribName.Text = "客戶簡稱"
		Me.lbCustomerAttribName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbCustomerID
		'
		Me.lbCustomerID.Location = New System.Drawing.Point(16, 32)
		Me.lbCustomerID.Name = "lbCustomerID"
		Me.lbCustomerID.Size = New System.Drawing.Size(72, 23)
		Me.lbCustomerID.TabIndex = 67
		Me.lbCustomerID.Text = "客戶編號"
		Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txContactPhone1
		'
		Me.txContactPhone1.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txContactPhone1.Location = New System.Drawing.Point(96, 152)
		Me.txContactPhone1.MaxLength = 20
		Me.txContactPhone1.Name = "txContactPhone1"
		Me.txContactPhone1.Size = New System.Drawing.Size(112, 23)
		Me.txContactPhone1.TabIndex = 7
		Me.txContactPhone1.Text = ""
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(328, 80)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(64, 23)
		Me.Label4.TabIndex = 65
		Me.Label4.Text = "負  責  人"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(16, 104)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(72, 23)
		Me.Label5.TabIndex = 56
		Me.Label5.Text = "客戶名稱"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txContactMan1
		'
		Me.txContactMan1.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txContactMan1.Location = New System.Drawing.Point(96, 128)
		Me.txContactMan1.MaxLength = 8
		Me.txContactMan1.Name = "txContactMan1"
		Me.txContactMan1.Size = New System.Drawing.Size(112, 23)
		Me.txContactMan1.TabIndex = 5
		Me.txContactMan1.Text = ""
		'
		'txContactMan2
		'
		Me.txContactMan2.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txContactMan2.Location = New System.Drawing.Point(208, 128)
		Me.txContactMan2.MaxLength = 8
		Me.txContactMan2.Name = "txContactMan2"
		Me.txContactMan2.Size = New System.Drawing.Size(112, 23)
		Me.txContactMan2.TabIndex = 6
		Me.txContactMan2.Text = ""
		'
		'Label13
		'
		Me.Label13.Location = New System.Drawing.Point(16, 128)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(72, 23)
		Me.Label13.TabIndex = 58
		Me.Label13.Text = "聯  絡  人"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txOwner
		'
		Me.txOwner.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txOwner.Location = New System.Drawing.Point(400, 80)
		Me.txOwner.MaxLength = 8
		Me.txOwner.Name = "txOwner"
		Me.txOwner.Size = New System.Drawing.Size(136, 23)
		Me.txOwner.TabIndex = 9
		Me.txOwner.Text = ""
		'
		'txContactPhone2
		'
		Me.txContactPhone2.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txContactPhone2.Location = New System.Drawing.Point(208, 152)
		Me.txContactPhone2.MaxLength = 20
		Me.txContactPhone2.Name = "txContactPhone2"
		Me.txContactPhone2.Size = New System.Drawing.Size(112, 23)
		Me.txContactPhone2.TabIndex = 8
		Me.txContactPhone2.Text = ""
		'
		'txCustomerAttribName
		'
		Me.txCustomerAttribName.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txCustomerAttribName.Location = New System.Drawing.Point(96, 80)
		Me.txCustomerAttribName.MaxLength = 20
		Me.txCustomerAttribName.Name = "txCustomerAttribName"
		Me.txCustomerAttribName.Size = New System.Drawing.Size(224, 23)
		Me.txCustomerAttribName.TabIndex = 3
		Me.txCustomerAttribName.Text = ""
		'
		'txCustomerName
		'
		Me.txCustomerName.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txCustomerName.Location = New System.Drawing.Point(96, 104)
		Me.txCustomerName.MaxLength = 60
		Me.txCustomerName.Name = "txCustomerName"
		Me.txCustomerName.Size = New System.Drawing.Size(224, 23)
		Me.txCustomerName.TabIndex = 4
		Me.txCustomerName.Text = ""
		'
		'txDeliveryAddress
		'
		Me.txDeliveryAddress.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txDeliveryAddress.Location = New System.Drawing.Point(96, 200)
		Me.txDeliveryAddress.MaxLength = 60
		Me.txDeliveryAddress.Name = "txDeliveryAddress"
		Me.txDeliveryAddress.Size = New System.Drawing.Size(440, 23)
		Me.txDeliveryAddress.TabIndex = 14
		Me.txDeliveryAddress.Text = ""
		'
		'txInvoiceAddress
		'
		Me.txInvoiceAddress.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txInvoiceAddress.Location = New System.Drawing.Point(96, 224)
		Me.txInvoiceAddress.MaxLength = 60
		Me.txInvoiceAddress.Name = "txInvoiceAddress"
		Me.txInvoiceAddress.Size = New System.Drawing.Size(440, 23)
		Me.txInvoiceAddress.TabIndex = 15
		Me.txInvoiceAddress.Text = ""
		'
		'Label23
		'
		Me.Label23.Location = New System.Drawing.Point(16, 224)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(72, 23)
		Me.Label23.TabIndex = 64
		Me.Label23.Text = "發票地址"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label16
		'
		Me.Label16.Location = New System.Drawing.Point(16, 200)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(72, 23)
		Me.Label16.TabIndex = 63
		Me.Label16.Text = "送貨地址"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label9
		'
		Me.Label9.Location = New System.Drawing.Point(16, 176)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(72, 23)
		Me.Label9.TabIndex = 62
		Me.Label9.Text = "公司地址"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(328, 128)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(64, 23)
		Me.Label15.TabIndex = 61
		Me.Label15.Text = "業  務  員"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txCustomerAddress
		'
		Me.txCustomerAddress.ImeMode = System.Windows.Forms.ImeMode.On
		Me.txCustomerAddress.Location = New System.Drawing.Point(96, 176)
		Me.txCustomerAddress.MaxLength = 60
		Me.txCustomerAddress.Name = "txCustomerAddress"
		Me.txCustomerAddress.Size = New System.Drawing.Size(440, 23)
		Me.txCustomerAddress.TabIndex = 13
		Me.txCustomerAddress.Text = ""
		'
		'cboID
		'
		Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.cboID.Location = New System.Drawing.Point(96, 32)
		Me.cboID.Name = "cboID"
		Me.cboID.Size = New System.Drawing.Size(112, 23)
		Me.cboID.TabIndex = 104
		Me.cboID.TabStop = False
		'
		'txPayDays
		'
		Me.txPayDays.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txPayDays.Location = New System.Drawing.Point(96, 248)
		Me.txPayDays.MaxLength = 3
		Me.txPayDays.Name = "txPayDays"
		Me.txPayDays.Size = New System.Drawing.Size(96, 23)
		Me.txPayDays.TabIndex = 16
		Me.txPayDays.Text = ""
		Me.txPayDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(16, 248)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(64, 23)
		Me.Label10.TabIndex = 31
		Me.Label10.Text = "付款天數"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txCreditLine
		'
		Me.txCreditLine.ImeMode = System.Windows.Forms.ImeMode.Off
		Me.txCreditLine.Location = New System.Drawing.Point(256, 248)
		Me.txCreditLine.MaxLength = 10
		Me.txCreditLine.Name = "txCreditLine"
		Me.txCreditLine.TabIndex = 17
		Me.txCreditLine.Text = ""
		Me.txCreditLine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txCreditBalance
		'
		Me.txCreditBalance.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
		Me.txCreditBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txCreditBalance.Location = New System.Drawing.Point(256, 272)
		Me.txCreditBalance.Name = "txCreditBalance"
		Me.txCreditBalance.ReadOnly = True
		Me.txCreditBalance.TabIndex = 17
		Me.txCreditBalance.TabStop = False
		Me.txCreditBalance.Text = ""
		Me.txCreditBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(360, 248)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(72, 23)
		Me.Label11.TabIndex = 19
		Me.Label11.Text = "最近出貨日"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label18
		'
		Me.Label18.Location = New System.Drawing.Point(360, 272)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(72, 23)
		Me.Label18.TabIndex = 32
		Me.Label18.Text = "預  收  款"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboUnifyNo
		'
		Me.cboUnifyNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.cboUnifyNo.Location = New System.Drawing.Point(96, 56)
		Me.cboUnifyNo.Name = "cboUnifyNo"
		Me.cboUnifyNo.Size = New System.Drawing.Size(112, 23)
		Me.cboUnifyNo.TabIndex = 105
		Me.cboUnifyNo.TabStop = False
		'
		'txLastDeliveryDate
		'
		Me.txLastDeliveryDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
		Me.txLastDeliveryDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txLastDeliveryDate.Location = New System.Drawing.Point(432, 248)
		Me.txLastDeliveryDate.Name = "txLastDeliveryDate"
		Me.txLastDeliveryDate.ReadOnly = True
		Me.txLastDeliveryDate.Size = New System.Drawing.Size(104, 23)
		Me.txLastDeliveryDate.TabIndex = 20
		Me.txLastDeliveryDate.TabStop = False
		Me.txLastDeliveryDate.Text = ""
		'
		'Label17
		'
		Me.Label17.Location = New System.Drawing.Point(192, 248)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(72, 23)
		Me.Label17.TabIndex = 33
		Me.Label17.Text = "信用額度"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label24
		'
		Me.Label24.Location = New System.Drawing.Point(192, 272)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(72, 23)
		Me.Label24.TabIndex = 34
		Me.Label24.Text = "信用餘額"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmCustomer
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
		Me.ClientSize = New System.Drawing.Size(594, 379)
		Me.Controls.Add(Me.GroupBox1)
		Me.Menu = Nothing
		Me.MinimizeBox = False
		Me.Name = "frmCustomer"
		Me.Text = "客戶資料維護"
		Me.Controls.SetChildIndex(Me.GroupBox1, 0)
		Me.GroupBox1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
