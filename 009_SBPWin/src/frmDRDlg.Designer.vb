Option Strict Off
Option Explicit On
Partial Class frmDRDlg
    Inherits WINBase.PrintFormBase

#Region "Windows Form 設計工具產生的程式碼 "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.txEndInvDate = New System.Windows.Forms.TextBox
        Me.txBegInvDate = New System.Windows.Forms.TextBox
        Me.lblDeliveryProperty = New System.Windows.Forms.Label
        Me.txEndInv = New System.Windows.Forms.TextBox
        Me.txBegInv = New System.Windows.Forms.TextBox
        Me.txCustomerName = New System.Windows.Forms.TextBox
        Me.txEndDeliveryID = New System.Windows.Forms.TextBox
        Me.txBegDeliveryID = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txDeliveryProperty = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.lblDeliveryDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.dtBegInvDate = New System.Windows.Forms.DateTimePicker
        Me.dtEndInvDate = New System.Windows.Forms.DateTimePicker
        Me.cboEndDeliveryID = New System.Windows.Forms.ComboBox
        Me.cboBegDeliveryID = New System.Windows.Forms.ComboBox
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboPageSize = New System.Windows.Forms.ComboBox
        Me.chkIsShosLimitDate = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 256)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 256)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIsShosLimitDate)
        Me.GroupBox1.Size = New System.Drawing.Size(384, 232)
        Me.GroupBox1.Controls.Add(Me.cboPageSize)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txEndInvDate)
        Me.GroupBox1.Controls.Add(Me.txBegInvDate)
        Me.GroupBox1.Controls.Add(Me.txEndInv)
        Me.GroupBox1.Controls.Add(Me.txBegInv)
        Me.GroupBox1.Controls.Add(Me.txEndDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtBegInvDate)
        Me.GroupBox1.Controls.Add(Me.dtEndInvDate)
        Me.GroupBox1.Controls.Add(Me.cboEndDeliveryID)
        Me.GroupBox1.Name = "GroupBox1"
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 48)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 113
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 48)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDate.TabIndex = 112
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 48)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 133
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 48)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 132
        Me.dtBegDate.TabStop = False
        '
        'txEndInvDate
        '
        Me.txEndInvDate.Location = New System.Drawing.Point(240, 168)
        Me.txEndInvDate.MaxLength = 10
        Me.txEndInvDate.Name = "txEndInvDate"
        Me.txEndInvDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndInvDate.TabIndex = 121
        Me.txEndInvDate.Text = ""
        '
        'txBegInvDate
        '
        Me.txBegInvDate.Location = New System.Drawing.Point(88, 168)
        Me.txBegInvDate.MaxLength = 10
        Me.txBegInvDate.Name = "txBegInvDate"
        Me.txBegInvDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegInvDate.TabIndex = 120
        Me.txBegInvDate.Text = ""
        '
        'lblDeliveryProperty
        '
        Me.lblDeliveryProperty.Location = New System.Drawing.Point(16, 72)
        Me.lblDeliveryProperty.Name = "lblDeliveryProperty"
        Me.lblDeliveryProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryProperty.TabIndex = 131
        Me.lblDeliveryProperty.Text = "單　　別"
        Me.lblDeliveryProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndInv
        '
        Me.txEndInv.Location = New System.Drawing.Point(240, 144)
        Me.txEndInv.MaxLength = 10
        Me.txEndInv.Name = "txEndInv"
        Me.txEndInv.Size = New System.Drawing.Size(120, 23)
        Me.txEndInv.TabIndex = 119
        Me.txEndInv.Text = ""
        '
        'txBegInv
        '
        Me.txBegInv.Location = New System.Drawing.Point(88, 144)
        Me.txBegInv.MaxLength = 10
        Me.txBegInv.Name = "txBegInv"
        Me.txBegInv.Size = New System.Drawing.Size(120, 23)
        Me.txBegInv.TabIndex = 118
        Me.txBegInv.Text = ""
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(88, 120)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(254, 23)
        Me.txCustomerName.TabIndex = 117
        Me.txCustomerName.Text = ""
        '
        'txEndDeliveryID
        '
        Me.txEndDeliveryID.Location = New System.Drawing.Point(240, 96)
        Me.txEndDeliveryID.MaxLength = 10
        Me.txEndDeliveryID.Name = "txEndDeliveryID"
        Me.txEndDeliveryID.Size = New System.Drawing.Size(102, 23)
        Me.txEndDeliveryID.TabIndex = 116
        Me.txEndDeliveryID.Text = ""
        '
        'txBegDeliveryID
        '
        Me.txBegDeliveryID.Location = New System.Drawing.Point(88, 96)
        Me.txBegDeliveryID.MaxLength = 10
        Me.txBegDeliveryID.Name = "txBegDeliveryID"
        Me.txBegDeliveryID.Size = New System.Drawing.Size(102, 23)
        Me.txBegDeliveryID.TabIndex = 115
        Me.txBegDeliveryID.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(208, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(208, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 127
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txDeliveryProperty
        '
        Me.txDeliveryProperty.Items.AddRange(New Object() {"銷貨", "銷貨退回"})
        Me.txDeliveryProperty.Location = New System.Drawing.Point(88, 72)
        Me.txDeliveryProperty.MaxLength = 1
        Me.txDeliveryProperty.Name = "txDeliveryProperty"
        Me.txDeliveryProperty.Size = New System.Drawing.Size(120, 21)
        Me.txDeliveryProperty.TabIndex = 114
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 126
        Me.Label4.Text = "發票日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "發票號碼"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 120)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 124
        Me.lbCustomerID.Text = "客戶簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeliveryDate
        '
        Me.lblDeliveryDate.Location = New System.Drawing.Point(16, 48)
        Me.lblDeliveryDate.Name = "lblDeliveryDate"
        Me.lblDeliveryDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryDate.TabIndex = 123
        Me.lblDeliveryDate.Text = "銷貨日期"
        Me.lblDeliveryDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 96)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 122
        Me.lbDeliveryID.Text = "銷貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtBegInvDate
        '
        Me.dtBegInvDate.Location = New System.Drawing.Point(88, 168)
        Me.dtBegInvDate.Name = "dtBegInvDate"
        Me.dtBegInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegInvDate.TabIndex = 134
        Me.dtBegInvDate.TabStop = False
        '
        'dtEndInvDate
        '
        Me.dtEndInvDate.Location = New System.Drawing.Point(240, 168)
        Me.dtEndInvDate.Name = "dtEndInvDate"
        Me.dtEndInvDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndInvDate.TabIndex = 135
        Me.dtEndInvDate.TabStop = False
        '
        'cboEndDeliveryID
        '
        Me.cboEndDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndDeliveryID.Location = New System.Drawing.Point(240, 96)
        Me.cboEndDeliveryID.Name = "cboEndDeliveryID"
        Me.cboEndDeliveryID.Size = New System.Drawing.Size(120, 23)
        Me.cboEndDeliveryID.TabIndex = 163
        Me.cboEndDeliveryID.TabStop = False
        '
        'cboBegDeliveryID
        '
        Me.cboBegDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegDeliveryID.Location = New System.Drawing.Point(88, 96)
        Me.cboBegDeliveryID.Name = "cboBegDeliveryID"
        Me.cboBegDeliveryID.Size = New System.Drawing.Size(120, 23)
        Me.cboBegDeliveryID.TabIndex = 162
        Me.cboBegDeliveryID.TabStop = False
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(340, 120)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 161
        Me.cboCustomerName.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 164
        Me.Label8.Text = "紙張大小"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPageSize
        '
        Me.cboPageSize.Items.AddRange(New Object() {"A5", "中一刀"})
        Me.cboPageSize.Location = New System.Drawing.Point(88, 24)
        Me.cboPageSize.MaxLength = 1
        Me.cboPageSize.Name = "cboPageSize"
        Me.cboPageSize.Size = New System.Drawing.Size(120, 21)
        Me.cboPageSize.TabIndex = 165
        '
        'chkIsShosLimitDate
        '
        Me.chkIsShosLimitDate.Location = New System.Drawing.Point(88, 200)
        Me.chkIsShosLimitDate.Name = "chkIsShosLimitDate"
        Me.chkIsShosLimitDate.TabIndex = 166
        Me.chkIsShosLimitDate.Text = "顯示收款期限"
        '
        'frmDRDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(418, 291)
        Me.Name = "frmDRDlg"
        Me.Text = "列印銷貨單"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 設計工具需要此程序
    Private components As System.ComponentModel.IContainer

    'NOTE: 以下程序為 Windows Form 設計工具所需要的
    '可以使用 Windows Form 設計工具來修改
    '不要使用程式碼編輯器來修改
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txEndInvDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegInvDate As System.Windows.Forms.TextBox
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txEndDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents txBegDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txDeliveryProperty As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents dtBegInvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndInvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDeliveryProperty As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryDate As System.Windows.Forms.Label
    Friend WithEvents txEndInv As System.Windows.Forms.TextBox
    Friend WithEvents txBegInv As System.Windows.Forms.TextBox
    Friend WithEvents cboEndDeliveryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegDeliveryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboPageSize As System.Windows.Forms.ComboBox
    Friend WithEvents chkIsShosLimitDate As System.Windows.Forms.CheckBox
#End Region

End Class
