Partial Class frmPurchaseQuery
    Inherits WINBase.QueryFormBase

#Region " Windows 表單設計工具產生的程式碼 "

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

    '注意: 以下為 Windows 表單設計工具所需的程序
    '可以使用 Windows 表單設計工具進行修改
    '請不要使用程式碼編輯器進行修改。
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txBegPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents txEndPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents txSupplierName As System.Windows.Forms.TextBox
    Friend WithEvents txBegInvNo As System.Windows.Forms.TextBox
    Friend WithEvents txEndInvNo As System.Windows.Forms.TextBox
    Friend WithEvents txPurchaseProperty As System.Windows.Forms.ComboBox
    Friend WithEvents lbPurchaseProperty As System.Windows.Forms.Label
    Friend WithEvents txBegInvDate As System.Windows.Forms.TextBox
    Friend WithEvents txEndInvDate As System.Windows.Forms.TextBox
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents dtBegInvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndInvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboSupplierName As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndPurchaseID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegPurchaseID As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.txEndInvDate = New System.Windows.Forms.TextBox
        Me.txBegInvDate = New System.Windows.Forms.TextBox
        Me.lbPurchaseProperty = New System.Windows.Forms.Label
        Me.txEndInvNo = New System.Windows.Forms.TextBox
        Me.txBegInvNo = New System.Windows.Forms.TextBox
        Me.txSupplierName = New System.Windows.Forms.TextBox
        Me.txEndPurchaseID = New System.Windows.Forms.TextBox
        Me.txBegPurchaseID = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txPurchaseProperty = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.dtBegInvDate = New System.Windows.Forms.DateTimePicker
        Me.dtEndInvDate = New System.Windows.Forms.DateTimePicker
        Me.cboEndPurchaseID = New System.Windows.Forms.ComboBox
        Me.cboBegPurchaseID = New System.Windows.Forms.ComboBox
        Me.cboSupplierName = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 256)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 256)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txEndInvDate)
        Me.GroupBox1.Controls.Add(Me.txBegInvDate)
        Me.GroupBox1.Controls.Add(Me.txSupplierName)
        Me.GroupBox1.Controls.Add(Me.txBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.cboSupplierName)
        Me.GroupBox1.Controls.Add(Me.cboEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.cboBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.txEndInvNo)
        Me.GroupBox1.Controls.Add(Me.txBegInvNo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtBegInvDate)
        Me.GroupBox1.Controls.Add(Me.dtEndInvDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 232)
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
        Me.dtEndDate.TabIndex = 83
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 82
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
        Me.lbPurchaseProperty.TabIndex = 77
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
        'txSupplierName
        '
        Me.txSupplierName.Location = New System.Drawing.Point(88, 120)
        Me.txSupplierName.MaxLength = 10
        Me.txSupplierName.Name = "txSupplierName"
        Me.txSupplierName.Size = New System.Drawing.Size(102, 23)
        Me.txSupplierName.TabIndex = 5
        Me.txSupplierName.Text = ""
        '
        'txEndPurchaseID
        '
        Me.txEndPurchaseID.Location = New System.Drawing.Point(240, 88)
        Me.txEndPurchaseID.MaxLength = 10
        Me.txEndPurchaseID.Name = "txEndPurchaseID"
        Me.txEndPurchaseID.Size = New System.Drawing.Size(102, 23)
        Me.txEndPurchaseID.TabIndex = 4
        Me.txEndPurchaseID.Text = ""
        '
        'txBegPurchaseID
        '
        Me.txBegPurchaseID.Location = New System.Drawing.Point(88, 88)
        Me.txBegPurchaseID.MaxLength = 10
        Me.txBegPurchaseID.Name = "txBegPurchaseID"
        Me.txBegPurchaseID.Size = New System.Drawing.Size(102, 23)
        Me.txBegPurchaseID.TabIndex = 3
        Me.txBegPurchaseID.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(208, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(208, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txPurchaseProperty
        '
        Me.txPurchaseProperty.Items.AddRange(New Object() {"1", "2"})
        Me.txPurchaseProperty.Location = New System.Drawing.Point(88, 56)
        Me.txPurchaseProperty.MaxLength = 1
        Me.txPurchaseProperty.Name = "txPurchaseProperty"
        Me.txPurchaseProperty.Size = New System.Drawing.Size(120, 21)
        Me.txPurchaseProperty.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "發票日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "發票號碼"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(24, 120)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 54
        Me.lbCustomerID.Text = "廠商簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(24, 24)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 53
        Me.lblPurchaseDate.Text = "進貨日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(24, 88)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 52
        Me.lbDeliveryID.Text = "進貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtBegInvDate
        '
        Me.dtBegInvDate.Location = New System.Drawing.Point(88, 184)
        Me.dtBegInvDate.Name = "dtBegInvDate"
        Me.dtBegInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegInvDate.TabIndex = 86
        '
        'dtEndInvDate
        '
        Me.dtEndInvDate.Location = New System.Drawing.Point(240, 184)
        Me.dtEndInvDate.Name = "dtEndInvDate"
        Me.dtEndInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndInvDate.TabIndex = 87
        '
        'cboEndPurchaseID
        '
        Me.cboEndPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndPurchaseID.Location = New System.Drawing.Point(340, 88)
        Me.cboEndPurchaseID.Name = "cboEndPurchaseID"
        Me.cboEndPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndPurchaseID.TabIndex = 117
        Me.cboEndPurchaseID.TabStop = False
        '
        'cboBegPurchaseID
        '
        Me.cboBegPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegPurchaseID.Location = New System.Drawing.Point(188, 88)
        Me.cboBegPurchaseID.Name = "cboBegPurchaseID"
        Me.cboBegPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegPurchaseID.TabIndex = 116
        Me.cboBegPurchaseID.TabStop = False
        '
        'cboSupplierName
        '
        Me.cboSupplierName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierName.Location = New System.Drawing.Point(188, 120)
        Me.cboSupplierName.Name = "cboSupplierName"
        Me.cboSupplierName.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierName.TabIndex = 118
        Me.cboSupplierName.TabStop = False
        '
        'frmPurchaseQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 291)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "frmPurchaseQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "進貨檔"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
