Partial Class frmAutoVouc
    Inherits WINBase.FormBase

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

    Friend WithEvents buOK As System.Windows.Forms.Button
    Friend WithEvents buCancel As System.Windows.Forms.Button
    Friend WithEvents buSelect As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents buClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txCSID As System.Windows.Forms.TextBox
    Friend WithEvents lblCSID As System.Windows.Forms.Label
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblProperty As System.Windows.Forms.Label
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dPurchaseID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPurchaseProperty As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPurchaseDate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPurchaseSubTotal As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPurchaseValueAddTax As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPurchaesAmount As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDeliveryID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDeliveryProperty As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDeliveryDate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDeliverySubTotal As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDeliveryValueAddTax As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDeliveryAmount As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGrid3 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle3 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dPaymentID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPayDate As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dSupplierAttribName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPayCash As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPayCheck As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dDiscount As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dRemittance As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPrepaid As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dOthers As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents chkNP As System.Windows.Forms.CheckBox
    Friend WithEvents txProperty As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.buOK = New System.Windows.Forms.Button()
        Me.buCancel = New System.Windows.Forms.Button()
        Me.buSelect = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.dPurchaseID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPurchaseProperty = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPurchaseDate = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPurchaseSubTotal = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPurchaseValueAddTax = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPurchaesAmount = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGrid2 = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle2 = New System.Windows.Forms.DataGridTableStyle()
        Me.dDeliveryID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dDeliveryProperty = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dDeliveryDate = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dDeliverySubTotal = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dDeliveryValueAddTax = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dDeliveryAmount = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGrid3 = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle3 = New System.Windows.Forms.DataGridTableStyle()
        Me.dPaymentID = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPayDate = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dSupplierAttribName = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPayCash = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPayCheck = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dDiscount = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dRemittance = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dPrepaid = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.dOthers = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.buClear = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txCSID = New System.Windows.Forms.TextBox()
        Me.lblCSID = New System.Windows.Forms.Label()
        Me.txEndDate = New System.Windows.Forms.TextBox()
        Me.txBegDate = New System.Windows.Forms.TextBox()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker()
        Me.lblProperty = New System.Windows.Forms.Label()
        Me.txEndID = New System.Windows.Forms.TextBox()
        Me.txBegID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txProperty = New System.Windows.Forms.ComboBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.chkNP = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'buOK
        '
        Me.buOK.Enabled = False
        Me.buOK.Location = New System.Drawing.Point(336, 408)
        Me.buOK.Name = "buOK"
        Me.buOK.Size = New System.Drawing.Size(75, 24)
        Me.buOK.TabIndex = 1
        Me.buOK.Text = "轉開"
        '
        'buCancel
        '
        Me.buCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buCancel.Enabled = False
        Me.buCancel.Location = New System.Drawing.Point(416, 408)
        Me.buCancel.Name = "buCancel"
        Me.buCancel.Size = New System.Drawing.Size(75, 24)
        Me.buCancel.TabIndex = 2
        Me.buCancel.Text = "取消"
        '
        'buSelect
        '
        Me.buSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buSelect.Location = New System.Drawing.Point(176, 408)
        Me.buSelect.Name = "buSelect"
        Me.buSelect.Size = New System.Drawing.Size(75, 24)
        Me.buSelect.TabIndex = 4
        Me.buSelect.Text = "篩選"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(496, 400)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.DataGrid1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(488, 374)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "進貨"
        '
        'DataGrid1
        '
        Me.DataGrid1.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.DataGrid1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.DataGrid1.CaptionForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.CaptionText = "進貨單"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.FlatMode = True
        Me.DataGrid1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataGrid1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGrid1.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.DataGrid1.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DataGrid1.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid1.LinkColor = System.Drawing.Color.Teal
        Me.DataGrid1.Location = New System.Drawing.Point(8, 144)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.DataGrid1.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid1.Size = New System.Drawing.Size(472, 224)
        Me.DataGrid1.TabIndex = 12
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dPurchaseID, Me.dPurchaseProperty, Me.dPurchaseDate, Me.dPurchaseSubTotal, Me.dPurchaseValueAddTax, Me.dPurchaesAmount})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "purchaseMaster"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'dPurchaseID
        '
        Me.dPurchaseID.Format = ""
        Me.dPurchaseID.FormatInfo = Nothing
        Me.dPurchaseID.HeaderText = "進貨單號"
        Me.dPurchaseID.MappingName = "PurchaseID"
        Me.dPurchaseID.ReadOnly = True
        Me.dPurchaseID.Width = 75
        '
        'dPurchaseProperty
        '
        Me.dPurchaseProperty.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.dPurchaseProperty.Format = ""
        Me.dPurchaseProperty.FormatInfo = Nothing
        Me.dPurchaseProperty.HeaderText = "單別"
        Me.dPurchaseProperty.MappingName = "PurchaseProperty"
        Me.dPurchaseProperty.ReadOnly = True
        Me.dPurchaseProperty.Width = 40
        '
        'dPurchaseDate
        '
        Me.dPurchaseDate.Format = ""
        Me.dPurchaseDate.FormatInfo = Nothing
        Me.dPurchaseDate.HeaderText = "進貨日期"
        Me.dPurchaseDate.MappingName = "PurchaseDate"
        Me.dPurchaseDate.ReadOnly = True
        Me.dPurchaseDate.Width = 75
        '
        'dPurchaseSubTotal
        '
        Me.dPurchaseSubTotal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPurchaseSubTotal.Format = "##,##0"
        Me.dPurchaseSubTotal.FormatInfo = Nothing
        Me.dPurchaseSubTotal.HeaderText = "銷售額"
        Me.dPurchaseSubTotal.MappingName = "SubTotal"
        Me.dPurchaseSubTotal.ReadOnly = True
        Me.dPurchaseSubTotal.Width = 75
        '
        'dPurchaseValueAddTax
        '
        Me.dPurchaseValueAddTax.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPurchaseValueAddTax.Format = "##,##0"
        Me.dPurchaseValueAddTax.FormatInfo = Nothing
        Me.dPurchaseValueAddTax.HeaderText = "稅額"
        Me.dPurchaseValueAddTax.MappingName = "ValueAddTax"
        Me.dPurchaseValueAddTax.ReadOnly = True
        Me.dPurchaseValueAddTax.Width = 75
        '
        'dPurchaesAmount
        '
        Me.dPurchaesAmount.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPurchaesAmount.Format = "##,##0"
        Me.dPurchaesAmount.FormatInfo = Nothing
        Me.dPurchaesAmount.HeaderText = "總計"
        Me.dPurchaesAmount.MappingName = "Amount"
        Me.dPurchaesAmount.ReadOnly = True
        Me.dPurchaesAmount.Width = 75
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGrid2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(488, 374)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "銷貨"
        '
        'DataGrid2
        '
        Me.DataGrid2.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.DataGrid2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid2.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid2.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.DataGrid2.CaptionForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid2.CaptionText = "銷貨單"
        Me.DataGrid2.DataMember = ""
        Me.DataGrid2.FlatMode = True
        Me.DataGrid2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataGrid2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid2.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGrid2.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.DataGrid2.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid2.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DataGrid2.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid2.LinkColor = System.Drawing.Color.Teal
        Me.DataGrid2.Location = New System.Drawing.Point(8, 144)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.DataGrid2.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid2.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.DataGrid2.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid2.Size = New System.Drawing.Size(472, 224)
        Me.DataGrid2.TabIndex = 11
        Me.DataGrid2.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle2})
        '
        'DataGridTableStyle2
        '
        Me.DataGridTableStyle2.DataGrid = Me.DataGrid2
        Me.DataGridTableStyle2.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dDeliveryID, Me.dDeliveryProperty, Me.dDeliveryDate, Me.dDeliverySubTotal, Me.dDeliveryValueAddTax, Me.dDeliveryAmount})
        Me.DataGridTableStyle2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle2.MappingName = "DeliveryMaster"
        Me.DataGridTableStyle2.ReadOnly = True
        '
        'dDeliveryID
        '
        Me.dDeliveryID.Format = ""
        Me.dDeliveryID.FormatInfo = Nothing
        Me.dDeliveryID.HeaderText = "銷貨單號"
        Me.dDeliveryID.MappingName = "DeliveryID"
        Me.dDeliveryID.Width = 75
        '
        'dDeliveryProperty
        '
        Me.dDeliveryProperty.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.dDeliveryProperty.Format = ""
        Me.dDeliveryProperty.FormatInfo = Nothing
        Me.dDeliveryProperty.HeaderText = "單別"
        Me.dDeliveryProperty.MappingName = "DeliveryProperty"
        Me.dDeliveryProperty.Width = 40
        '
        'dDeliveryDate
        '
        Me.dDeliveryDate.Format = ""
        Me.dDeliveryDate.FormatInfo = Nothing
        Me.dDeliveryDate.HeaderText = "銷貨日期"
        Me.dDeliveryDate.MappingName = "DeliveryDate"
        Me.dDeliveryDate.Width = 75
        '
        'dDeliverySubTotal
        '
        Me.dDeliverySubTotal.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dDeliverySubTotal.Format = "##,##0"
        Me.dDeliverySubTotal.FormatInfo = Nothing
        Me.dDeliverySubTotal.HeaderText = "銷售額"
        Me.dDeliverySubTotal.MappingName = "SubTotal"
        Me.dDeliverySubTotal.Width = 75
        '
        'dDeliveryValueAddTax
        '
        Me.dDeliveryValueAddTax.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dDeliveryValueAddTax.Format = "##,##0"
        Me.dDeliveryValueAddTax.FormatInfo = Nothing
        Me.dDeliveryValueAddTax.HeaderText = "稅額"
        Me.dDeliveryValueAddTax.MappingName = "ValueAddTax"
        Me.dDeliveryValueAddTax.Width = 75
        '
        'dDeliveryAmount
        '
        Me.dDeliveryAmount.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dDeliveryAmount.Format = "##,##0"
        Me.dDeliveryAmount.FormatInfo = Nothing
        Me.dDeliveryAmount.HeaderText = "總計"
        Me.dDeliveryAmount.MappingName = "Amount"
        Me.dDeliveryAmount.Width = 75
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGrid3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(488, 374)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "付款"
        '
        'DataGrid3
        '
        Me.DataGrid3.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.DataGrid3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid3.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid3.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.DataGrid3.CaptionForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid3.CaptionText = "付款單"
        Me.DataGrid3.DataMember = ""
        Me.DataGrid3.FlatMode = True
        Me.DataGrid3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataGrid3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid3.GridLineColor = System.Drawing.Color.Gainsboro
        Me.DataGrid3.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.DataGrid3.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid3.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DataGrid3.HeaderForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid3.LinkColor = System.Drawing.Color.Teal
        Me.DataGrid3.Location = New System.Drawing.Point(8, 144)
        Me.DataGrid3.Name = "DataGrid3"
        Me.DataGrid3.ParentRowsBackColor = System.Drawing.Color.Gainsboro
        Me.DataGrid3.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid3.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.DataGrid3.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid3.Size = New System.Drawing.Size(472, 224)
        Me.DataGrid3.TabIndex = 0
        Me.DataGrid3.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle3})
        '
        'DataGridTableStyle3
        '
        Me.DataGridTableStyle3.DataGrid = Me.DataGrid3
        Me.DataGridTableStyle3.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dPaymentID, Me.dPayDate, Me.dSupplierAttribName, Me.dPayCash, Me.dPayCheck, Me.dDiscount, Me.dRemittance, Me.dPrepaid, Me.dOthers})
        Me.DataGridTableStyle3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle3.MappingName = "AccountPayableMaster"
        Me.DataGridTableStyle3.ReadOnly = True
        '
        'dPaymentID
        '
        Me.dPaymentID.Format = ""
        Me.dPaymentID.FormatInfo = Nothing
        Me.dPaymentID.HeaderText = "付款單號"
        Me.dPaymentID.MappingName = "PaymentID"
        Me.dPaymentID.ReadOnly = True
        Me.dPaymentID.Width = 75
        '
        'dPayDate
        '
        Me.dPayDate.Format = ""
        Me.dPayDate.FormatInfo = Nothing
        Me.dPayDate.HeaderText = "付款日期"
        Me.dPayDate.MappingName = "PayDate"
        Me.dPayDate.ReadOnly = True
        Me.dPayDate.Width = 50
        '
        'dSupplierAttribName
        '
        Me.dSupplierAttribName.Format = ""
        Me.dSupplierAttribName.FormatInfo = Nothing
        Me.dSupplierAttribName.HeaderText = "廠商"
        Me.dSupplierAttribName.MappingName = "SupplierAttribName"
        Me.dSupplierAttribName.Width = 60
        '
        'dPayCash
        '
        Me.dPayCash.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPayCash.Format = "##,##0"
        Me.dPayCash.FormatInfo = Nothing
        Me.dPayCash.HeaderText = "現金"
        Me.dPayCash.MappingName = "PayCash"
        Me.dPayCash.Width = 50
        '
        'dPayCheck
        '
        Me.dPayCheck.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPayCheck.Format = "##,##0"
        Me.dPayCheck.FormatInfo = Nothing
        Me.dPayCheck.HeaderText = "支票"
        Me.dPayCheck.MappingName = "PayCheck"
        Me.dPayCheck.Width = 50
        '
        'dDiscount
        '
        Me.dDiscount.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dDiscount.Format = "##,##0"
        Me.dDiscount.FormatInfo = Nothing
        Me.dDiscount.HeaderText = "折讓"
        Me.dDiscount.MappingName = "Discount"
        Me.dDiscount.Width = 50
        '
        'dRemittance
        '
        Me.dRemittance.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dRemittance.Format = "##,##0"
        Me.dRemittance.FormatInfo = Nothing
        Me.dRemittance.HeaderText = "費用"
        Me.dRemittance.MappingName = "Remittance"
        Me.dRemittance.Width = 50
        '
        'dPrepaid
        '
        Me.dPrepaid.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dPrepaid.Format = "##,##0"
        Me.dPrepaid.FormatInfo = Nothing
        Me.dPrepaid.HeaderText = "暫付款"
        Me.dPrepaid.MappingName = "Prepaid"
        Me.dPrepaid.Width = 50
        '
        'dOthers
        '
        Me.dOthers.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dOthers.Format = "##,##0"
        Me.dOthers.FormatInfo = Nothing
        Me.dOthers.HeaderText = "其它"
        Me.dOthers.MappingName = "Others"
        Me.dOthers.Width = 50
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(488, 374)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "收款"
        '
        'buClear
        '
        Me.buClear.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buClear.Location = New System.Drawing.Point(256, 408)
        Me.buClear.Name = "buClear"
        Me.buClear.Size = New System.Drawing.Size(75, 24)
        Me.buClear.TabIndex = 6
        Me.buClear.Text = "重新篩選"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txCSID)
        Me.GroupBox1.Controls.Add(Me.lblCSID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lblProperty)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txProperty)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.lblID)
        Me.GroupBox1.Controls.Add(Me.chkNP)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 130)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "設定條件"
        '
        'txCSID
        '
        Me.txCSID.Location = New System.Drawing.Point(88, 72)
        Me.txCSID.MaxLength = 10
        Me.txCSID.Name = "txCSID"
        Me.txCSID.Size = New System.Drawing.Size(120, 23)
        Me.txCSID.TabIndex = 97
        Me.txCSID.Text = ""
        '
        'lblCSID
        '
        Me.lblCSID.Location = New System.Drawing.Point(24, 72)
        Me.lblCSID.Name = "lblCSID"
        Me.lblCSID.Size = New System.Drawing.Size(64, 24)
        Me.lblCSID.TabIndex = 96
        Me.lblCSID.Text = "廠　　商"
        Me.lblCSID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(104, 23)
        Me.txEndDate.TabIndex = 85
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(104, 23)
        Me.txBegDate.TabIndex = 84
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 95
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 94
        '
        'lblProperty
        '
        Me.lblProperty.Location = New System.Drawing.Point(24, 96)
        Me.lblProperty.Name = "lblProperty"
        Me.lblProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblProperty.TabIndex = 93
        Me.lblProperty.Text = "單　　別"
        Me.lblProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(240, 48)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(120, 23)
        Me.txEndID.TabIndex = 88
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(88, 48)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(120, 23)
        Me.txBegID.TabIndex = 87
        Me.txBegID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txProperty
        '
        Me.txProperty.Items.AddRange(New Object() {"進貨", "進貨退出"})
        Me.txProperty.Location = New System.Drawing.Point(88, 96)
        Me.txProperty.MaxLength = 1
        Me.txProperty.Name = "txProperty"
        Me.txProperty.Size = New System.Drawing.Size(120, 21)
        Me.txProperty.TabIndex = 86
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(24, 24)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDate.TabIndex = 90
        Me.lblDate.Text = "進貨日期"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblID
        '
        Me.lblID.Location = New System.Drawing.Point(24, 48)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(64, 24)
        Me.lblID.TabIndex = 89
        Me.lblID.Text = "進貨單號"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkNP
        '
        Me.chkNP.Location = New System.Drawing.Point(88, 98)
        Me.chkNP.Name = "chkNP"
        Me.chkNP.Size = New System.Drawing.Size(264, 20)
        Me.chkNP.TabIndex = 1
        Me.chkNP.Text = "一同產生應付票據傳票"
        Me.chkNP.Visible = False
        '
        'frmAutoVouc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(498, 439)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.buClear)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.buCancel)
        Me.Controls.Add(Me.buOK)
        Me.Controls.Add(Me.buSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAutoVouc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "轉開會計傳票"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
