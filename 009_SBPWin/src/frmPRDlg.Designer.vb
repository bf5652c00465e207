Partial Class frmPRDlg
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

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

    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txEndInvDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegInvDate As System.Windows.Forms.TextBox
    Friend WithEvents lbPurchaseProperty As System.Windows.Forms.Label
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
    Friend WithEvents txEndInv As System.Windows.Forms.TextBox
    Friend WithEvents txBegInv As System.Windows.Forms.TextBox
    Friend WithEvents txPurchaseProperty As System.Windows.Forms.ComboBox
    Friend WithEvents txEndPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents txSupplierName As System.Windows.Forms.TextBox
    Friend WithEvents txBegPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents cboSupplierName As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndPurchaseID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegPurchaseID As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txPurchaseProperty = New System.Windows.Forms.ComboBox()
        Me.txEndDate = New System.Windows.Forms.TextBox()
        Me.txBegDate = New System.Windows.Forms.TextBox()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker()
        Me.txEndInvDate = New System.Windows.Forms.TextBox()
        Me.txBegInvDate = New System.Windows.Forms.TextBox()
        Me.lbPurchaseProperty = New System.Windows.Forms.Label()
        Me.txEndInv = New System.Windows.Forms.TextBox()
        Me.txBegInv = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbCustomerID = New System.Windows.Forms.Label()
        Me.lblPurchaseDate = New System.Windows.Forms.Label()
        Me.lbDeliveryID = New System.Windows.Forms.Label()
        Me.dtBegInvDate = New System.Windows.Forms.DateTimePicker()
        Me.dtEndInvDate = New System.Windows.Forms.DateTimePicker()
        Me.txEndPurchaseID = New System.Windows.Forms.TextBox()
        Me.txSupplierName = New System.Windows.Forms.TextBox()
        Me.txBegPurchaseID = New System.Windows.Forms.TextBox()
        Me.cboSupplierName = New System.Windows.Forms.ComboBox()
        Me.cboEndPurchaseID = New System.Windows.Forms.ComboBox()
        Me.cboBegPurchaseID = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txSupplierName)
        Me.GroupBox1.Controls.Add(Me.txBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txEndInvDate)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txBegInvDate)
        Me.GroupBox1.Controls.Add(Me.txEndInv)
        Me.GroupBox1.Controls.Add(Me.txBegInv)
        Me.GroupBox1.Controls.Add(Me.cboSupplierName)
        Me.GroupBox1.Controls.Add(Me.cboEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.cboBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.txPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.dtEndInvDate)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.dtBegInvDate)
        Me.GroupBox1.Name = "GroupBox1"
        '
        'txPurchaseProperty
        '
        Me.txPurchaseProperty.Items.AddRange(New Object() {"進貨", "進貨退出"})
        Me.txPurchaseProperty.Location = New System.Drawing.Point(88, 56)
        Me.txPurchaseProperty.MaxLength = 1
        Me.txPurchaseProperty.Name = "txPurchaseProperty"
        Me.txPurchaseProperty.Size = New System.Drawing.Size(120, 21)
        Me.txPurchaseProperty.TabIndex = 2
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
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 82
        Me.dtBegDate.TabStop = False
        Me.dtBegDate.Value = New Date(2004, 9, 6, 0, 0, 0, 0)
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
        Me.lbPurchaseProperty.Location = New System.Drawing.Point(16, 56)
        Me.lbPurchaseProperty.Name = "lbPurchaseProperty"
        Me.lbPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lbPurchaseProperty.TabIndex = 77
        Me.lbPurchaseProperty.Text = "單　　別"
        Me.lbPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndInv
        '
        Me.txEndInv.Location = New System.Drawing.Point(240, 152)
        Me.txEndInv.MaxLength = 10
        Me.txEndInv.Name = "txEndInv"
        Me.txEndInv.Size = New System.Drawing.Size(120, 23)
        Me.txEndInv.TabIndex = 7
        Me.txEndInv.Text = ""
        '
        'txBegInv
        '
        Me.txBegInv.Location = New System.Drawing.Point(88, 152)
        Me.txBegInv.MaxLength = 10
        Me.txBegInv.Name = "txBegInv"
        Me.txBegInv.Size = New System.Drawing.Size(120, 23)
        Me.txBegInv.TabIndex = 6
        Me.txBegInv.Text = ""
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
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "發票日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "發票號碼"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 120)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 54
        Me.lbCustomerID.Text = "廠商名稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 24)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 53
        Me.lblPurchaseDate.Text = "進貨日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 88)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 52
        Me.lbDeliveryID.Text = "進貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtBegInvDate
        '
        Me.dtBegInvDate.Location = New System.Drawing.Point(88, 184)
        Me.dtBegInvDate.Name = "dtBegInvDate"
        Me.dtBegInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegInvDate.TabIndex = 86
        Me.dtBegInvDate.TabStop = False
        '
        'dtEndInvDate
        '
        Me.dtEndInvDate.Location = New System.Drawing.Point(240, 184)
        Me.dtEndInvDate.Name = "dtEndInvDate"
        Me.dtEndInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndInvDate.TabIndex = 87
        Me.dtEndInvDate.TabStop = False
        '
        'txEndPurchaseID
        '
        Me.txEndPurchaseID.Location = New System.Drawing.Point(240, 88)
        Me.txEndPurchaseID.MaxLength = 10
        Me.txEndPurchaseID.Name = "txEndPurchaseID"
        Me.txEndPurchaseID.Size = New System.Drawing.Size(102, 23)
        Me.txEndPurchaseID.TabIndex = 120
        Me.txEndPurchaseID.Text = ""
        '
        'txSupplierName
        '
        Me.txSupplierName.Location = New System.Drawing.Point(88, 120)
        Me.txSupplierName.MaxLength = 10
        Me.txSupplierName.Name = "txSupplierName"
        Me.txSupplierName.Size = New System.Drawing.Size(102, 23)
        Me.txSupplierName.TabIndex = 121
        Me.txSupplierName.Text = ""
        '
        'txBegPurchaseID
        '
        Me.txBegPurchaseID.Location = New System.Drawing.Point(88, 88)
        Me.txBegPurchaseID.MaxLength = 10
        Me.txBegPurchaseID.Name = "txBegPurchaseID"
        Me.txBegPurchaseID.Size = New System.Drawing.Size(102, 23)
        Me.txBegPurchaseID.TabIndex = 119
        Me.txBegPurchaseID.Text = ""
        '
        'cboSupplierName
        '
        Me.cboSupplierName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierName.Location = New System.Drawing.Point(188, 120)
        Me.cboSupplierName.Name = "cboSupplierName"
        Me.cboSupplierName.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierName.TabIndex = 124
        Me.cboSupplierName.TabStop = False
        '
        'cboEndPurchaseID
        '
        Me.cboEndPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndPurchaseID.Location = New System.Drawing.Point(340, 88)
        Me.cboEndPurchaseID.Name = "cboEndPurchaseID"
        Me.cboEndPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndPurchaseID.TabIndex = 123
        Me.cboEndPurchaseID.TabStop = False
        '
        'cboBegPurchaseID
        '
        Me.cboBegPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegPurchaseID.Location = New System.Drawing.Point(188, 88)
        Me.cboBegPurchaseID.Name = "cboBegPurchaseID"
        Me.cboBegPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegPurchaseID.TabIndex = 122
        Me.cboBegPurchaseID.TabStop = False
        '
        'frmPRDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(418, 295)
        Me.Name = "frmPRDlg"
        Me.Text = "進貨單"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
