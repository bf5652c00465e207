Partial Class frmAccPayableQuery
    Inherits WINBase.QueryFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    '覆寫 Dispose 以清除元件清單.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    Friend WithEvents txBankID As System.Windows.Forms.TextBox
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txEndCheckNo As System.Windows.Forms.TextBox
    Friend WithEvents txBegCheckNo As System.Windows.Forms.TextBox
    Friend WithEvents lbPurchaseProperty As System.Windows.Forms.Label
    Friend WithEvents txEndDueDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDueDate As System.Windows.Forms.TextBox
    Friend WithEvents txSupplierName As System.Windows.Forms.TextBox
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents dtBegDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboBegPaymentID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndPaymentID As System.Windows.Forms.ComboBox
    Friend WithEvents cboSupplierName As System.Windows.Forms.ComboBox
    Friend WithEvents cboBankID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegPayCheckNo As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndPayCheckNo As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txBankID = New System.Windows.Forms.TextBox
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.txEndCheckNo = New System.Windows.Forms.TextBox
        Me.txBegCheckNo = New System.Windows.Forms.TextBox
        Me.lbPurchaseProperty = New System.Windows.Forms.Label
        Me.txEndDueDate = New System.Windows.Forms.TextBox
        Me.txBegDueDate = New System.Windows.Forms.TextBox
        Me.txSupplierName = New System.Windows.Forms.TextBox
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.dtBegDueDate = New System.Windows.Forms.DateTimePicker
        Me.dtEndDueDate = New System.Windows.Forms.DateTimePicker
        Me.cboBegPaymentID = New System.Windows.Forms.ComboBox
        Me.cboEndPaymentID = New System.Windows.Forms.ComboBox
        Me.cboSupplierName = New System.Windows.Forms.ComboBox
        Me.cboBankID = New System.Windows.Forms.ComboBox
        Me.cboBegPayCheckNo = New System.Windows.Forms.ComboBox
        Me.cboEndPayCheckNo = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(232, 264)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(320, 264)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txEndCheckNo)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.txBankID)
        Me.GroupBox1.Controls.Add(Me.txBegCheckNo)
        Me.GroupBox1.Controls.Add(Me.txSupplierName)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txEndDueDate)
        Me.GroupBox1.Controls.Add(Me.txBegDueDate)
        Me.GroupBox1.Controls.Add(Me.cboEndPayCheckNo)
        Me.GroupBox1.Controls.Add(Me.cboBegPayCheckNo)
        Me.GroupBox1.Controls.Add(Me.cboBankID)
        Me.GroupBox1.Controls.Add(Me.cboSupplierName)
        Me.GroupBox1.Controls.Add(Me.cboEndPaymentID)
        Me.GroupBox1.Controls.Add(Me.cboBegPaymentID)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtBegDueDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDueDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 240)
        '
        'txBankID
        '
        Me.txBankID.Location = New System.Drawing.Point(80, 128)
        Me.txBankID.MaxLength = 10
        Me.txBankID.Name = "txBankID"
        Me.txBankID.Size = New System.Drawing.Size(102, 23)
        Me.txBankID.TabIndex = 112
        Me.txBankID.Text = ""
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(232, 32)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 92
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(80, 32)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDate.TabIndex = 91
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(232, 32)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 111
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(80, 32)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 110
        '
        'txEndCheckNo
        '
        Me.txEndCheckNo.Location = New System.Drawing.Point(232, 192)
        Me.txEndCheckNo.MaxLength = 10
        Me.txEndCheckNo.Name = "txEndCheckNo"
        Me.txEndCheckNo.Size = New System.Drawing.Size(102, 23)
        Me.txEndCheckNo.TabIndex = 99
        Me.txEndCheckNo.Text = ""
        '
        'txBegCheckNo
        '
        Me.txBegCheckNo.Location = New System.Drawing.Point(80, 192)
        Me.txBegCheckNo.MaxLength = 10
        Me.txBegCheckNo.Name = "txBegCheckNo"
        Me.txBegCheckNo.Size = New System.Drawing.Size(102, 23)
        Me.txBegCheckNo.TabIndex = 98
        Me.txBegCheckNo.Text = ""
        '
        'lbPurchaseProperty
        '
        Me.lbPurchaseProperty.Location = New System.Drawing.Point(16, 64)
        Me.lbPurchaseProperty.Name = "lbPurchaseProperty"
        Me.lbPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lbPurchaseProperty.TabIndex = 109
        Me.lbPurchaseProperty.Text = "付款單號"
        Me.lbPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndDueDate
        '
        Me.txEndDueDate.Location = New System.Drawing.Point(232, 160)
        Me.txEndDueDate.MaxLength = 10
        Me.txEndDueDate.Name = "txEndDueDate"
        Me.txEndDueDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDueDate.TabIndex = 97
        Me.txEndDueDate.Text = ""
        '
        'txBegDueDate
        '
        Me.txBegDueDate.Location = New System.Drawing.Point(80, 160)
        Me.txBegDueDate.MaxLength = 10
        Me.txBegDueDate.Name = "txBegDueDate"
        Me.txBegDueDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDueDate.TabIndex = 96
        Me.txBegDueDate.Text = ""
        '
        'txSupplierName
        '
        Me.txSupplierName.Location = New System.Drawing.Point(80, 96)
        Me.txSupplierName.MaxLength = 10
        Me.txSupplierName.Name = "txSupplierName"
        Me.txSupplierName.Size = New System.Drawing.Size(102, 23)
        Me.txSupplierName.TabIndex = 95
        Me.txSupplierName.Text = ""
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(232, 64)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(102, 23)
        Me.txEndID.TabIndex = 94
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(80, 64)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(102, 23)
        Me.txBegID.TabIndex = 93
        Me.txBegID.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(200, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 108
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(200, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 107
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(200, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "支票號碼"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "到  期  日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 128)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 102
        Me.lbCustomerID.Text = "開票銀行"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 32)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 101
        Me.lblPurchaseDate.Text = "付款日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 96)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 100
        Me.lbDeliveryID.Text = "廠商簡稱"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtBegDueDate
        '
        Me.dtBegDueDate.Location = New System.Drawing.Point(80, 160)
        Me.dtBegDueDate.Name = "dtBegDueDate"
        Me.dtBegDueDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDueDate.TabIndex = 113
        '
        'dtEndDueDate
        '
        Me.dtEndDueDate.Location = New System.Drawing.Point(232, 160)
        Me.dtEndDueDate.Name = "dtEndDueDate"
        Me.dtEndDueDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDueDate.TabIndex = 114
        '
        'cboBegPaymentID
        '
        Me.cboBegPaymentID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegPaymentID.Location = New System.Drawing.Point(180, 64)
        Me.cboBegPaymentID.Name = "cboBegPaymentID"
        Me.cboBegPaymentID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegPaymentID.TabIndex = 115
        Me.cboBegPaymentID.TabStop = False
        '
        'cboEndPaymentID
        '
        Me.cboEndPaymentID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndPaymentID.Location = New System.Drawing.Point(332, 64)
        Me.cboEndPaymentID.Name = "cboEndPaymentID"
        Me.cboEndPaymentID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndPaymentID.TabIndex = 116
        Me.cboEndPaymentID.TabStop = False
        '
        'cboSupplierName
        '
        Me.cboSupplierName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierName.Location = New System.Drawing.Point(180, 96)
        Me.cboSupplierName.Name = "cboSupplierName"
        Me.cboSupplierName.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierName.TabIndex = 117
        Me.cboSupplierName.TabStop = False
        '
        'cboBankID
        '
        Me.cboBankID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBankID.Location = New System.Drawing.Point(180, 128)
        Me.cboBankID.Name = "cboBankID"
        Me.cboBankID.Size = New System.Drawing.Size(20, 23)
        Me.cboBankID.TabIndex = 118
        Me.cboBankID.TabStop = False
        '
        'cboBegPayCheckNo
        '
        Me.cboBegPayCheckNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegPayCheckNo.Location = New System.Drawing.Point(180, 192)
        Me.cboBegPayCheckNo.Name = "cboBegPayCheckNo"
        Me.cboBegPayCheckNo.Size = New System.Drawing.Size(20, 23)
        Me.cboBegPayCheckNo.TabIndex = 119
        Me.cboBegPayCheckNo.TabStop = False
        '
        'cboEndPayCheckNo
        '
        Me.cboEndPayCheckNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndPayCheckNo.Location = New System.Drawing.Point(332, 192)
        Me.cboEndPayCheckNo.Name = "cboEndPayCheckNo"
        Me.cboEndPayCheckNo.Size = New System.Drawing.Size(20, 23)
        Me.cboEndPayCheckNo.TabIndex = 120
        Me.cboEndPayCheckNo.TabStop = False
        '
        'frmAccPayableQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(418, 303)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "frmAccPayableQuery"
        Me.Text = "付款沖帳"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
