Partial Class frmPurchaseOrder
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

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txPurchaseProperty As System.Windows.Forms.TextBox
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents dtInvoiceDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txInvoiceDate As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents txPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents butDec5 As MyXPButton.MyXPButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents butAdd5 As MyXPButton.MyXPButton
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dDiscountRate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents lblSupplierName As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbSalesManID As System.Windows.Forms.Label
    Friend WithEvents txAmount As System.Windows.Forms.TextBox
    Friend WithEvents txPaid As System.Windows.Forms.TextBox
    Friend WithEvents cboSalesManID As System.Windows.Forms.ComboBox
    Friend WithEvents txSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents txAccountPayable As System.Windows.Forms.TextBox
    Friend WithEvents cboPurchaseProperty As System.Windows.Forms.ComboBox
    Friend WithEvents dPurchaseQuantity As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txValueAddTax As System.Windows.Forms.TextBox
    Friend WithEvents txLimitDate As System.Windows.Forms.TextBox
    Friend WithEvents dPurchaseUnitPrice As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents dPurchaseAmount As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cboPurchaseID As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txUserNo As System.Windows.Forms.TextBox
    Friend WithEvents txModUser As System.Windows.Forms.TextBox
    Friend WithEvents cboTaxType As System.Windows.Forms.ComboBox
    Friend WithEvents txTaxType As System.Windows.Forms.TextBox
    Friend WithEvents cboSupplierID As System.Windows.Forms.ComboBox
    Friend WithEvents txSupplierID As System.Windows.Forms.TextBox
    Friend WithEvents txInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents txEmployeeID As System.Windows.Forms.TextBox
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseProperty As System.Windows.Forms.Label
    Friend WithEvents dtPurchaseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dProductID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txPurchaseDate As System.Windows.Forms.TextBox
    Friend WithEvents dProductName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dNotes As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dUnit As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents copPurchaseID As ucFindNo

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dProductID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dProductName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dPurchaseQuantity = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dUnit = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dPurchaseUnitPrice = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dDiscountRate = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dPurchaseAmount = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dNotes = New System.Windows.Forms.DataGridTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.copPurchaseID = New WINBase.ucFindNo
        Me.txPurchaseDate = New System.Windows.Forms.TextBox
        Me.txInvoiceDate = New System.Windows.Forms.TextBox
        Me.txEmployeeID = New System.Windows.Forms.TextBox
        Me.cboSalesManID = New System.Windows.Forms.ComboBox
        Me.txTaxType = New System.Windows.Forms.TextBox
        Me.lblEmployeeName = New System.Windows.Forms.Label
        Me.lblSupplierName = New System.Windows.Forms.Label
        Me.txInvoiceNo = New System.Windows.Forms.TextBox
        Me.txSupplierID = New System.Windows.Forms.TextBox
        Me.txPurchaseID = New System.Windows.Forms.TextBox
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.lbSalesManID = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.lblPurchaseProperty = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.txPurchaseProperty = New System.Windows.Forms.TextBox
        Me.cboPurchaseProperty = New System.Windows.Forms.ComboBox
        Me.cboTaxType = New System.Windows.Forms.ComboBox
        Me.cboSupplierID = New System.Windows.Forms.ComboBox
        Me.cboPurchaseID = New System.Windows.Forms.ComboBox
        Me.dtPurchaseDate = New System.Windows.Forms.DateTimePicker
        Me.dtInvoiceDate = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.butDec5 = New MyXPButton.MyXPButton
        Me.butAdd5 = New MyXPButton.MyXPButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txModUser = New System.Windows.Forms.TextBox
        Me.txUserNo = New System.Windows.Forms.TextBox
        Me.txLimitDate = New System.Windows.Forms.TextBox
        Me.txPaid = New System.Windows.Forms.TextBox
        Me.txAccountPayable = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txValueAddTax = New System.Windows.Forms.TextBox
        Me.txSubTotal = New System.Windows.Forms.TextBox
        Me.txAmount = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionText = "進貨明細"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 168)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(648, 200)
        Me.DataGrid1.TabIndex = 9
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dProductID, Me.dProductName, Me.dPurchaseQuantity, Me.dUnit, Me.dPurchaseUnitPrice, Me.dDiscountRate, Me.dPurchaseAmount, Me.dNotes})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "PurchaseDetail"
        '
        'dProductID
        '
        Me.dProductID.Format = ""
        Me.dProductID.FormatInfo = Nothing
        Me.dProductID.HeaderText = "品名編號"
        Me.dProductID.MappingName = "ProductID"
        Me.dProductID.NullText = ""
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
        'dPurchaseQuantity
        '
        Me.dPurchaseQuantity.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPurchaseQuantity.Format = "##,##0.00"
        Me.dPurchaseQuantity.FormatInfo = Nothing
        Me.dPurchaseQuantity.HeaderText = "數量"
        Me.dPurchaseQuantity.MappingName = "PurchaseQuantity"
        Me.dPurchaseQuantity.NullText = ""
        Me.dPurchaseQuantity.Width = 75
        '
        'dUnit
        '
        Me.dUnit.Format = ""
        Me.dUnit.FormatInfo = Nothing
        Me.dUnit.HeaderText = "單位"
        Me.dUnit.MappingName = "Unit"
        Me.dUnit.NullText = ""
        Me.dUnit.ReadOnly = True
        Me.dUnit.Width = 50
        '
        'dPurchaseUnitPrice
        '
        Me.dPurchaseUnitPrice.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPurchaseUnitPrice.Format = "##,##0.00"
        Me.dPurchaseUnitPrice.FormatInfo = Nothing
        Me.dPurchaseUnitPrice.HeaderText = "單價"
        Me.dPurchaseUnitPrice.MappingName = "PurchaseUnitPrice"
        Me.dPurchaseUnitPrice.NullText = ""
        Me.dPurchaseUnitPrice.ReadOnly = True
        Me.dPurchaseUnitPrice.Width = 65
        '
        'dDiscountRate
        '
        Me.dDiscountRate.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dDiscountRate.Format = "##,##0.00"
        Me.dDiscountRate.FormatInfo = Nothing
        Me.dDiscountRate.HeaderText = "折數"
        Me.dDiscountRate.MappingName = "DiscountRate"
        Me.dDiscountRate.NullText = ""
        Me.dDiscountRate.Width = 50
        '
        'dPurchaseAmount
        '
        Me.dPurchaseAmount.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPurchaseAmount.Format = "##,##0.00"
        Me.dPurchaseAmount.FormatInfo = Nothing
        Me.dPurchaseAmount.HeaderText = "金額"
        Me.dPurchaseAmount.MappingName = "PurchaseAmount"
        Me.dPurchaseAmount.NullText = ""
        Me.dPurchaseAmount.Width = 55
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.copPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.txInvoiceDate)
        Me.GroupBox1.Controls.Add(Me.txEmployeeID)
        Me.GroupBox1.Controls.Add(Me.cboSalesManID)
        Me.GroupBox1.Controls.Add(Me.txTaxType)
        Me.GroupBox1.Controls.Add(Me.lblEmployeeName)
        Me.GroupBox1.Controls.Add(Me.lblSupplierName)
        Me.GroupBox1.Controls.Add(Me.txInvoiceNo)
        Me.GroupBox1.Controls.Add(Me.txSupplierID)
        Me.GroupBox1.Controls.Add(Me.txPurchaseID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lbSalesManID)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txNotes)
        Me.GroupBox1.Controls.Add(Me.txPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.cboPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.cboTaxType)
        Me.GroupBox1.Controls.Add(Me.cboSupplierID)
        Me.GroupBox1.Controls.Add(Me.cboPurchaseID)
        Me.GroupBox1.Controls.Add(Me.dtPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.dtInvoiceDate)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'copPurchaseID
        '
        Me.copPurchaseID.Location = New System.Drawing.Point(416, 16)
        Me.copPurchaseID.Name = "copPurchaseID"
        Me.copPurchaseID.Size = New System.Drawing.Size(18, 18)
        Me.copPurchaseID.TabIndex = 71
        Me.copPurchaseID.Tooltip = "複製進貨單"
        '
        'txPurchaseDate
        '
        Me.txPurchaseDate.Location = New System.Drawing.Point(72, 16)
        Me.txPurchaseDate.MaxLength = 10
        Me.txPurchaseDate.Name = "txPurchaseDate"
        Me.txPurchaseDate.Size = New System.Drawing.Size(127, 23)
        Me.txPurchaseDate.TabIndex = 0
        Me.txPurchaseDate.Text = ""
        '
        'txInvoiceDate
        '
        Me.txInvoiceDate.Location = New System.Drawing.Point(504, 40)
        Me.txInvoiceDate.MaxLength = 10
        Me.txInvoiceDate.Name = "txInvoiceDate"
        Me.txInvoiceDate.Size = New System.Drawing.Size(119, 23)
        Me.txInvoiceDate.TabIndex = 5
        Me.txInvoiceDate.Text = ""
        '
        'txEmployeeID
        '
        Me.txEmployeeID.Location = New System.Drawing.Point(504, 88)
        Me.txEmployeeID.MaxLength = 4
        Me.txEmployeeID.Name = "txEmployeeID"
        Me.txEmployeeID.Size = New System.Drawing.Size(56, 23)
        Me.txEmployeeID.TabIndex = 7
        Me.txEmployeeID.Text = ""
        '
        'cboSalesManID
        '
        Me.cboSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSalesManID.Location = New System.Drawing.Point(560, 88)
        Me.cboSalesManID.Name = "cboSalesManID"
        Me.cboSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboSalesManID.TabIndex = 66
        Me.cboSalesManID.TabStop = False
        '
        'txTaxType
        '
        Me.txTaxType.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txTaxType.Location = New System.Drawing.Point(504, 64)
        Me.txTaxType.MaxLength = 1
        Me.txTaxType.Name = "txTaxType"
        Me.txTaxType.Size = New System.Drawing.Size(24, 23)
        Me.txTaxType.TabIndex = 6
        Me.txTaxType.Text = ""
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblEmployeeName.Location = New System.Drawing.Point(584, 88)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(56, 24)
        Me.lblEmployeeName.TabIndex = 63
        Me.lblEmployeeName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSupplierName
        '
        Me.lblSupplierName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblSupplierName.Location = New System.Drawing.Point(384, 45)
        Me.lblSupplierName.Name = "lblSupplierName"
        Me.lblSupplierName.Size = New System.Drawing.Size(48, 16)
        Me.lblSupplierName.TabIndex = 62
        Me.lblSupplierName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txInvoiceNo
        '
        Me.txInvoiceNo.Location = New System.Drawing.Point(504, 16)
        Me.txInvoiceNo.MaxLength = 10
        Me.txInvoiceNo.Name = "txInvoiceNo"
        Me.txInvoiceNo.Size = New System.Drawing.Size(136, 23)
        Me.txInvoiceNo.TabIndex = 4
        Me.txInvoiceNo.Text = ""
        '
        'txSupplierID
        '
        Me.txSupplierID.Location = New System.Drawing.Point(288, 40)
        Me.txSupplierID.MaxLength = 8
        Me.txSupplierID.Name = "txSupplierID"
        Me.txSupplierID.Size = New System.Drawing.Size(72, 23)
        Me.txSupplierID.TabIndex = 3
        Me.txSupplierID.Text = ""
        '
        'txPurchaseID
        '
        Me.txPurchaseID.Location = New System.Drawing.Point(288, 16)
        Me.txPurchaseID.MaxLength = 10
        Me.txPurchaseID.Name = "txPurchaseID"
        Me.txPurchaseID.Size = New System.Drawing.Size(112, 23)
        Me.txPurchaseID.TabIndex = 1
        Me.txPurchaseID.Text = ""
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(8, 16)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 52
        Me.lblPurchaseDate.Text = "進貨日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(224, 40)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 53
        Me.lbCustomerID.Text = "廠　　商　"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSalesManID
        '
        Me.lbSalesManID.Location = New System.Drawing.Point(440, 64)
        Me.lbSalesManID.Name = "lbSalesManID"
        Me.lbSalesManID.Size = New System.Drawing.Size(64, 24)
        Me.lbSalesManID.TabIndex = 54
        Me.lbSalesManID.Text = "課  稅  別"
        Me.lbSalesManID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(440, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 24)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = "採購人員"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(224, 16)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 51
        Me.lbDeliveryID.Text = "進貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPurchaseProperty
        '
        Me.lblPurchaseProperty.Location = New System.Drawing.Point(8, 40)
        Me.lblPurchaseProperty.Name = "lblPurchaseProperty"
        Me.lblPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseProperty.TabIndex = 57
        Me.lblPurchaseProperty.Text = "進  貨  別"
        Me.lblPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(440, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "發票日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(440, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "發票號碼"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "備        註"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txNotes
        '
        Me.txNotes.Location = New System.Drawing.Point(72, 64)
        Me.txNotes.MaxLength = 50
        Me.txNotes.Multiline = True
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(360, 48)
        Me.txNotes.TabIndex = 8
        Me.txNotes.Text = ""
        '
        'txPurchaseProperty
        '
        Me.txPurchaseProperty.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txPurchaseProperty.Location = New System.Drawing.Point(72, 40)
        Me.txPurchaseProperty.MaxLength = 1
        Me.txPurchaseProperty.Name = "txPurchaseProperty"
        Me.txPurchaseProperty.Size = New System.Drawing.Size(24, 23)
        Me.txPurchaseProperty.TabIndex = 2
        Me.txPurchaseProperty.Text = ""
        '
        'cboPurchaseProperty
        '
        Me.cboPurchaseProperty.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboPurchaseProperty.Items.AddRange(New Object() {"1    進貨", "2    進貨退出/折讓"})
        Me.cboPurchaseProperty.Location = New System.Drawing.Point(72, 40)
        Me.cboPurchaseProperty.MaxLength = 1
        Me.cboPurchaseProperty.Name = "cboPurchaseProperty"
        Me.cboPurchaseProperty.Size = New System.Drawing.Size(144, 23)
        Me.cboPurchaseProperty.TabIndex = 60
        Me.cboPurchaseProperty.TabStop = False
        '
        'cboTaxType
        '
        Me.cboTaxType.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboTaxType.Items.AddRange(New Object() {"1    應稅", "2    零稅-經海關", "3    免稅", "9    零稅-非經海關"})
        Me.cboTaxType.Location = New System.Drawing.Point(504, 64)
        Me.cboTaxType.MaxLength = 1
        Me.cboTaxType.Name = "cboTaxType"
        Me.cboTaxType.Size = New System.Drawing.Size(136, 23)
        Me.cboTaxType.TabIndex = 61
        Me.cboTaxType.TabStop = False
        '
        'cboSupplierID
        '
        Me.cboSupplierID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierID.Location = New System.Drawing.Point(360, 40)
        Me.cboSupplierID.Name = "cboSupplierID"
        Me.cboSupplierID.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierID.TabIndex = 65
        Me.cboSupplierID.TabStop = False
        '
        'cboPurchaseID
        '
        Me.cboPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboPurchaseID.Location = New System.Drawing.Point(288, 16)
        Me.cboPurchaseID.Name = "cboPurchaseID"
        Me.cboPurchaseID.Size = New System.Drawing.Size(128, 23)
        Me.cboPurchaseID.TabIndex = 64
        Me.cboPurchaseID.TabStop = False
        '
        'dtPurchaseDate
        '
        Me.dtPurchaseDate.CustomFormat = "yyyy/MM/dd"
        Me.dtPurchaseDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPurchaseDate.Location = New System.Drawing.Point(72, 16)
        Me.dtPurchaseDate.Name = "dtPurchaseDate"
        Me.dtPurchaseDate.Size = New System.Drawing.Size(144, 23)
        Me.dtPurchaseDate.TabIndex = 67
        Me.dtPurchaseDate.TabStop = False
        '
        'dtInvoiceDate
        '
        Me.dtInvoiceDate.CustomFormat = "yyyy/MM/dd"
        Me.dtInvoiceDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtInvoiceDate.Location = New System.Drawing.Point(504, 40)
        Me.dtInvoiceDate.Name = "dtInvoiceDate"
        Me.dtInvoiceDate.Size = New System.Drawing.Size(136, 23)
        Me.dtInvoiceDate.TabIndex = 68
        Me.dtInvoiceDate.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.butDec5)
        Me.GroupBox2.Controls.Add(Me.butAdd5)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txModUser)
        Me.GroupBox2.Controls.Add(Me.txUserNo)
        Me.GroupBox2.Controls.Add(Me.txLimitDate)
        Me.GroupBox2.Controls.Add(Me.txPaid)
        Me.GroupBox2.Controls.Add(Me.txAccountPayable)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txValueAddTax)
        Me.GroupBox2.Controls.Add(Me.txSubTotal)
        Me.GroupBox2.Controls.Add(Me.txAmount)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 368)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(648, 96)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        '
        'butDec5
        '
        Me.butDec5.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butDec5.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butDec5.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.butDec5.Location = New System.Drawing.Point(544, 16)
        Me.butDec5.Name = "butDec5"
        Me.butDec5.Size = New System.Drawing.Size(96, 24)
        Me.butDec5.TabIndex = 74
        Me.butDec5.Text = "內含稅，-5%"
        Me.ToolTip1.SetToolTip(Me.butDec5, "進貨金額內含稅,要減 5%")
        '
        'butAdd5
        '
        Me.butAdd5.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butAdd5.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butAdd5.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.butAdd5.Location = New System.Drawing.Point(544, 16)
        Me.butAdd5.Name = "butAdd5"
        Me.butAdd5.Size = New System.Drawing.Size(96, 23)
        Me.butAdd5.TabIndex = 73
        Me.butAdd5.Text = "還原"
        Me.ToolTip1.SetToolTip(Me.butAdd5, "還原原來銷售額")
        Me.butAdd5.Visible = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(64, 24)
        Me.Label13.TabIndex = 70
        Me.Label13.Text = "修改人員"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 16)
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
        Me.txModUser.Location = New System.Drawing.Point(80, 40)
        Me.txModUser.Name = "txModUser"
        Me.txModUser.ReadOnly = True
        Me.txModUser.Size = New System.Drawing.Size(88, 23)
        Me.txModUser.TabIndex = 12
        Me.txModUser.TabStop = False
        Me.txModUser.Text = ""
        '
        'txUserNo
        '
        Me.txUserNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txUserNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txUserNo.Location = New System.Drawing.Point(80, 16)
        Me.txUserNo.Name = "txUserNo"
        Me.txUserNo.ReadOnly = True
        Me.txUserNo.Size = New System.Drawing.Size(88, 23)
        Me.txUserNo.TabIndex = 11
        Me.txUserNo.TabStop = False
        Me.txUserNo.Text = ""
        '
        'txLimitDate
        '
        Me.txLimitDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txLimitDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txLimitDate.Location = New System.Drawing.Point(240, 16)
        Me.txLimitDate.Name = "txLimitDate"
        Me.txLimitDate.ReadOnly = True
        Me.txLimitDate.Size = New System.Drawing.Size(112, 23)
        Me.txLimitDate.TabIndex = 14
        Me.txLimitDate.TabStop = False
        Me.txLimitDate.Text = ""
        '
        'txPaid
        '
        Me.txPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txPaid.Location = New System.Drawing.Point(240, 64)
        Me.txPaid.Name = "txPaid"
        Me.txPaid.ReadOnly = True
        Me.txPaid.Size = New System.Drawing.Size(112, 23)
        Me.txPaid.TabIndex = 15
        Me.txPaid.TabStop = False
        Me.txPaid.Text = ""
        Me.txPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txAccountPayable
        '
        Me.txAccountPayable.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txAccountPayable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txAccountPayable.Location = New System.Drawing.Point(240, 40)
        Me.txAccountPayable.Name = "txAccountPayable"
        Me.txAccountPayable.ReadOnly = True
        Me.txAccountPayable.Size = New System.Drawing.Size(112, 23)
        Me.txAccountPayable.TabIndex = 13
        Me.txAccountPayable.TabStop = False
        Me.txAccountPayable.Text = ""
        Me.txAccountPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(176, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "已付金額"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(176, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 24)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "應付帳款"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(176, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 24)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "付款期限"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txValueAddTax
        '
        Me.txValueAddTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txValueAddTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txValueAddTax.Location = New System.Drawing.Point(424, 40)
        Me.txValueAddTax.MaxLength = 12
        Me.txValueAddTax.Name = "txValueAddTax"
        Me.txValueAddTax.ReadOnly = True
        Me.txValueAddTax.Size = New System.Drawing.Size(112, 23)
        Me.txValueAddTax.TabIndex = 17
        Me.txValueAddTax.TabStop = False
        Me.txValueAddTax.Text = ""
        Me.txValueAddTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txSubTotal
        '
        Me.txSubTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txSubTotal.Location = New System.Drawing.Point(424, 16)
        Me.txSubTotal.MaxLength = 12
        Me.txSubTotal.Name = "txSubTotal"
        Me.txSubTotal.ReadOnly = True
        Me.txSubTotal.Size = New System.Drawing.Size(112, 23)
        Me.txSubTotal.TabIndex = 16
        Me.txSubTotal.TabStop = False
        Me.txSubTotal.Text = ""
        Me.txSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txAmount
        '
        Me.txAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txAmount.Location = New System.Drawing.Point(424, 64)
        Me.txAmount.MaxLength = 12
        Me.txAmount.Name = "txAmount"
        Me.txAmount.ReadOnly = True
        Me.txAmount.Size = New System.Drawing.Size(112, 23)
        Me.txAmount.TabIndex = 18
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
        'frmPurchaseOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(666, 495)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGrid1)
        Me.Name = "frmPurchaseOrder"
        Me.Text = "進貨單維護"
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
