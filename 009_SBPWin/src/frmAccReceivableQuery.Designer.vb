Partial Class frmAccReceivableQuery
    Inherits WINBase.QueryFormBase

    '覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows 表單設計工具的必要項
    Private components As System.ComponentModel.IContainer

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
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents cboBegReceiveID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndReceiveID As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboBankID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegRecCheckNo As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndRecCheckNo As System.Windows.Forms.ComboBox
    'NOTE: 以下為 Windows 表單設計工具所需的程序
    '可以使用 Windows 表單設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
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
        Me.txCustomerName = New System.Windows.Forms.TextBox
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
        Me.cboBegReceiveID = New System.Windows.Forms.ComboBox
        Me.cboEndReceiveID = New System.Windows.Forms.ComboBox
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.cboBankID = New System.Windows.Forms.ComboBox
        Me.cboBegRecCheckNo = New System.Windows.Forms.ComboBox
        Me.cboEndRecCheckNo = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(320, 264)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndCheckNo)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.cboEndRecCheckNo)
        Me.GroupBox1.Controls.Add(Me.txBankID)
        Me.GroupBox1.Controls.Add(Me.txBegCheckNo)
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.cboBegRecCheckNo)
        Me.GroupBox1.Controls.Add(Me.cboBankID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.cboEndReceiveID)
        Me.GroupBox1.Controls.Add(Me.cboBegReceiveID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.txEndDueDate)
        Me.GroupBox1.Controls.Add(Me.txBegDueDate)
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
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(232, 264)
        Me.bnOK.Name = "bnOK"
        '
        'txBankID
        '
        Me.txBankID.Location = New System.Drawing.Point(80, 128)
        Me.txBankID.MaxLength = 10
        Me.txBankID.Name = "txBankID"
        Me.txBankID.Size = New System.Drawing.Size(102, 23)
        Me.txBankID.TabIndex = 5
        Me.txBankID.Text = ""
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(232, 32)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 1
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(80, 32)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDate.TabIndex = 0
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(232, 32)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 135
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(80, 32)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 134
        Me.dtBegDate.TabStop = False
        '
        'txEndCheckNo
        '
        Me.txEndCheckNo.Location = New System.Drawing.Point(232, 192)
        Me.txEndCheckNo.MaxLength = 10
        Me.txEndCheckNo.Name = "txEndCheckNo"
        Me.txEndCheckNo.Size = New System.Drawing.Size(102, 23)
        Me.txEndCheckNo.TabIndex = 9
        Me.txEndCheckNo.Text = ""
        '
        'txBegCheckNo
        '
        Me.txBegCheckNo.Location = New System.Drawing.Point(80, 192)
        Me.txBegCheckNo.MaxLength = 10
        Me.txBegCheckNo.Name = "txBegCheckNo"
        Me.txBegCheckNo.Size = New System.Drawing.Size(102, 23)
        Me.txBegCheckNo.TabIndex = 8
        Me.txBegCheckNo.Text = ""
        '
        'lbPurchaseProperty
        '
        Me.lbPurchaseProperty.Location = New System.Drawing.Point(16, 64)
        Me.lbPurchaseProperty.Name = "lbPurchaseProperty"
        Me.lbPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lbPurchaseProperty.TabIndex = 133
        Me.lbPurchaseProperty.Text = "收款單號"
        Me.lbPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txEndDueDate
        '
        Me.txEndDueDate.Location = New System.Drawing.Point(232, 160)
        Me.txEndDueDate.MaxLength = 10
        Me.txEndDueDate.Name = "txEndDueDate"
        Me.txEndDueDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDueDate.TabIndex = 7
        Me.txEndDueDate.Text = ""
        '
        'txBegDueDate
        '
        Me.txBegDueDate.Location = New System.Drawing.Point(80, 160)
        Me.txBegDueDate.MaxLength = 10
        Me.txBegDueDate.Name = "txBegDueDate"
        Me.txBegDueDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDueDate.TabIndex = 6
        Me.txBegDueDate.Text = ""
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(80, 96)
        Me.txCustomerName.MaxLength = 8
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(102, 23)
        Me.txCustomerName.TabIndex = 4
        Me.txCustomerName.Text = ""
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(232, 64)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(102, 23)
        Me.txEndID.TabIndex = 3
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(80, 64)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(102, 23)
        Me.txBegID.TabIndex = 2
        Me.txBegID.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(200, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 132
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(200, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 131
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(200, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "支票號碼"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "到  期  日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 128)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 126
        Me.lbCustomerID.Text = "開票銀行"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 32)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 125
        Me.lblPurchaseDate.Text = "收款日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 96)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 124
        Me.lbDeliveryID.Text = "客戶簡稱"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtBegDueDate
        '
        Me.dtBegDueDate.Location = New System.Drawing.Point(80, 160)
        Me.dtBegDueDate.Name = "dtBegDueDate"
        Me.dtBegDueDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDueDate.TabIndex = 137
        Me.dtBegDueDate.TabStop = False
        '
        'dtEndDueDate
        '
        Me.dtEndDueDate.Location = New System.Drawing.Point(232, 160)
        Me.dtEndDueDate.Name = "dtEndDueDate"
        Me.dtEndDueDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDueDate.TabIndex = 138
        Me.dtEndDueDate.TabStop = False
        '
        'cboBegReceiveID
        '
        Me.cboBegReceiveID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegReceiveID.Location = New System.Drawing.Point(180, 64)
        Me.cboBegReceiveID.Name = "cboBegReceiveID"
        Me.cboBegReceiveID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegReceiveID.TabIndex = 139
        Me.cboBegReceiveID.TabStop = False
        '
        'cboEndReceiveID
        '
        Me.cboEndReceiveID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndReceiveID.Location = New System.Drawing.Point(332, 64)
        Me.cboEndReceiveID.Name = "cboEndReceiveID"
        Me.cboEndReceiveID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndReceiveID.TabIndex = 140
        Me.cboEndReceiveID.TabStop = False
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(180, 96)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 141
        Me.cboCustomerName.TabStop = False
        '
        'cboBankID
        '
        Me.cboBankID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBankID.Location = New System.Drawing.Point(180, 128)
        Me.cboBankID.Name = "cboBankID"
        Me.cboBankID.Size = New System.Drawing.Size(20, 23)
        Me.cboBankID.TabIndex = 142
        Me.cboBankID.TabStop = False
        '
        'cboBegRecCheckNo
        '
        Me.cboBegRecCheckNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegRecCheckNo.Location = New System.Drawing.Point(180, 192)
        Me.cboBegRecCheckNo.Name = "cboBegRecCheckNo"
        Me.cboBegRecCheckNo.Size = New System.Drawing.Size(20, 23)
        Me.cboBegRecCheckNo.TabIndex = 143
        Me.cboBegRecCheckNo.TabStop = False
        '
        'cboEndRecCheckNo
        '
        Me.cboEndRecCheckNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndRecCheckNo.Location = New System.Drawing.Point(332, 192)
        Me.cboEndRecCheckNo.Name = "cboEndRecCheckNo"
        Me.cboEndRecCheckNo.Size = New System.Drawing.Size(20, 23)
        Me.cboEndRecCheckNo.TabIndex = 144
        Me.cboEndRecCheckNo.TabStop = False
        '
        'frmAccReceivableQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(418, 303)
        Me.Name = "frmAccReceivableQuery"
        Me.Text = "收款沖帳"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
