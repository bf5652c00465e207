Partial Class frmAccountPayable
    Inherits WINBase.SingleFormBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txPayCash As System.Windows.Forms.TextBox
    Friend WithEvents txDiscount As System.Windows.Forms.TextBox
    Friend WithEvents txRemittance As System.Windows.Forms.TextBox
    Friend WithEvents txPayCheck As System.Windows.Forms.TextBox
    Friend WithEvents txPrepaid As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents txNoteNo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents txSupplierID As System.Windows.Forms.TextBox
    Friend WithEvents txBankID As System.Windows.Forms.TextBox
    Friend WithEvents gdDetail As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dPurchaseID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dBalance As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents txPaymentID As System.Windows.Forms.TextBox
    Friend WithEvents cboPrepaidType As System.Windows.Forms.ComboBox
    Friend WithEvents cboSupplierID As System.Windows.Forms.ComboBox
    Friend WithEvents lblSupplierName As System.Windows.Forms.Label
    Friend WithEvents dtPayDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txPayDate As System.Windows.Forms.TextBox
    Friend WithEvents dtDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txDueDate As System.Windows.Forms.TextBox
    Friend WithEvents cboPaymentID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBankID As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txTotalBalance As System.Windows.Forms.TextBox
    Friend WithEvents txPayAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txNotes As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txPayDate = New System.Windows.Forms.TextBox
        Me.cboSupplierID = New System.Windows.Forms.ComboBox
        Me.cboPrepaidType = New System.Windows.Forms.ComboBox
        Me.txPaymentID = New System.Windows.Forms.TextBox
        Me.lblSupplierName = New System.Windows.Forms.Label
        Me.txSupplierID = New System.Windows.Forms.TextBox
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtPayDate = New System.Windows.Forms.DateTimePicker
        Me.txPayCash = New System.Windows.Forms.TextBox
        Me.txDiscount = New System.Windows.Forms.TextBox
        Me.txRemittance = New System.Windows.Forms.TextBox
        Me.txPayCheck = New System.Windows.Forms.TextBox
        Me.txPrepaid = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txDueDate = New System.Windows.Forms.TextBox
        Me.txBankID = New System.Windows.Forms.TextBox
        Me.cboBankID = New System.Windows.Forms.ComboBox
        Me.txAccountNo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtDueDate = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txNoteNo = New System.Windows.Forms.TextBox
        Me.gdDetail = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dPurchaseID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dBalance = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cboPaymentID = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txTotalBalance = New System.Windows.Forms.TextBox
        Me.txPayAmount = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gdDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txPayDate)
        Me.GroupBox3.Controls.Add(Me.cboSupplierID)
        Me.GroupBox3.Controls.Add(Me.cboPrepaidType)
        Me.GroupBox3.Controls.Add(Me.txPaymentID)
        Me.GroupBox3.Controls.Add(Me.lblSupplierName)
        Me.GroupBox3.Controls.Add(Me.txSupplierID)
        Me.GroupBox3.Controls.Add(Me.lbCustomerID)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.dtPayDate)
        Me.GroupBox3.Controls.Add(Me.txPayCash)
        Me.GroupBox3.Controls.Add(Me.txDiscount)
        Me.GroupBox3.Controls.Add(Me.txRemittance)
        Me.GroupBox3.Controls.Add(Me.txPayCheck)
        Me.GroupBox3.Controls.Add(Me.txPrepaid)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.gdDetail)
        Me.GroupBox3.Controls.Add(Me.cboPaymentID)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(600, 240)
        Me.GroupBox3.TabIndex = 63
        Me.GroupBox3.TabStop = False
        '
        'txPayDate
        '
        Me.txPayDate.Location = New System.Drawing.Point(88, 24)
        Me.txPayDate.MaxLength = 10
        Me.txPayDate.Name = "txPayDate"
        Me.txPayDate.Size = New System.Drawing.Size(112, 23)
        Me.txPayDate.TabIndex = 0
        Me.txPayDate.Text = ""
        '
        'cboSupplierID
        '
        Me.cboSupplierID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierID.Location = New System.Drawing.Point(144, 72)
        Me.cboSupplierID.Name = "cboSupplierID"
        Me.cboSupplierID.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierID.TabIndex = 70
        Me.cboSupplierID.TabStop = False
        '
        'cboPrepaidType
        '
        Me.cboPrepaidType.BackColor = System.Drawing.SystemColors.Control
        Me.cboPrepaidType.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboPrepaidType.Items.AddRange(New Object() {"本次預付款", "取用預付款"})
        Me.cboPrepaidType.Location = New System.Drawing.Point(224, 200)
        Me.cboPrepaidType.Name = "cboPrepaidType"
        Me.cboPrepaidType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPrepaidType.Size = New System.Drawing.Size(88, 21)
        Me.cboPrepaidType.TabIndex = 69
        '
        'txPaymentID
        '
        Me.txPaymentID.Location = New System.Drawing.Point(88, 48)
        Me.txPaymentID.MaxLength = 10
        Me.txPaymentID.Name = "txPaymentID"
        Me.txPaymentID.Size = New System.Drawing.Size(111, 23)
        Me.txPaymentID.TabIndex = 1
        Me.txPaymentID.Text = ""
        '
        'lblSupplierName
        '
        Me.lblSupplierName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblSupplierName.Location = New System.Drawing.Point(168, 74)
        Me.lblSupplierName.Name = "lblSupplierName"
        Me.lblSupplierName.Size = New System.Drawing.Size(56, 16)
        Me.lblSupplierName.TabIndex = 68
        Me.lblSupplierName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txSupplierID
        '
        Me.txSupplierID.Location = New System.Drawing.Point(88, 72)
        Me.txSupplierID.MaxLength = 8
        Me.txSupplierID.Name = "txSupplierID"
        Me.txSupplierID.Size = New System.Drawing.Size(56, 23)
        Me.txSupplierID.TabIndex = 2
        Me.txSupplierID.Text = ""
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 72)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(72, 23)
        Me.lbCustomerID.TabIndex = 66
        Me.lbCustomerID.Text = "廠　　商　"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(224, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "支　票"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(224, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 23)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "折　讓"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(224, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 23)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "費　用"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtPayDate
        '
        Me.dtPayDate.CustomFormat = "yyyy/MM/dd"
        Me.dtPayDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPayDate.Location = New System.Drawing.Point(88, 24)
        Me.dtPayDate.Name = "dtPayDate"
        Me.dtPayDate.Size = New System.Drawing.Size(128, 23)
        Me.dtPayDate.TabIndex = 0
        Me.dtPayDate.TabStop = False
        '
        'txPayCash
        '
        Me.txPayCash.Location = New System.Drawing.Point(280, 24)
        Me.txPayCash.MaxLength = 12
        Me.txPayCash.Name = "txPayCash"
        Me.txPayCash.Size = New System.Drawing.Size(112, 23)
        Me.txPayCash.TabIndex = 3
        Me.txPayCash.Text = ""
        Me.txPayCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txDiscount
        '
        Me.txDiscount.Location = New System.Drawing.Point(280, 112)
        Me.txDiscount.MaxLength = 12
        Me.txDiscount.Name = "txDiscount"
        Me.txDiscount.Size = New System.Drawing.Size(112, 23)
        Me.txDiscount.TabIndex = 5
        Me.txDiscount.Text = ""
        Me.txDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txRemittance
        '
        Me.txRemittance.Location = New System.Drawing.Point(280, 156)
        Me.txRemittance.MaxLength = 12
        Me.txRemittance.Name = "txRemittance"
        Me.txRemittance.Size = New System.Drawing.Size(112, 23)
        Me.txRemittance.TabIndex = 6
        Me.txRemittance.Text = ""
        Me.txRemittance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txPayCheck
        '
        Me.txPayCheck.Location = New System.Drawing.Point(280, 68)
        Me.txPayCheck.MaxLength = 12
        Me.txPayCheck.Name = "txPayCheck"
        Me.txPayCheck.Size = New System.Drawing.Size(112, 23)
        Me.txPayCheck.TabIndex = 4
        Me.txPayCheck.Text = ""
        Me.txPayCheck.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txPrepaid
        '
        Me.txPrepaid.Location = New System.Drawing.Point(312, 200)
        Me.txPrepaid.MaxLength = 12
        Me.txPrepaid.Name = "txPrepaid"
        Me.txPrepaid.Size = New System.Drawing.Size(80, 23)
        Me.txPrepaid.TabIndex = 7
        Me.txPrepaid.Text = ""
        Me.txPrepaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "付款日期"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "付款單號"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(224, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 23)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "現　金"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txDueDate)
        Me.GroupBox1.Controls.Add(Me.txBankID)
        Me.GroupBox1.Controls.Add(Me.cboBankID)
        Me.GroupBox1.Controls.Add(Me.txAccountNo)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtDueDate)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txNoteNo)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 128)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "支票資料"
        '
        'txDueDate
        '
        Me.txDueDate.Location = New System.Drawing.Point(72, 48)
        Me.txDueDate.MaxLength = 10
        Me.txDueDate.Name = "txDueDate"
        Me.txDueDate.Size = New System.Drawing.Size(95, 23)
        Me.txDueDate.TabIndex = 10
        Me.txDueDate.Text = ""
        '
        'txBankID
        '
        Me.txBankID.Location = New System.Drawing.Point(72, 24)
        Me.txBankID.MaxLength = 8
        Me.txBankID.Name = "txBankID"
        Me.txBankID.Size = New System.Drawing.Size(95, 23)
        Me.txBankID.TabIndex = 9
        Me.txBankID.Text = ""
        '
        'cboBankID
        '
        Me.cboBankID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBankID.Location = New System.Drawing.Point(164, 24)
        Me.cboBankID.Name = "cboBankID"
        Me.cboBankID.Size = New System.Drawing.Size(20, 23)
        Me.cboBankID.TabIndex = 143
        Me.cboBankID.TabStop = False
        '
        'txAccountNo
        '
        Me.txAccountNo.Location = New System.Drawing.Point(72, 72)
        Me.txAccountNo.MaxLength = 10
        Me.txAccountNo.Name = "txAccountNo"
        Me.txAccountNo.Size = New System.Drawing.Size(112, 23)
        Me.txAccountNo.TabIndex = 11
        Me.txAccountNo.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 24)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "支票號碼"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "帳　   號"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtDueDate
        '
        Me.dtDueDate.CustomFormat = "yyyy/MM/dd"
        Me.dtDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDueDate.Location = New System.Drawing.Point(72, 48)
        Me.dtDueDate.Name = "dtDueDate"
        Me.dtDueDate.Size = New System.Drawing.Size(112, 23)
        Me.dtDueDate.TabIndex = 10
        Me.dtDueDate.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "到  期  日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "開票銀行"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txNoteNo
        '
        Me.txNoteNo.Location = New System.Drawing.Point(72, 96)
        Me.txNoteNo.MaxLength = 10
        Me.txNoteNo.Name = "txNoteNo"
        Me.txNoteNo.Size = New System.Drawing.Size(112, 23)
        Me.txNoteNo.TabIndex = 12
        Me.txNoteNo.Text = ""
        '
        'gdDetail
        '
        Me.gdDetail.BackgroundColor = System.Drawing.Color.LightGray
        Me.gdDetail.CaptionText = "己付款進貨單"
        Me.gdDetail.DataMember = ""
        Me.gdDetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gdDetail.Location = New System.Drawing.Point(400, 24)
        Me.gdDetail.Name = "gdDetail"
        Me.gdDetail.Size = New System.Drawing.Size(192, 200)
        Me.gdDetail.TabIndex = 13
        Me.gdDetail.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.gdDetail
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dPurchaseID, Me.dBalance})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "AccountPayableDetail"
        '
        'dPurchaseID
        '
        Me.dPurchaseID.Format = ""
        Me.dPurchaseID.FormatInfo = Nothing
        Me.dPurchaseID.HeaderText = "進貨單號"
        Me.dPurchaseID.MappingName = "PurchaseID"
        Me.dPurchaseID.Width = 75
        '
        'dBalance
        '
        Me.dBalance.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dBalance.Format = "##,##0"
        Me.dBalance.FormatInfo = Nothing
        Me.dBalance.HeaderText = "沖銷金額"
        Me.dBalance.MappingName = "Balance"
        Me.dBalance.Width = 75
        '
        'cboPaymentID
        '
        Me.cboPaymentID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboPaymentID.Location = New System.Drawing.Point(88, 48)
        Me.cboPaymentID.Name = "cboPaymentID"
        Me.cboPaymentID.Size = New System.Drawing.Size(128, 23)
        Me.cboPaymentID.TabIndex = 71
        Me.cboPaymentID.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txNotes)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txTotalBalance)
        Me.GroupBox2.Controls.Add(Me.txPayAmount)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 280)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 48)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        '
        'txNotes
        '
        Me.txNotes.Location = New System.Drawing.Point(88, 16)
        Me.txNotes.MaxLength = 100
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(112, 23)
        Me.txNotes.TabIndex = 71
        Me.txNotes.Text = ""
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.Location = New System.Drawing.Point(216, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 23)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "付款總計"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(416, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "沖款總計"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txTotalBalance
        '
        Me.txTotalBalance.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txTotalBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txTotalBalance.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txTotalBalance.Location = New System.Drawing.Point(480, 16)
        Me.txTotalBalance.MaxLength = 12
        Me.txTotalBalance.Name = "txTotalBalance"
        Me.txTotalBalance.ReadOnly = True
        Me.txTotalBalance.Size = New System.Drawing.Size(112, 23)
        Me.txTotalBalance.TabIndex = 69
        Me.txTotalBalance.TabStop = False
        Me.txTotalBalance.Text = ""
        Me.txTotalBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txPayAmount
        '
        Me.txPayAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txPayAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txPayAmount.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txPayAmount.Location = New System.Drawing.Point(280, 16)
        Me.txPayAmount.MaxLength = 12
        Me.txPayAmount.Name = "txPayAmount"
        Me.txPayAmount.ReadOnly = True
        Me.txPayAmount.Size = New System.Drawing.Size(112, 23)
        Me.txPayAmount.TabIndex = 68
        Me.txPayAmount.TabStop = False
        Me.txPayAmount.Text = ""
        Me.txPayAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "備　　註"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAccountPayable
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(618, 355)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.MinimizeBox = False
        Me.Name = "frmAccountPayable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "付款沖帳主檔"
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gdDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
