Partial Public Class frmTL400
    Inherits WINBase.FormBase

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txEndPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents txBegPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents cboEndPurchaseID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegPurchaseID As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents lblOrderID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Protected Friend WithEvents bnOK As MyXPButton.MyXPButton
    Protected Friend WithEvents bnCancel As MyXPButton.MyXPButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboProductPage As System.Windows.Forms.ComboBox
    Friend WithEvents rNoShow As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents rIsShow As System.Windows.Forms.RadioButton
    Friend WithEvents txEndHProductID As System.Windows.Forms.TextBox
    Friend WithEvents txBegHProductID As System.Windows.Forms.TextBox
    Friend WithEvents cboEndHProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegHProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboHItemSpec As System.Windows.Forms.ComboBox
    Friend WithEvents txHItemSpec As System.Windows.Forms.TextBox
    Friend WithEvents butTest As MyXPButton.MyXPButton
    Friend WithEvents txSupplierID As System.Windows.Forms.TextBox
    Friend WithEvents cboSupplierID As System.Windows.Forms.ComboBox
    Friend WithEvents txOrderEndNo As System.Windows.Forms.TextBox
    Friend WithEvents txOrderBegNo As System.Windows.Forms.TextBox
    Friend WithEvents txOrderEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txOrderBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtOrderEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtOrderBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txBegHProductID2 As System.Windows.Forms.TextBox
    Friend WithEvents cboBegHProductID2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndHProductID2 As System.Windows.Forms.ComboBox
    Friend WithEvents txEndHProductID2 As System.Windows.Forms.TextBox
    Friend WithEvents txHItemSpec2 As System.Windows.Forms.TextBox
    Friend WithEvents cboHItemSpec2 As System.Windows.Forms.ComboBox

#Region " Windows Form 設計工具產生的程式碼 "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txEndPurchaseID = New System.Windows.Forms.TextBox
        Me.txSupplierID = New System.Windows.Forms.TextBox
        Me.txBegPurchaseID = New System.Windows.Forms.TextBox
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.cboSupplierID = New System.Windows.Forms.ComboBox
        Me.cboEndPurchaseID = New System.Windows.Forms.ComboBox
        Me.cboBegPurchaseID = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbl = New System.Windows.Forms.Label
        Me.txOrderEndNo = New System.Windows.Forms.TextBox
        Me.txOrderBegNo = New System.Windows.Forms.TextBox
        Me.lblOrderID = New System.Windows.Forms.Label
        Me.txOrderEndDate = New System.Windows.Forms.TextBox
        Me.txOrderBegDate = New System.Windows.Forms.TextBox
        Me.dtOrderEndDate = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtOrderBegDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rIsShow = New System.Windows.Forms.RadioButton
        Me.rNoShow = New System.Windows.Forms.RadioButton
        Me.cboProductPage = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboHItemSpec = New System.Windows.Forms.ComboBox
        Me.txHItemSpec = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txEndHProductID = New System.Windows.Forms.TextBox
        Me.txBegHProductID = New System.Windows.Forms.TextBox
        Me.cboEndHProductID = New System.Windows.Forms.ComboBox
        Me.cboBegHProductID = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txBegHProductID2 = New System.Windows.Forms.TextBox
        Me.cboBegHProductID2 = New System.Windows.Forms.ComboBox
        Me.txHItemSpec2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txEndHProductID2 = New System.Windows.Forms.TextBox
        Me.cboEndHProductID2 = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboHItemSpec2 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.bnOK = New MyXPButton.MyXPButton
        Me.bnCancel = New MyXPButton.MyXPButton
        Me.butTest = New MyXPButton.MyXPButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txSupplierID)
        Me.GroupBox1.Controls.Add(Me.txBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.cboSupplierID)
        Me.GroupBox1.Controls.Add(Me.cboEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.cboBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "DorneVex 進貨轉 HyperWeb 產品入庫"
        '
        'txEndPurchaseID
        '
        Me.txEndPurchaseID.Location = New System.Drawing.Point(240, 56)
        Me.txEndPurchaseID.MaxLength = 10
        Me.txEndPurchaseID.Name = "txEndPurchaseID"
        Me.txEndPurchaseID.Size = New System.Drawing.Size(104, 23)
        Me.txEndPurchaseID.TabIndex = 135
        Me.txEndPurchaseID.Text = ""
        '
        'txSupplierID
        '
        Me.txSupplierID.Location = New System.Drawing.Point(88, 88)
        Me.txSupplierID.MaxLength = 8
        Me.txSupplierID.Name = "txSupplierID"
        Me.txSupplierID.Size = New System.Drawing.Size(256, 23)
        Me.txSupplierID.TabIndex = 136
        Me.txSupplierID.Text = ""
        '
        'txBegPurchaseID
        '
        Me.txBegPurchaseID.Location = New System.Drawing.Point(88, 56)
        Me.txBegPurchaseID.MaxLength = 10
        Me.txBegPurchaseID.Name = "txBegPurchaseID"
        Me.txBegPurchaseID.Size = New System.Drawing.Size(104, 23)
        Me.txBegPurchaseID.TabIndex = 134
        Me.txBegPurchaseID.Text = ""
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(104, 23)
        Me.txEndDate.TabIndex = 126
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(104, 23)
        Me.txBegDate.TabIndex = 125
        Me.txBegDate.Text = ""
        '
        'cboSupplierID
        '
        Me.cboSupplierID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierID.Location = New System.Drawing.Point(344, 88)
        Me.cboSupplierID.Name = "cboSupplierID"
        Me.cboSupplierID.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierID.TabIndex = 139
        Me.cboSupplierID.TabStop = False
        '
        'cboEndPurchaseID
        '
        Me.cboEndPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndPurchaseID.Location = New System.Drawing.Point(344, 56)
        Me.cboEndPurchaseID.Name = "cboEndPurchaseID"
        Me.cboEndPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndPurchaseID.TabIndex = 138
        Me.cboEndPurchaseID.TabStop = False
        '
        'cboBegPurchaseID
        '
        Me.cboBegPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegPurchaseID.Location = New System.Drawing.Point(192, 56)
        Me.cboBegPurchaseID.Name = "cboBegPurchaseID"
        Me.cboBegPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegPurchaseID.TabIndex = 137
        Me.cboBegPurchaseID.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 24)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(24, 88)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 129
        Me.lbCustomerID.Text = "廠商編號"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(24, 24)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 128
        Me.lblPurchaseDate.Text = "進貨日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(24, 56)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 127
        Me.lbDeliveryID.Text = "進貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(122, 23)
        Me.dtEndDate.TabIndex = 133
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(122, 23)
        Me.dtBegDate.TabIndex = 140
        Me.dtBegDate.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl)
        Me.GroupBox2.Controls.Add(Me.txOrderEndNo)
        Me.GroupBox2.Controls.Add(Me.txOrderBegNo)
        Me.GroupBox2.Controls.Add(Me.lblOrderID)
        Me.GroupBox2.Controls.Add(Me.txOrderEndDate)
        Me.GroupBox2.Controls.Add(Me.txOrderBegDate)
        Me.GroupBox2.Controls.Add(Me.dtOrderEndDate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.dtOrderBegDate)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 128)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "HyperWeb 客戶訂單轉 DorneVex 銷貨 "
        '
        'lbl
        '
        Me.lbl.Location = New System.Drawing.Point(208, 56)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(24, 23)
        Me.lbl.TabIndex = 155
        Me.lbl.Text = "～"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txOrderEndNo
        '
        Me.txOrderEndNo.Location = New System.Drawing.Point(240, 56)
        Me.txOrderEndNo.MaxLength = 10
        Me.txOrderEndNo.Name = "txOrderEndNo"
        Me.txOrderEndNo.Size = New System.Drawing.Size(120, 23)
        Me.txOrderEndNo.TabIndex = 154
        Me.txOrderEndNo.Text = ""
        '
        'txOrderBegNo
        '
        Me.txOrderBegNo.Location = New System.Drawing.Point(88, 56)
        Me.txOrderBegNo.MaxLength = 10
        Me.txOrderBegNo.Name = "txOrderBegNo"
        Me.txOrderBegNo.Size = New System.Drawing.Size(120, 23)
        Me.txOrderBegNo.TabIndex = 153
        Me.txOrderBegNo.Text = ""
        '
        'lblOrderID
        '
        Me.lblOrderID.Location = New System.Drawing.Point(16, 56)
        Me.lblOrderID.Name = "lblOrderID"
        Me.lblOrderID.Size = New System.Drawing.Size(64, 23)
        Me.lblOrderID.TabIndex = 152
        Me.lblOrderID.Text = "訂單編號"
        Me.lblOrderID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txOrderEndDate
        '
        Me.txOrderEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txOrderEndDate.MaxLength = 10
        Me.txOrderEndDate.Name = "txOrderEndDate"
        Me.txOrderEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txOrderEndDate.TabIndex = 148
        Me.txOrderEndDate.Text = ""
        '
        'txOrderBegDate
        '
        Me.txOrderBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txOrderBegDate.Name = "txOrderBegDate"
        Me.txOrderBegDate.Size = New System.Drawing.Size(102, 23)
        Me.txOrderBegDate.TabIndex = 146
        Me.txOrderBegDate.Text = ""
        '
        'dtOrderEndDate
        '
        Me.dtOrderEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtOrderEndDate.Name = "dtOrderEndDate"
        Me.dtOrderEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtOrderEndDate.TabIndex = 149
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(208, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 23)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "～"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtOrderBegDate
        '
        Me.dtOrderBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtOrderBegDate.Name = "dtOrderBegDate"
        Me.dtOrderBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtOrderBegDate.TabIndex = 147
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 150
        Me.Label3.Text = "下單日期"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(448, 192)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(440, 166)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "結轉QBoss品名"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rIsShow)
        Me.GroupBox3.Controls.Add(Me.rNoShow)
        Me.GroupBox3.Controls.Add(Me.cboProductPage)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.cboHItemSpec)
        Me.GroupBox3.Controls.Add(Me.txHItemSpec)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txEndHProductID)
        Me.GroupBox3.Controls.Add(Me.txBegHProductID)
        Me.GroupBox3.Controls.Add(Me.cboEndHProductID)
        Me.GroupBox3.Controls.Add(Me.cboBegHProductID)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(408, 128)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "DorneVex 產品資料轉至 HyperWeb"
        '
        'rIsShow
        '
        Me.rIsShow.Checked = True
        Me.rIsShow.Location = New System.Drawing.Point(88, 96)
        Me.rIsShow.Name = "rIsShow"
        Me.rIsShow.TabIndex = 132
        Me.rIsShow.TabStop = True
        Me.rIsShow.Text = "要上架"
        '
        'rNoShow
        '
        Me.rNoShow.Location = New System.Drawing.Point(192, 96)
        Me.rNoShow.Name = "rNoShow"
        Me.rNoShow.TabIndex = 131
        Me.rNoShow.Text = "不要上架"
        '
        'cboProductPage
        '
        Me.cboProductPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProductPage.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboProductPage.Location = New System.Drawing.Point(88, 72)
        Me.cboProductPage.Name = "cboProductPage"
        Me.cboProductPage.Size = New System.Drawing.Size(276, 21)
        Me.cboProductPage.TabIndex = 130
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(24, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "是否上架"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 128
        Me.Label8.Text = "產品頁面"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboHItemSpec
        '
        Me.cboHItemSpec.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboHItemSpec.Location = New System.Drawing.Point(344, 48)
        Me.cboHItemSpec.Name = "cboHItemSpec"
        Me.cboHItemSpec.Size = New System.Drawing.Size(20, 23)
        Me.cboHItemSpec.TabIndex = 127
        Me.cboHItemSpec.TabStop = False
        '
        'txHItemSpec
        '
        Me.txHItemSpec.Location = New System.Drawing.Point(88, 48)
        Me.txHItemSpec.MaxLength = 100
        Me.txHItemSpec.Name = "txHItemSpec"
        Me.txHItemSpec.Size = New System.Drawing.Size(256, 23)
        Me.txHItemSpec.TabIndex = 126
        Me.txHItemSpec.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "商品規格"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(216, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 24)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "～"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txEndHProductID
        '
        Me.txEndHProductID.Location = New System.Drawing.Point(240, 24)
        Me.txEndHProductID.MaxLength = 20
        Me.txEndHProductID.Name = "txEndHProductID"
        Me.txEndHProductID.Size = New System.Drawing.Size(104, 23)
        Me.txEndHProductID.TabIndex = 119
        Me.txEndHProductID.Text = ""
        '
        'txBegHProductID
        '
        Me.txBegHProductID.Location = New System.Drawing.Point(88, 24)
        Me.txBegHProductID.MaxLength = 20
        Me.txBegHProductID.Name = "txBegHProductID"
        Me.txBegHProductID.Size = New System.Drawing.Size(104, 23)
        Me.txBegHProductID.TabIndex = 118
        Me.txBegHProductID.Text = ""
        '
        'cboEndHProductID
        '
        Me.cboEndHProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndHProductID.Location = New System.Drawing.Point(344, 24)
        Me.cboEndHProductID.Name = "cboEndHProductID"
        Me.cboEndHProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndHProductID.TabIndex = 123
        Me.cboEndHProductID.TabStop = False
        '
        'cboBegHProductID
        '
        Me.cboBegHProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegHProductID.Location = New System.Drawing.Point(192, 24)
        Me.cboBegHProductID.Name = "cboBegHProductID"
        Me.cboBegHProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegHProductID.TabIndex = 122
        Me.cboBegHProductID.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 24)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "商品編號"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(440, 166)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "結轉進貨"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(440, 166)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "結轉HyperWeb品名"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.txBegHProductID2)
        Me.GroupBox4.Controls.Add(Me.cboBegHProductID2)
        Me.GroupBox4.Controls.Add(Me.txHItemSpec2)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txEndHProductID2)
        Me.GroupBox4.Controls.Add(Me.cboEndHProductID2)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.cboHItemSpec2)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(408, 128)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "HyperWeb 產品資料轉至 DorneVex"
        '
        'txBegHProductID2
        '
        Me.txBegHProductID2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txBegHProductID2.Location = New System.Drawing.Point(88, 24)
        Me.txBegHProductID2.MaxLength = 50
        Me.txBegHProductID2.Name = "txBegHProductID2"
        Me.txBegHProductID2.Size = New System.Drawing.Size(254, 23)
        Me.txBegHProductID2.TabIndex = 118
        Me.txBegHProductID2.Text = ""
        '
        'cboBegHProductID2
        '
        Me.cboBegHProductID2.DropDownWidth = 272
        Me.cboBegHProductID2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegHProductID2.ItemHeight = 15
        Me.cboBegHProductID2.Location = New System.Drawing.Point(88, 24)
        Me.cboBegHProductID2.Name = "cboBegHProductID2"
        Me.cboBegHProductID2.Size = New System.Drawing.Size(272, 23)
        Me.cboBegHProductID2.TabIndex = 122
        Me.cboBegHProductID2.TabStop = False
        '
        'txHItemSpec2
        '
        Me.txHItemSpec2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txHItemSpec2.Location = New System.Drawing.Point(88, 96)
        Me.txHItemSpec2.MaxLength = 30
        Me.txHItemSpec2.Name = "txHItemSpec2"
        Me.txHItemSpec2.Size = New System.Drawing.Size(254, 23)
        Me.txHItemSpec2.TabIndex = 126
        Me.txHItemSpec2.Text = ""
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 24)
        Me.Label12.TabIndex = 125
        Me.Label12.Text = "商品規格"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndHProductID2
        '
        Me.txEndHProductID2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txEndHProductID2.Location = New System.Drawing.Point(88, 72)
        Me.txEndHProductID2.MaxLength = 50
        Me.txEndHProductID2.Name = "txEndHProductID2"
        Me.txEndHProductID2.Size = New System.Drawing.Size(254, 23)
        Me.txEndHProductID2.TabIndex = 119
        Me.txEndHProductID2.Text = ""
        '
        'cboEndHProductID2
        '
        Me.cboEndHProductID2.DropDownWidth = 272
        Me.cboEndHProductID2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndHProductID2.ItemHeight = 15
        Me.cboEndHProductID2.Location = New System.Drawing.Point(88, 72)
        Me.cboEndHProductID2.Name = "cboEndHProductID2"
        Me.cboEndHProductID2.Size = New System.Drawing.Size(272, 23)
        Me.cboEndHProductID2.TabIndex = 123
        Me.cboEndHProductID2.TabStop = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 24)
        Me.Label14.TabIndex = 120
        Me.Label14.Text = "商品編號"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboHItemSpec2
        '
        Me.cboHItemSpec2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboHItemSpec2.ItemHeight = 15
        Me.cboHItemSpec2.Location = New System.Drawing.Point(88, 96)
        Me.cboHItemSpec2.Name = "cboHItemSpec2"
        Me.cboHItemSpec2.Size = New System.Drawing.Size(272, 23)
        Me.cboHItemSpec2.TabIndex = 127
        Me.cboHItemSpec2.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Label13.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.Location = New System.Drawing.Point(88, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 24)
        Me.Label13.TabIndex = 124
        Me.Label13.Text = "|"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(440, 166)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "結轉銷貨"
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(352, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 20)
        Me.Panel2.TabIndex = 4
        '
        'bnOK
        '
        Me.bnOK.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnOK.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnOK.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.bnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnOK.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnOK.Location = New System.Drawing.Point(312, 208)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(72, 26)
        Me.bnOK.TabIndex = 142
        Me.bnOK.Text = "開始轉檔"
        '
        'bnCancel
        '
        Me.bnCancel.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnCancel.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnCancel.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.bnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnCancel.Location = New System.Drawing.Point(384, 208)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(72, 26)
        Me.bnCancel.TabIndex = 143
        Me.bnCancel.Text = "取消"
        '
        'butTest
        '
        Me.butTest.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butTest.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butTest.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.butTest.Location = New System.Drawing.Point(240, 208)
        Me.butTest.Name = "butTest"
        Me.butTest.Size = New System.Drawing.Size(72, 26)
        Me.butTest.TabIndex = 144
        Me.butTest.Text = "設定連線"
        '
        'frmTL400
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(466, 239)
        Me.Controls.Add(Me.butTest)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmTL400"
        Me.Text = "電子商務大師轉檔"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
