Partial Class frmDeliveryOrder
    Inherits WINBase.SingleFormBase

#Region " Windows Form Designer generated code "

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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txTaxType As System.Windows.Forms.TextBox
    Friend WithEvents txInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents lbSalesManID As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTaxType As System.Windows.Forms.ComboBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txModUser As System.Windows.Forms.TextBox
    Friend WithEvents txUserNo As System.Windows.Forms.TextBox
    Friend WithEvents txLimitDate As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txValueAddTax As System.Windows.Forms.TextBox
    Friend WithEvents txSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents txAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DeliveryAddress As System.Windows.Forms.Label
    Friend WithEvents txCustomerID As System.Windows.Forms.TextBox
    Friend WithEvents txDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents lblDeliveryProperty As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryDate As System.Windows.Forms.Label
    Friend WithEvents txDeliveryProperty As System.Windows.Forms.TextBox
    Friend WithEvents txSalesManID As System.Windows.Forms.TextBox
    Friend WithEvents txReceived As System.Windows.Forms.TextBox
    Friend WithEvents txAccountReceivable As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dProductID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dProductName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dSalesQuantity As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dSalesUnitPrice As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dSalesAmount As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dNotes As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dUnit As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents cboDeliveryProperty As System.Windows.Forms.ComboBox
    Friend WithEvents txDeliveryAddress As System.Windows.Forms.TextBox
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents cboSalesManID As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents cboCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents lblChineseName As System.Windows.Forms.Label
    Friend WithEvents cboDeliveryAddress As System.Windows.Forms.ComboBox
    Friend WithEvents dtInvoiceDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtDeliveryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txDeliveryDate As System.Windows.Forms.TextBox
    Friend WithEvents txInvoiceDate As System.Windows.Forms.TextBox
    Friend WithEvents butDec5 As MyXPButton.MyXPButton
    Friend WithEvents butAdd5 As MyXPButton.MyXPButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dDiscountRate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents copDeliveryID As ucFindNo
    Friend WithEvents cboDeliveryNotes As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txCustomerOrderNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerOrderNo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txInvType As System.Windows.Forms.TextBox
    Friend WithEvents cboInvType As System.Windows.Forms.ComboBox
    Friend WithEvents butPrintSingle As MyXPButton.MyXPButton
    Friend WithEvents GetOldCost As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txNotes = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txInvType = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txDeliveryAddress = New System.Windows.Forms.TextBox()
        Me.cboInvType = New System.Windows.Forms.ComboBox()
        Me.cboDeliveryNotes = New System.Windows.Forms.ComboBox()
        Me.copDeliveryID = New WINBase.ucFindNo()
        Me.txInvoiceDate = New System.Windows.Forms.TextBox()
        Me.txDeliveryDate = New System.Windows.Forms.TextBox()
        Me.cboDeliveryAddress = New System.Windows.Forms.ComboBox()
        Me.cboSalesManID = New System.Windows.Forms.ComboBox()
        Me.cboCustomerID = New System.Windows.Forms.ComboBox()
        Me.dtInvoiceDate = New System.Windows.Forms.DateTimePicker()
        Me.txTaxType = New System.Windows.Forms.TextBox()
        Me.lblChineseName = New System.Windows.Forms.Label()
        Me.lblCustomerName = New System.Windows.Forms.Label()
        Me.dtDeliveryDate = New System.Windows.Forms.DateTimePicker()
        Me.txSalesManID = New System.Windows.Forms.TextBox()
        Me.txInvoiceNo = New System.Windows.Forms.TextBox()
        Me.txCustomerID = New System.Windows.Forms.TextBox()
        Me.txDeliveryID = New System.Windows.Forms.TextBox()
        Me.lbCustomerID = New System.Windows.Forms.Label()
        Me.lbSalesManID = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbDeliveryID = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txDeliveryProperty = New System.Windows.Forms.TextBox()
        Me.cboDeliveryProperty = New System.Windows.Forms.ComboBox()
        Me.cboTaxType = New System.Windows.Forms.ComboBox()
        Me.cboID = New System.Windows.Forms.ComboBox()
        Me.DeliveryAddress = New System.Windows.Forms.Label()
        Me.lblDeliveryProperty = New System.Windows.Forms.Label()
        Me.lblDeliveryDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.dProductID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dProductName = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dSalesQuantity = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dUnit = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dSalesUnitPrice = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dDiscountRate = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dSalesAmount = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dNotes = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txCustomerOrderNo = New System.Windows.Forms.TextBox()
        Me.lblCustomerOrderNo = New System.Windows.Forms.Label()
        Me.butDec5 = New MyXPButton.MyXPButton()
        Me.butAdd5 = New MyXPButton.MyXPButton()
        Me.txLimitDate = New System.Windows.Forms.TextBox()
        Me.txReceived = New System.Windows.Forms.TextBox()
        Me.txAccountReceivable = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txValueAddTax = New System.Windows.Forms.TextBox()
        Me.txSubTotal = New System.Windows.Forms.TextBox()
        Me.txAmount = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txModUser = New System.Windows.Forms.TextBox()
        Me.txUserNo = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.butPrintSingle = New MyXPButton.MyXPButton()
        Me.GetOldCost = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txNotes)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txInvType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txDeliveryAddress)
        Me.GroupBox1.Controls.Add(Me.cboInvType)
        Me.GroupBox1.Controls.Add(Me.cboDeliveryNotes)
        Me.GroupBox1.Controls.Add(Me.copDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txInvoiceDate)
        Me.GroupBox1.Controls.Add(Me.txDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.cboDeliveryAddress)
        Me.GroupBox1.Controls.Add(Me.cboSalesManID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerID)
        Me.GroupBox1.Controls.Add(Me.dtInvoiceDate)
        Me.GroupBox1.Controls.Add(Me.txTaxType)
        Me.GroupBox1.Controls.Add(Me.lblChineseName)
        Me.GroupBox1.Controls.Add(Me.lblCustomerName)
        Me.GroupBox1.Controls.Add(Me.dtDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.txSalesManID)
        Me.GroupBox1.Controls.Add(Me.txInvoiceNo)
        Me.GroupBox1.Controls.Add(Me.txCustomerID)
        Me.GroupBox1.Controls.Add(Me.txDeliveryID)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lbSalesManID)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.cboDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.cboTaxType)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Controls.Add(Me.DeliveryAddress)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'txNotes
        '
        Me.txNotes.Location = New System.Drawing.Point(72, 88)
        Me.txNotes.MaxLength = 50
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(374, 23)
        Me.txNotes.TabIndex = 10
        Me.txNotes.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(464, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "發票日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txInvType
        '
        Me.txInvType.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txInvType.Location = New System.Drawing.Point(336, 64)
        Me.txInvType.MaxLength = 2
        Me.txInvType.Name = "txInvType"
        Me.txInvType.Size = New System.Drawing.Size(20, 23)
        Me.txInvType.TabIndex = 5
        Me.txInvType.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(272, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "發票格式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txDeliveryAddress
        '
        Me.txDeliveryAddress.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txDeliveryAddress.Location = New System.Drawing.Point(72, 64)
        Me.txDeliveryAddress.MaxLength = 50
        Me.txDeliveryAddress.Name = "txDeliveryAddress"
        Me.txDeliveryAddress.Size = New System.Drawing.Size(182, 22)
        Me.txDeliveryAddress.TabIndex = 4
        Me.txDeliveryAddress.Text = ""
        '
        'cboInvType
        '
        Me.cboInvType.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboInvType.Items.AddRange(New Object() {"31  三聯式", "32  二聯式", "33  三聯銷退折讓", "34  二聯銷退折讓", "35  三聯式收銀機", "36  免用發票"})
        Me.cboInvType.Location = New System.Drawing.Point(336, 64)
        Me.cboInvType.MaxLength = 1
        Me.cboInvType.Name = "cboInvType"
        Me.cboInvType.Size = New System.Drawing.Size(128, 23)
        Me.cboInvType.TabIndex = 72
        Me.cboInvType.TabStop = False
        '
        'cboDeliveryNotes
        '
        Me.cboDeliveryNotes.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboDeliveryNotes.Location = New System.Drawing.Point(444, 88)
        Me.cboDeliveryNotes.Name = "cboDeliveryNotes"
        Me.cboDeliveryNotes.Size = New System.Drawing.Size(20, 23)
        Me.cboDeliveryNotes.TabIndex = 71
        Me.cboDeliveryNotes.TabStop = False
        '
        'copDeliveryID
        '
        Me.copDeliveryID.Location = New System.Drawing.Point(448, 16)
        Me.copDeliveryID.Name = "copDeliveryID"
        Me.copDeliveryID.Size = New System.Drawing.Size(18, 18)
        Me.copDeliveryID.TabIndex = 70
        Me.copDeliveryID.Tooltip = "複製銷貨單"
        '
        'txInvoiceDate
        '
        Me.txInvoiceDate.Location = New System.Drawing.Point(528, 40)
        Me.txInvoiceDate.MaxLength = 10
        Me.txInvoiceDate.Name = "txInvoiceDate"
        Me.txInvoiceDate.Size = New System.Drawing.Size(96, 23)
        Me.txInvoiceDate.TabIndex = 7
        Me.txInvoiceDate.Text = ""
        '
        'txDeliveryDate
        '
        Me.txDeliveryDate.Location = New System.Drawing.Point(72, 16)
        Me.txDeliveryDate.MaxLength = 10
        Me.txDeliveryDate.Name = "txDeliveryDate"
        Me.txDeliveryDate.Size = New System.Drawing.Size(182, 23)
        Me.txDeliveryDate.TabIndex = 0
        Me.txDeliveryDate.Text = ""
        '
        'cboDeliveryAddress
        '
        Me.cboDeliveryAddress.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboDeliveryAddress.Location = New System.Drawing.Point(252, 64)
        Me.cboDeliveryAddress.Name = "cboDeliveryAddress"
        Me.cboDeliveryAddress.Size = New System.Drawing.Size(20, 23)
        Me.cboDeliveryAddress.TabIndex = 69
        Me.cboDeliveryAddress.TabStop = False
        '
        'cboSalesManID
        '
        Me.cboSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSalesManID.Location = New System.Drawing.Point(576, 88)
        Me.cboSalesManID.Name = "cboSalesManID"
        Me.cboSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboSalesManID.TabIndex = 68
        Me.cboSalesManID.TabStop = False
        '
        'cboCustomerID
        '
        Me.cboCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerID.Location = New System.Drawing.Point(392, 40)
        Me.cboCustomerID.Name = "cboCustomerID"
        Me.cboCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerID.TabIndex = 67
        Me.cboCustomerID.TabStop = False
        '
        'dtInvoiceDate
        '
        Me.dtInvoiceDate.Location = New System.Drawing.Point(528, 40)
        Me.dtInvoiceDate.Name = "dtInvoiceDate"
        Me.dtInvoiceDate.Size = New System.Drawing.Size(112, 23)
        Me.dtInvoiceDate.TabIndex = 6
        Me.dtInvoiceDate.TabStop = False
        '
        'txTaxType
        '
        Me.txTaxType.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txTaxType.Location = New System.Drawing.Point(528, 64)
        Me.txTaxType.MaxLength = 1
        Me.txTaxType.Name = "txTaxType"
        Me.txTaxType.Size = New System.Drawing.Size(24, 23)
        Me.txTaxType.TabIndex = 8
        Me.txTaxType.Text = ""
        '
        'lblChineseName
        '
        Me.lblChineseName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblChineseName.Location = New System.Drawing.Point(600, 88)
        Me.lblChineseName.Name = "lblChineseName"
        Me.lblChineseName.Size = New System.Drawing.Size(42, 24)
        Me.lblChineseName.TabIndex = 63
        Me.lblChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerName
        '
        Me.lblCustomerName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCustomerName.Location = New System.Drawing.Point(416, 44)
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Size = New System.Drawing.Size(56, 16)
        Me.lblCustomerName.TabIndex = 62
        Me.lblCustomerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtDeliveryDate
        '
        Me.dtDeliveryDate.Location = New System.Drawing.Point(72, 16)
        Me.dtDeliveryDate.Name = "dtDeliveryDate"
        Me.dtDeliveryDate.TabIndex = 67
        Me.dtDeliveryDate.TabStop = False
        '
        'txSalesManID
        '
        Me.txSalesManID.Cursor = System.Windows.Forms.Cursors.Default
        Me.txSalesManID.Location = New System.Drawing.Point(528, 88)
        Me.txSalesManID.MaxLength = 4
        Me.txSalesManID.Name = "txSalesManID"
        Me.txSalesManID.Size = New System.Drawing.Size(48, 23)
        Me.txSalesManID.TabIndex = 9
        Me.txSalesManID.Text = ""
        '
        'txInvoiceNo
        '
        Me.txInvoiceNo.Location = New System.Drawing.Point(528, 16)
        Me.txInvoiceNo.MaxLength = 10
        Me.txInvoiceNo.Name = "txInvoiceNo"
        Me.txInvoiceNo.Size = New System.Drawing.Size(112, 23)
        Me.txInvoiceNo.TabIndex = 6
        Me.txInvoiceNo.Text = ""
        '
        'txCustomerID
        '
        Me.txCustomerID.Location = New System.Drawing.Point(336, 40)
        Me.txCustomerID.MaxLength = 8
        Me.txCustomerID.Name = "txCustomerID"
        Me.txCustomerID.Size = New System.Drawing.Size(56, 23)
        Me.txCustomerID.TabIndex = 3
        Me.txCustomerID.Text = ""
        '
        'txDeliveryID
        '
        Me.txDeliveryID.Location = New System.Drawing.Point(336, 16)
        Me.txDeliveryID.MaxLength = 10
        Me.txDeliveryID.Name = "txDeliveryID"
        Me.txDeliveryID.Size = New System.Drawing.Size(94, 23)
        Me.txDeliveryID.TabIndex = 1
        Me.txDeliveryID.Text = ""
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(272, 40)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 53
        Me.lbCustomerID.Text = "客　　戶"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbSalesManID
        '
        Me.lbSalesManID.Location = New System.Drawing.Point(464, 64)
        Me.lbSalesManID.Name = "lbSalesManID"
        Me.lbSalesManID.Size = New System.Drawing.Size(64, 24)
        Me.lbSalesManID.TabIndex = 54
        Me.lbSalesManID.Text = "課  稅  別"
        Me.lbSalesManID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(464, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 24)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = "業務人員"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(272, 16)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 51
        Me.lbDeliveryID.Text = "銷貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(464, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "發票號碼"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txDeliveryProperty
        '
        Me.txDeliveryProperty.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txDeliveryProperty.Location = New System.Drawing.Point(72, 40)
        Me.txDeliveryProperty.MaxLength = 1
        Me.txDeliveryProperty.Name = "txDeliveryProperty"
        Me.txDeliveryProperty.Size = New System.Drawing.Size(24, 23)
        Me.txDeliveryProperty.TabIndex = 2
        Me.txDeliveryProperty.Text = ""
        '
        'cboDeliveryProperty
        '
        Me.cboDeliveryProperty.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboDeliveryProperty.Items.AddRange(New Object() {"1    銷貨", "2    銷貨退回/折讓"})
        Me.cboDeliveryProperty.Location = New System.Drawing.Point(72, 40)
        Me.cboDeliveryProperty.MaxLength = 1
        Me.cboDeliveryProperty.Name = "cboDeliveryProperty"
        Me.cboDeliveryProperty.Size = New System.Drawing.Size(200, 23)
        Me.cboDeliveryProperty.TabIndex = 60
        Me.cboDeliveryProperty.TabStop = False
        '
        'cboTaxType
        '
        Me.cboTaxType.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboTaxType.Items.AddRange(New Object() {"1    應稅", "2    零稅-經海關", "3    免稅", "9    零稅-非經海關"})
        Me.cboTaxType.Location = New System.Drawing.Point(528, 64)
        Me.cboTaxType.MaxLength = 1
        Me.cboTaxType.Name = "cboTaxType"
        Me.cboTaxType.Size = New System.Drawing.Size(112, 23)
        Me.cboTaxType.TabIndex = 61
        Me.cboTaxType.TabStop = False
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(336, 16)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(112, 23)
        Me.cboID.TabIndex = 64
        Me.cboID.TabStop = False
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
        Me.lblDeliveryProperty.Location = New System.Drawing.Point(8, 40)
        Me.lblDeliveryProperty.Name = "lblDeliveryProperty"
        Me.lblDeliveryProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryProperty.TabIndex = 57
        Me.lblDeliveryProperty.Text = "銷  貨  別"
        Me.lblDeliveryProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeliveryDate
        '
        Me.lblDeliveryDate.Location = New System.Drawing.Point(8, 16)
        Me.lblDeliveryDate.Name = "lblDeliveryDate"
        Me.lblDeliveryDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryDate.TabIndex = 52
        Me.lblDeliveryDate.Text = "銷貨日期"
        Me.lblDeliveryDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "備        註"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionText = "銷貨單明細"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 168)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(648, 168)
        Me.DataGrid1.TabIndex = 11
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        Me.ToolTip1.SetToolTip(Me.DataGrid1, "在表單藍色處雙擊可開窗品名檔")
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dProductID, Me.dProductName, Me.dSalesQuantity, Me.dUnit, Me.dSalesUnitPrice, Me.dDiscountRate, Me.dSalesAmount, Me.dNotes})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "DeliveryDetail"
        '
        'dProductID
        '
        Me.dProductID.Format = ""
        Me.dProductID.FormatInfo = Nothing
        Me.dProductID.HeaderText = "品名編號"
        Me.dProductID.MappingName = "ProductID"
        Me.dProductID.Width = 105
        '
        'dProductName
        '
        Me.dProductName.Format = ""
        Me.dProductName.FormatInfo = Nothing
        Me.dProductName.HeaderText = "品名規格"
        Me.dProductName.MappingName = "ProductName"
        Me.dProductName.NullText = ""
        Me.dProductName.ReadOnly = True
        Me.dProductName.Width = 160
        '
        'dSalesQuantity
        '
        Me.dSalesQuantity.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dSalesQuantity.Format = "##,##0.00"
        Me.dSalesQuantity.FormatInfo = Nothing
        Me.dSalesQuantity.HeaderText = "數量"
        Me.dSalesQuantity.MappingName = "SalesQuantity"
        Me.dSalesQuantity.NullText = ""
        Me.dSalesQuantity.Width = 75
        '
        'dUnit
        '
        Me.dUnit.Format = ""
        Me.dUnit.FormatInfo = Nothing
        Me.dUnit.HeaderText = "單位"
        Me.dUnit.MappingName = "Unit"
        Me.dUnit.NullText = ""
        Me.dUnit.ReadOnly = True
        Me.dUnit.Width = 40
        '
        'dSalesUnitPrice
        '
        Me.dSalesUnitPrice.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dSalesUnitPrice.Format = "##,##0.00"
        Me.dSalesUnitPrice.FormatInfo = Nothing
        Me.dSalesUnitPrice.HeaderText = "單價"
        Me.dSalesUnitPrice.MappingName = "SalesUnitPrice"
        Me.dSalesUnitPrice.NullText = ""
        Me.dSalesUnitPrice.Width = 75
        '
        'dDiscountRate
        '
        Me.dDiscountRate.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dDiscountRate.Format = ""
        Me.dDiscountRate.FormatInfo = Nothing
        Me.dDiscountRate.HeaderText = "折數"
        Me.dDiscountRate.MappingName = "DiscountRate"
        Me.dDiscountRate.NullText = ""
        Me.dDiscountRate.Width = 50
        '
        'dSalesAmount
        '
        Me.dSalesAmount.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dSalesAmount.Format = "##,##0"
        Me.dSalesAmount.FormatInfo = Nothing
        Me.dSalesAmount.HeaderText = "金額"
        Me.dSalesAmount.MappingName = "SalesAmount"
        Me.dSalesAmount.NullText = ""
        Me.dSalesAmount.Width = 55
        '
        'dNotes
        '
        Me.dNotes.Format = ""
        Me.dNotes.FormatInfo = Nothing
        Me.dNotes.HeaderText = "備註"
        Me.dNotes.MappingName = "Notes"
        Me.dNotes.NullText = ""
        Me.dNotes.Width = 45
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txCustomerOrderNo)
        Me.GroupBox2.Controls.Add(Me.lblCustomerOrderNo)
        Me.GroupBox2.Controls.Add(Me.butDec5)
        Me.GroupBox2.Controls.Add(Me.butAdd5)
        Me.GroupBox2.Controls.Add(Me.txLimitDate)
        Me.GroupBox2.Controls.Add(Me.txReceived)
        Me.GroupBox2.Controls.Add(Me.txAccountReceivable)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txValueAddTax)
        Me.GroupBox2.Controls.Add(Me.txSubTotal)
        Me.GroupBox2.Controls.Add(Me.txAmount)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txModUser)
        Me.GroupBox2.Controls.Add(Me.txUserNo)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 336)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(648, 96)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        '
        'txCustomerOrderNo
        '
        Me.txCustomerOrderNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txCustomerOrderNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txCustomerOrderNo.Location = New System.Drawing.Point(80, 16)
        Me.txCustomerOrderNo.Name = "txCustomerOrderNo"
        Me.txCustomerOrderNo.ReadOnly = True
        Me.txCustomerOrderNo.Size = New System.Drawing.Size(96, 23)
        Me.txCustomerOrderNo.TabIndex = 74
        Me.txCustomerOrderNo.TabStop = False
        Me.txCustomerOrderNo.Text = ""
        Me.ToolTip1.SetToolTip(Me.txCustomerOrderNo, "HyperWeb 之客戶訂單號碼")
        '
        'lblCustomerOrderNo
        '
        Me.lblCustomerOrderNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.lblCustomerOrderNo.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCustomerOrderNo.Location = New System.Drawing.Point(16, 16)
        Me.lblCustomerOrderNo.Name = "lblCustomerOrderNo"
        Me.lblCustomerOrderNo.Size = New System.Drawing.Size(64, 24)
        Me.lblCustomerOrderNo.TabIndex = 73
        Me.lblCustomerOrderNo.Text = "訂單號碼"
        Me.lblCustomerOrderNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butDec5
        '
        Me.butDec5.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butDec5.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butDec5.BtnStyle = MyXPButton.emunType.XPStyle.Default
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
        Me.butAdd5.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.butAdd5.Location = New System.Drawing.Point(544, 16)
        Me.butAdd5.Name = "butAdd5"
        Me.butAdd5.Size = New System.Drawing.Size(96, 23)
        Me.butAdd5.TabIndex = 71
        Me.butAdd5.Text = "還原"
        Me.ToolTip1.SetToolTip(Me.butAdd5, "還原原來銷售額")
        Me.butAdd5.Visible = False
        '
        'txLimitDate
        '
        Me.txLimitDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txLimitDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txLimitDate.Location = New System.Drawing.Point(248, 16)
        Me.txLimitDate.Name = "txLimitDate"
        Me.txLimitDate.ReadOnly = True
        Me.txLimitDate.Size = New System.Drawing.Size(104, 23)
        Me.txLimitDate.TabIndex = 65
        Me.txLimitDate.TabStop = False
        Me.txLimitDate.Text = ""
        '
        'txReceived
        '
        Me.txReceived.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txReceived.Location = New System.Drawing.Point(248, 64)
        Me.txReceived.Name = "txReceived"
        Me.txReceived.ReadOnly = True
        Me.txReceived.Size = New System.Drawing.Size(104, 23)
        Me.txReceived.TabIndex = 64
        Me.txReceived.TabStop = False
        Me.txReceived.Text = ""
        Me.txReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txAccountReceivable
        '
        Me.txAccountReceivable.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txAccountReceivable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txAccountReceivable.Location = New System.Drawing.Point(248, 40)
        Me.txAccountReceivable.Name = "txAccountReceivable"
        Me.txAccountReceivable.ReadOnly = True
        Me.txAccountReceivable.Size = New System.Drawing.Size(104, 23)
        Me.txAccountReceivable.TabIndex = 63
        Me.txAccountReceivable.TabStop = False
        Me.txAccountReceivable.Text = ""
        Me.txAccountReceivable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(184, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "已收金額"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(184, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 24)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "應收帳款"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(184, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 24)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "收款期限"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txValueAddTax
        '
        Me.txValueAddTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txValueAddTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txValueAddTax.Location = New System.Drawing.Point(424, 40)
        Me.txValueAddTax.Name = "txValueAddTax"
        Me.txValueAddTax.ReadOnly = True
        Me.txValueAddTax.Size = New System.Drawing.Size(112, 23)
        Me.txValueAddTax.TabIndex = 58
        Me.txValueAddTax.TabStop = False
        Me.txValueAddTax.Text = ""
        Me.txValueAddTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txSubTotal
        '
        Me.txSubTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txSubTotal.Location = New System.Drawing.Point(424, 16)
        Me.txSubTotal.Name = "txSubTotal"
        Me.txSubTotal.ReadOnly = True
        Me.txSubTotal.Size = New System.Drawing.Size(112, 23)
        Me.txSubTotal.TabIndex = 57
        Me.txSubTotal.TabStop = False
        Me.txSubTotal.Text = ""
        Me.txSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txAmount
        '
        Me.txAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txAmount.Location = New System.Drawing.Point(424, 64)
        Me.txAmount.Name = "txAmount"
        Me.txAmount.ReadOnly = True
        Me.txAmount.Size = New System.Drawing.Size(112, 23)
        Me.txAmount.TabIndex = 59
        Me.txAmount.TabStop = False
        Me.txAmount.Text = ""
        Me.txAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(360, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 24)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "銷  售  額"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(360, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "稅　　額"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(360, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "總　　計"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 24)
        Me.Label13.TabIndex = 70
        Me.Label13.Text = "修改人員"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 24)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "建檔人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txModUser
        '
        Me.txModUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txModUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txModUser.Location = New System.Drawing.Point(80, 64)
        Me.txModUser.Name = "txModUser"
        Me.txModUser.ReadOnly = True
        Me.txModUser.Size = New System.Drawing.Size(96, 23)
        Me.txModUser.TabIndex = 67
        Me.txModUser.TabStop = False
        Me.txModUser.Text = ""
        '
        'txUserNo
        '
        Me.txUserNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txUserNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txUserNo.Location = New System.Drawing.Point(80, 40)
        Me.txUserNo.Name = "txUserNo"
        Me.txUserNo.ReadOnly = True
        Me.txUserNo.Size = New System.Drawing.Size(96, 23)
        Me.txUserNo.TabIndex = 66
        Me.txUserNo.TabStop = False
        Me.txUserNo.Text = ""
        '
        'butPrintSingle
        '
        Me.butPrintSingle.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butPrintSingle.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butPrintSingle.BtnStyle = MyXPButton.emunType.XPStyle.Flat
        Me.butPrintSingle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butPrintSingle.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.butPrintSingle.Location = New System.Drawing.Point(598, 4)
        Me.butPrintSingle.Name = "butPrintSingle"
        Me.butPrintSingle.Size = New System.Drawing.Size(64, 24)
        Me.butPrintSingle.TabIndex = 54
        Me.butPrintSingle.TabStop = False
        Me.butPrintSingle.Text = "單筆列印"
        Me.ToolTip1.SetToolTip(Me.butPrintSingle, "列印報表(Ctrl+P)")
        '
        'GetOldCost
        '
        Me.GetOldCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GetOldCost.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GetOldCost.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GetOldCost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.GetOldCost.Location = New System.Drawing.Point(540, 170)
        Me.GetOldCost.Name = "GetOldCost"
        Me.GetOldCost.Size = New System.Drawing.Size(114, 18)
        Me.GetOldCost.TabIndex = 55
        Me.GetOldCost.Text = "取得客戶前次單價"
        '
        'frmDeliveryOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(666, 459)
        Me.Controls.Add(Me.GetOldCost)
        Me.Controls.Add(Me.butPrintSingle)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmDeliveryOrder"
        Me.Text = "銷貨單維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.Controls.SetChildIndex(Me.butPrintSingle, 0)
        Me.Controls.SetChildIndex(Me.GetOldCost, 0)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
