Partial Class frmDeliveryQuery
    Inherits WINBase.QueryFormBase

    'Form 覆寫 Dispose 以清除元件清單。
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox()
        Me.txBegDate = New System.Windows.Forms.TextBox()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker()
        Me.txEndInvDate = New System.Windows.Forms.TextBox()
        Me.txBegInvDate = New System.Windows.Forms.TextBox()
        Me.lbPurchaseProperty = New System.Windows.Forms.Label()
        Me.txEndInvNo = New System.Windows.Forms.TextBox()
        Me.txBegInvNo = New System.Windows.Forms.TextBox()
        Me.txCustomerName = New System.Windows.Forms.TextBox()
        Me.txEndDeliveryID = New System.Windows.Forms.TextBox()
        Me.txBegDeliveryID = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txDeliveryProperty = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbCustomerID = New System.Windows.Forms.Label()
        Me.lblPurchaseDate = New System.Windows.Forms.Label()
        Me.lbDeliveryID = New System.Windows.Forms.Label()
        Me.dtBegInvDate = New System.Windows.Forms.DateTimePicker()
        Me.dtEndInvDate = New System.Windows.Forms.DateTimePicker()
        Me.cboCustomerName = New System.Windows.Forms.ComboBox()
        Me.cboBegDeliveryID = New System.Windows.Forms.ComboBox()
        Me.cboEndDeliveryID = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(232, 256)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(320, 256)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.txEndInvDate)
        Me.GroupBox1.Controls.Add(Me.txBegInvDate)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.txEndInvNo)
        Me.GroupBox1.Controls.Add(Me.txBegInvNo)
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtBegInvDate)
        Me.GroupBox1.Controls.Add(Me.dtEndInvDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 232)
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 1
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDate.TabIndex = 0
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 109
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 108
        Me.dtBegDate.TabStop = False
        '
        'txEndInvDate
        '
        Me.txEndInvDate.Location = New System.Drawing.Point(240, 184)
        Me.txEndInvDate.MaxLength = 10
        Me.txEndInvDate.Name = "txEndInvDate"
        Me.txEndInvDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndInvDate.TabIndex = 9
        Me.txEndInvDate.Text = ""
        '
        'txBegInvDate
        '
        Me.txBegInvDate.Location = New System.Drawing.Point(88, 184)
        Me.txBegInvDate.MaxLength = 10
        Me.txBegInvDate.Name = "txBegInvDate"
        Me.txBegInvDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegInvDate.TabIndex = 8
        Me.txBegInvDate.Text = ""
        '
        'lbPurchaseProperty
        '
        Me.lbPurchaseProperty.Location = New System.Drawing.Point(24, 56)
        Me.lbPurchaseProperty.Name = "lbPurchaseProperty"
        Me.lbPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lbPurchaseProperty.TabIndex = 107
        Me.lbPurchaseProperty.Text = "單　　別"
        Me.lbPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txEndInvNo
        '
        Me.txEndInvNo.Location = New System.Drawing.Point(240, 152)
        Me.txEndInvNo.MaxLength = 10
        Me.txEndInvNo.Name = "txEndInvNo"
        Me.txEndInvNo.Size = New System.Drawing.Size(120, 23)
        Me.txEndInvNo.TabIndex = 7
        Me.txEndInvNo.Text = ""
        '
        'txBegInvNo
        '
        Me.txBegInvNo.Location = New System.Drawing.Point(88, 152)
        Me.txBegInvNo.MaxLength = 10
        Me.txBegInvNo.Name = "txBegInvNo"
        Me.txBegInvNo.Size = New System.Drawing.Size(120, 23)
        Me.txBegInvNo.TabIndex = 6
        Me.txBegInvNo.Text = ""
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(88, 120)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(102, 23)
        Me.txCustomerName.TabIndex = 5
        Me.txCustomerName.Text = ""
        '
        'txEndDeliveryID
        '
        Me.txEndDeliveryID.Location = New System.Drawing.Point(240, 88)
        Me.txEndDeliveryID.MaxLength = 10
        Me.txEndDeliveryID.Name = "txEndDeliveryID"
        Me.txEndDeliveryID.Size = New System.Drawing.Size(102, 23)
        Me.txEndDeliveryID.TabIndex = 4
        Me.txEndDeliveryID.Text = ""
        '
        'txBegDeliveryID
        '
        Me.txBegDeliveryID.Location = New System.Drawing.Point(88, 88)
        Me.txBegDeliveryID.MaxLength = 10
        Me.txBegDeliveryID.Name = "txBegDeliveryID"
        Me.txBegDeliveryID.Size = New System.Drawing.Size(102, 23)
        Me.txBegDeliveryID.TabIndex = 3
        Me.txBegDeliveryID.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(208, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 106
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(208, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 105
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txDeliveryProperty
        '
        Me.txDeliveryProperty.Items.AddRange(New Object() {"銷貨", "銷貨退回"})
        Me.txDeliveryProperty.Location = New System.Drawing.Point(88, 56)
        Me.txDeliveryProperty.MaxLength = 1
        Me.txDeliveryProperty.Name = "txDeliveryProperty"
        Me.txDeliveryProperty.Size = New System.Drawing.Size(120, 21)
        Me.txDeliveryProperty.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "發票日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "發票號碼"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(24, 120)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 100
        Me.lbCustomerID.Text = "客戶簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(24, 24)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 99
        Me.lblPurchaseDate.Text = "銷貨日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(24, 88)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 98
        Me.lbDeliveryID.Text = "銷貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtBegInvDate
        '
        Me.dtBegInvDate.Location = New System.Drawing.Point(88, 184)
        Me.dtBegInvDate.Name = "dtBegInvDate"
        Me.dtBegInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegInvDate.TabIndex = 110
        Me.dtBegInvDate.TabStop = False
        '
        'dtEndInvDate
        '
        Me.dtEndInvDate.Location = New System.Drawing.Point(240, 184)
        Me.dtEndInvDate.Name = "dtEndInvDate"
        Me.dtEndInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndInvDate.TabIndex = 111
        Me.dtEndInvDate.TabStop = False
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(188, 120)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 112
        Me.cboCustomerName.TabStop = False
        '
        'cboBegDeliveryID
        '
        Me.cboBegDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegDeliveryID.Location = New System.Drawing.Point(188, 88)
        Me.cboBegDeliveryID.Name = "cboBegDeliveryID"
        Me.cboBegDeliveryID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegDeliveryID.TabIndex = 113
        Me.cboBegDeliveryID.TabStop = False
        '
        'cboEndDeliveryID
        '
        Me.cboEndDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndDeliveryID.Location = New System.Drawing.Point(340, 88)
        Me.cboEndDeliveryID.Name = "cboEndDeliveryID"
        Me.cboEndDeliveryID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndDeliveryID.TabIndex = 114
        Me.cboEndDeliveryID.TabStop = False
        '
        'frmDeliveryQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(418, 291)
        Me.Name = "frmDeliveryQuery"
        Me.Text = "銷貨單"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txEndInvDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegInvDate As System.Windows.Forms.TextBox
    Friend WithEvents lbPurchaseProperty As System.Windows.Forms.Label
    Friend WithEvents txEndInvNo As System.Windows.Forms.TextBox
    Friend WithEvents txBegInvNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents dtBegInvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndInvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txDeliveryProperty As System.Windows.Forms.ComboBox
    Friend WithEvents txEndDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents txBegDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegDeliveryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndDeliveryID As System.Windows.Forms.ComboBox
End Class
