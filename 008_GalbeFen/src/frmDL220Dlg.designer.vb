<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDL220Dlg
    Inherits WINBase.PrintFormBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents txEndProductID As System.Windows.Forms.TextBox
    Friend WithEvents txBegProductID As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbPurchaseProperty As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txDeliveryProperty As System.Windows.Forms.ComboBox
    Friend WithEvents cboReportType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegProductID As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txDeliveryProperty = New System.Windows.Forms.ComboBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.txCustomerName = New System.Windows.Forms.TextBox
        Me.txEndProductID = New System.Windows.Forms.TextBox
        Me.txBegProductID = New System.Windows.Forms.TextBox
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.lbPurchaseProperty = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.cboReportType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.cboEndProductID = New System.Windows.Forms.ComboBox
        Me.cboBegProductID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 216)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 216)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndProductID)
        Me.GroupBox1.Controls.Add(Me.cboBegProductID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.cboReportType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndProductID)
        Me.GroupBox1.Controls.Add(Me.txBegProductID)
        Me.GroupBox1.Controls.Add(Me.txDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 192)
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 56)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(106, 23)
        Me.txEndDate.TabIndex = 116
        Me.txEndDate.Text = ""
        '
        'txDeliveryProperty
        '
        Me.txDeliveryProperty.Items.AddRange(New Object() {"銷貨", "銷貨退回"})
        Me.txDeliveryProperty.Location = New System.Drawing.Point(88, 88)
        Me.txDeliveryProperty.MaxLength = 1
        Me.txDeliveryProperty.Name = "txDeliveryProperty"
        Me.txDeliveryProperty.Size = New System.Drawing.Size(124, 21)
        Me.txDeliveryProperty.TabIndex = 115
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 56)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(106, 23)
        Me.txBegDate.TabIndex = 103
        Me.txBegDate.Text = ""
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(88, 152)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(256, 23)
        Me.txCustomerName.TabIndex = 106
        Me.txCustomerName.Text = ""
        '
        'txEndProductID
        '
        Me.txEndProductID.Location = New System.Drawing.Point(240, 120)
        Me.txEndProductID.MaxLength = 20
        Me.txEndProductID.Name = "txEndProductID"
        Me.txEndProductID.Size = New System.Drawing.Size(104, 23)
        Me.txEndProductID.TabIndex = 105
        Me.txEndProductID.Text = ""
        '
        'txBegProductID
        '
        Me.txBegProductID.Location = New System.Drawing.Point(88, 120)
        Me.txBegProductID.MaxLength = 20
        Me.txBegProductID.Name = "txBegProductID"
        Me.txBegProductID.Size = New System.Drawing.Size(104, 23)
        Me.txBegProductID.TabIndex = 104
        Me.txBegProductID.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 56)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(124, 23)
        Me.dtEndDate.TabIndex = 114
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 56)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(124, 23)
        Me.dtBegDate.TabIndex = 113
        '
        'lbPurchaseProperty
        '
        Me.lbPurchaseProperty.Location = New System.Drawing.Point(16, 88)
        Me.lbPurchaseProperty.Name = "lbPurchaseProperty"
        Me.lbPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lbPurchaseProperty.TabIndex = 112
        Me.lbPurchaseProperty.Text = "單　　別"
        Me.lbPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 111
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 152)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 109
        Me.lbCustomerID.Text = "客戶簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 56)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 108
        Me.lblPurchaseDate.Text = "銷貨日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 120)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 107
        Me.lbDeliveryID.Text = "品名編號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportType
        '
        Me.cboReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportType.Items.AddRange(New Object() {"銷貨統計表（客戶別）", "銷貨統計表（品名別）"})
        Me.cboReportType.Location = New System.Drawing.Point(88, 24)
        Me.cboReportType.MaxLength = 1
        Me.cboReportType.Name = "cboReportType"
        Me.cboReportType.Size = New System.Drawing.Size(276, 21)
        Me.cboReportType.TabIndex = 118
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "報表類型"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(344, 152)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 159
        Me.cboCustomerName.TabStop = False
        '
        'cboEndProductID
        '
        Me.cboEndProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndProductID.Location = New System.Drawing.Point(344, 120)
        Me.cboEndProductID.Name = "cboEndProductID"
        Me.cboEndProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndProductID.TabIndex = 161
        Me.cboEndProductID.TabStop = False
        '
        'cboBegProductID
        '
        Me.cboBegProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegProductID.Location = New System.Drawing.Point(192, 120)
        Me.cboBegProductID.Name = "cboBegProductID"
        Me.cboBegProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegProductID.TabIndex = 160
        Me.cboBegProductID.TabStop = False
        '
        'frmDL220Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 255)
        Me.Name = "frmDL220Dlg"
        Me.Text = "客戶銷貨統計表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
