<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountReceivable
    Inherits WINBase.SingleFormBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txRemittance As System.Windows.Forms.TextBox
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txDiscount As System.Windows.Forms.TextBox
    Friend WithEvents txAccountNo As System.Windows.Forms.TextBox
    Friend WithEvents txNoteNo As System.Windows.Forms.TextBox
    Friend WithEvents txBankID As System.Windows.Forms.TextBox
    Friend WithEvents gdDetail As System.Windows.Forms.DataGrid
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dBalance As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txDueDate As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboBankID As System.Windows.Forms.ComboBox
    Friend WithEvents txTotalBalance As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txReceiveID As System.Windows.Forms.TextBox
    Friend WithEvents txCustomerID As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txReceiveCash As System.Windows.Forms.TextBox
    Friend WithEvents txReceiveCheck As System.Windows.Forms.TextBox
    Friend WithEvents txAdvance As System.Windows.Forms.TextBox
    Friend WithEvents txReceiveAmount As System.Windows.Forms.TextBox
    Friend WithEvents cboReceiveType As System.Windows.Forms.ComboBox
    Friend WithEvents dDeliveryID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cboReceiveID As System.Windows.Forms.ComboBox
    Friend WithEvents dtReceiveDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txReceiveDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents cboCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboCustomerID = New System.Windows.Forms.ComboBox
        Me.lblCustomerName = New System.Windows.Forms.Label
        Me.txReceiveDate = New System.Windows.Forms.TextBox
        Me.cboReceiveType = New System.Windows.Forms.ComboBox
        Me.txReceiveID = New System.Windows.Forms.TextBox
        Me.txCustomerID = New System.Windows.Forms.TextBox
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtReceiveDate = New System.Windows.Forms.DateTimePicker
        Me.txReceiveCash = New System.Windows.Forms.TextBox
        Me.txDiscount = New System.Windows.Forms.TextBox
        Me.txRemittance = New System.Windows.Forms.TextBox
        Me.txReceiveCheck = New System.Windows.Forms.TextBox
        Me.txAdvance = New System.Windows.Forms.TextBox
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
        Me.dDeliveryID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dBalance = New System.Windows.Forms.DataGridTextBoxColumn
        Me.cboReceiveID = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txTotalBalance = New System.Windows.Forms.TextBox
        Me.txReceiveAmount = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gdDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboCustomerID)
        Me.GroupBox3.Controls.Add(Me.lblCustomerName)
        Me.GroupBox3.Controls.Add(Me.txReceiveDate)
        Me.GroupBox3.Controls.Add(Me.cboReceiveType)
        Me.GroupBox3.Controls.Add(Me.txReceiveID)
        Me.GroupBox3.Controls.Add(Me.txCustomerID)
        Me.GroupBox3.Controls.Add(Me.lbCustomerID)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.dtReceiveDate)
        Me.GroupBox3.Controls.Add(Me.txReceiveCash)
        Me.GroupBox3.Controls.Add(Me.txDiscount)
        Me.GroupBox3.Controls.Add(Me.txRemittance)
        Me.GroupBox3.Controls.Add(Me.txReceiveCheck)
        Me.GroupBox3.Controls.Add(Me.txAdvance)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.gdDetail)
        Me.GroupBox3.Controls.Add(Me.cboReceiveID)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(600, 240)
        Me.GroupBox3.TabIndex = 71
        Me.GroupBox3.TabStop = False
        '
        'cboCustomerID
        '
        Me.cboCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerID.Location = New System.Drawing.Point(144, 72)
        Me.cboCustomerID.Name = "cboCustomerID"
        Me.cboCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerID.TabIndex = 74
        Me.cboCustomerID.TabStop = False
        '
        'lblCustomerName
        '
        Me.lblCustomerName.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCustomerName.Location = New System.Drawing.Point(168, 75)
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Size = New System.Drawing.Size(56, 16)
        Me.lblCustomerName.TabIndex = 73
        Me.lblCustomerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txReceiveDate
        '
        Me.txReceiveDate.Location = New System.Drawing.Point(88, 24)
        Me.txReceiveDate.MaxLength = 10
        Me.txReceiveDate.Name = "txReceiveDate"
        Me.txReceiveDate.Size = New System.Drawing.Size(112, 23)
        Me.txReceiveDate.TabIndex = 0
        Me.txReceiveDate.Text = ""
        '
        'cboReceiveType
        '
        Me.cboReceiveType.BackColor = System.Drawing.SystemColors.Control
        Me.cboReceiveType.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboReceiveType.Items.AddRange(New Object() {"本次預收款", "取用預收款"})
        Me.cboReceiveType.Location = New System.Drawing.Point(224, 200)
        Me.cboReceiveType.Name = "cboReceiveType"
        Me.cboReceiveType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboReceiveType.Size = New System.Drawing.Size(88, 21)
        Me.cboReceiveType.TabIndex = 69
        Me.cboReceiveType.TabStop = False
        '
        'txReceiveID
        '
        Me.txReceiveID.Location = New System.Drawing.Point(88, 48)
        Me.txReceiveID.MaxLength = 10
        Me.txReceiveID.Name = "txReceiveID"
        Me.txReceiveID.Size = New System.Drawing.Size(111, 23)
        Me.txReceiveID.TabIndex = 1
        Me.txReceiveID.Text = ""
        '
        'txCustomerID
        '
        Me.txCustomerID.Location = New System.Drawing.Point(88, 72)
        Me.txCustomerID.MaxLength = 8
        Me.txCustomerID.Name = "txCustomerID"
        Me.txCustomerID.Size = New System.Drawing.Size(56, 23)
        Me.txCustomerID.TabIndex = 2
        Me.txCustomerID.Text = ""
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 72)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(72, 23)
        Me.lbCustomerID.TabIndex = 66
        Me.lbCustomerID.Text = "客　　戶"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(224, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "支　票"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(224, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 23)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "折　讓"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(224, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 23)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "費　用"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtReceiveDate
        '
        Me.dtReceiveDate.CustomFormat = "yyyy/MM/dd"
        Me.dtReceiveDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtReceiveDate.Location = New System.Drawing.Point(88, 24)
        Me.dtReceiveDate.Name = "dtReceiveDate"
        Me.dtReceiveDate.Size = New System.Drawing.Size(128, 23)
        Me.dtReceiveDate.TabIndex = 0
        Me.dtReceiveDate.TabStop = False
        '
        'txReceiveCash
        '
        Me.txReceiveCash.Location = New System.Drawing.Point(280, 24)
        Me.txReceiveCash.MaxLength = 12
        Me.txReceiveCash.Name = "txReceiveCash"
        Me.txReceiveCash.Size = New System.Drawing.Size(112, 23)
        Me.txReceiveCash.TabIndex = 3
        Me.txReceiveCash.Text = ""
        Me.txReceiveCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'txReceiveCheck
        '
        Me.txReceiveCheck.Location = New System.Drawing.Point(280, 68)
        Me.txReceiveCheck.MaxLength = 12
        Me.txReceiveCheck.Name = "txReceiveCheck"
        Me.txReceiveCheck.Size = New System.Drawing.Size(112, 23)
        Me.txReceiveCheck.TabIndex = 4
        Me.txReceiveCheck.Text = ""
        Me.txReceiveCheck.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txAdvance
        '
        Me.txAdvance.Location = New System.Drawing.Point(312, 200)
        Me.txAdvance.MaxLength = 12
        Me.txAdvance.Name = "txAdvance"
        Me.txAdvance.Size = New System.Drawing.Size(80, 23)
        Me.txAdvance.TabIndex = 7
        Me.txAdvance.Text = ""
        Me.txAdvance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "收款日期"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "收款單號"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(224, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 23)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "現　金"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.txDueDate.TabIndex = 9
        Me.txDueDate.Text = ""
        '
        'txBankID
        '
        Me.txBankID.Location = New System.Drawing.Point(72, 24)
        Me.txBankID.MaxLength = 8
        Me.txBankID.Name = "txBankID"
        Me.txBankID.Size = New System.Drawing.Size(95, 23)
        Me.txBankID.TabIndex = 8
        Me.txBankID.Text = ""
        '
        'cboBankID
        '
        Me.cboBankID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBankID.Location = New System.Drawing.Point(164, 24)
        Me.cboBankID.Name = "cboBankID"
        Me.cboBankID.Size = New System.Drawing.Size(20, 23)
        Me.cboBankID.TabIndex = 144
        Me.cboBankID.TabStop = False
        '
        'txAccountNo
        '
        Me.txAccountNo.Location = New System.Drawing.Point(72, 72)
        Me.txAccountNo.MaxLength = 10
        Me.txAccountNo.Name = "txAccountNo"
        Me.txAccountNo.Size = New System.Drawing.Size(112, 23)
        Me.txAccountNo.TabIndex = 10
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
        Me.dtDueDate.TabIndex = 9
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
        Me.txNoteNo.TabIndex = 11
        Me.txNoteNo.Text = ""
        '
        'gdDetail
        '
        Me.gdDetail.BackgroundColor = System.Drawing.Color.LightGray
        Me.gdDetail.CaptionText = "已收款銷貨單"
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
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dDeliveryID, Me.dBalance})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "AccountReceivableDetail"
        '
        'dDeliveryID
        '
        Me.dDeliveryID.Format = ""
        Me.dDeliveryID.FormatInfo = Nothing
        Me.dDeliveryID.HeaderText = "銷貨單號"
        Me.dDeliveryID.MappingName = "DeliveryID"
        Me.dDeliveryID.Width = 75
        '
        'dBalance
        '
        Me.dBalance.Format = "##,##0"
        Me.dBalance.FormatInfo = Nothing
        Me.dBalance.HeaderText = "沖帳金額"
        Me.dBalance.MappingName = "Balance"
        Me.dBalance.Width = 75
        '
        'cboReceiveID
        '
        Me.cboReceiveID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboReceiveID.Location = New System.Drawing.Point(88, 48)
        Me.cboReceiveID.Name = "cboReceiveID"
        Me.cboReceiveID.Size = New System.Drawing.Size(128, 23)
        Me.cboReceiveID.TabIndex = 72
        Me.cboReceiveID.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txNotes)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txTotalBalance)
        Me.GroupBox2.Controls.Add(Me.txReceiveAmount)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 280)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(600, 48)
        Me.GroupBox2.TabIndex = 72
        Me.GroupBox2.TabStop = False
        '
        'txNotes
        '
        Me.txNotes.Location = New System.Drawing.Point(88, 16)
        Me.txNotes.MaxLength = 100
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(112, 23)
        Me.txNotes.TabIndex = 72
        Me.txNotes.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(216, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 23)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "收款總計"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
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
        'txReceiveAmount
        '
        Me.txReceiveAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txReceiveAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txReceiveAmount.Location = New System.Drawing.Point(280, 16)
        Me.txReceiveAmount.MaxLength = 12
        Me.txReceiveAmount.Name = "txReceiveAmount"
        Me.txReceiveAmount.ReadOnly = True
        Me.txReceiveAmount.Size = New System.Drawing.Size(112, 23)
        Me.txReceiveAmount.TabIndex = 68
        Me.txReceiveAmount.TabStop = False
        Me.txReceiveAmount.Text = ""
        Me.txReceiveAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "備　　註"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAccountReceivable
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(618, 359)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "frmAccountReceivable"
        Me.Text = "收款沖帳主檔"
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gdDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
