<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuotationQuery
    Inherits WINBase.QueryFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblQuotationDate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txBegQuotationNo As System.Windows.Forms.TextBox
    Friend WithEvents cboBegQuotationNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txEndQuotationNo As System.Windows.Forms.TextBox
    Friend WithEvents cboEndQuotationNo As System.Windows.Forms.ComboBox
    Friend WithEvents lblQuotationNo As System.Windows.Forms.Label
    Friend WithEvents txCustomerID As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomerID As System.Windows.Forms.Label
    Friend WithEvents txCustomerAttribName As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents lblCustomerName As System.Windows.Forms.Label
    Friend WithEvents txChineseName As System.Windows.Forms.TextBox
    Friend WithEvents cboSalesManID As System.Windows.Forms.ComboBox
    Friend WithEvents lblChineseName As System.Windows.Forms.Label

    'Form 的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.lblQuotationDate = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txBegQuotationNo = New System.Windows.Forms.TextBox
        Me.cboBegQuotationNo = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txEndQuotationNo = New System.Windows.Forms.TextBox
        Me.cboEndQuotationNo = New System.Windows.Forms.ComboBox
        Me.lblQuotationNo = New System.Windows.Forms.Label
        Me.txCustomerID = New System.Windows.Forms.TextBox
        Me.cboCustomerID = New System.Windows.Forms.ComboBox
        Me.lblCustomerID = New System.Windows.Forms.Label
        Me.txCustomerAttribName = New System.Windows.Forms.TextBox
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.lblCustomerName = New System.Windows.Forms.Label
        Me.txChineseName = New System.Windows.Forms.TextBox
        Me.cboSalesManID = New System.Windows.Forms.ComboBox
        Me.lblChineseName = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 216)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 216)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.lblQuotationDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txBegQuotationNo)
        Me.GroupBox1.Controls.Add(Me.cboBegQuotationNo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txEndQuotationNo)
        Me.GroupBox1.Controls.Add(Me.cboEndQuotationNo)
        Me.GroupBox1.Controls.Add(Me.lblQuotationNo)
        Me.GroupBox1.Controls.Add(Me.txCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerID)
        Me.GroupBox1.Controls.Add(Me.lblCustomerID)
        Me.GroupBox1.Controls.Add(Me.txCustomerAttribName)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.lblCustomerName)
        Me.GroupBox1.Controls.Add(Me.txChineseName)
        Me.GroupBox1.Controls.Add(Me.cboSalesManID)
        Me.GroupBox1.Controls.Add(Me.lblChineseName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 192)
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(106, 23)
        Me.txBegDate.TabIndex = 1
        Me.txBegDate.Text = ""
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(106, 23)
        Me.txEndDate.TabIndex = 2
        Me.txEndDate.Text = ""
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(124, 23)
        Me.dtBegDate.TabIndex = 20
        Me.dtBegDate.TabStop = False
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(124, 23)
        Me.dtEndDate.TabIndex = 21
        Me.dtEndDate.TabStop = False
        '
        'lblQuotationDate
        '
        Me.lblQuotationDate.Location = New System.Drawing.Point(16, 24)
        Me.lblQuotationDate.Name = "lblQuotationDate"
        Me.lblQuotationDate.Size = New System.Drawing.Size(64, 24)
        Me.lblQuotationDate.TabIndex = 30
        Me.lblQuotationDate.Text = "報價日期"
        Me.lblQuotationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txBegQuotationNo
        '
        Me.txBegQuotationNo.Location = New System.Drawing.Point(88, 56)
        Me.txBegQuotationNo.MaxLength = 12
        Me.txBegQuotationNo.Name = "txBegQuotationNo"
        Me.txBegQuotationNo.Size = New System.Drawing.Size(104, 23)
        Me.txBegQuotationNo.TabIndex = 3
        Me.txBegQuotationNo.Text = ""
        '
        'cboBegQuotationNo
        '
        Me.cboBegQuotationNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegQuotationNo.Location = New System.Drawing.Point(192, 56)
        Me.cboBegQuotationNo.Name = "cboBegQuotationNo"
        Me.cboBegQuotationNo.Size = New System.Drawing.Size(20, 23)
        Me.cboBegQuotationNo.TabIndex = 22
        Me.cboBegQuotationNo.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txEndQuotationNo
        '
        Me.txEndQuotationNo.Location = New System.Drawing.Point(240, 56)
        Me.txEndQuotationNo.MaxLength = 12
        Me.txEndQuotationNo.Name = "txEndQuotationNo"
        Me.txEndQuotationNo.Size = New System.Drawing.Size(104, 23)
        Me.txEndQuotationNo.TabIndex = 4
        Me.txEndQuotationNo.Text = ""
        '
        'cboEndQuotationNo
        '
        Me.cboEndQuotationNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndQuotationNo.Location = New System.Drawing.Point(344, 56)
        Me.cboEndQuotationNo.Name = "cboEndQuotationNo"
        Me.cboEndQuotationNo.Size = New System.Drawing.Size(20, 23)
        Me.cboEndQuotationNo.TabIndex = 23
        Me.cboEndQuotationNo.TabStop = False
        '
        'lblQuotationNo
        '
        Me.lblQuotationNo.Location = New System.Drawing.Point(16, 56)
        Me.lblQuotationNo.Name = "lblQuotationNo"
        Me.lblQuotationNo.Size = New System.Drawing.Size(64, 24)
        Me.lblQuotationNo.TabIndex = 33
        Me.lblQuotationNo.Text = "報價單號"
        Me.lblQuotationNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCustomerID
        '
        Me.txCustomerID.Location = New System.Drawing.Point(88, 88)
        Me.txCustomerID.MaxLength = 8
        Me.txCustomerID.Name = "txCustomerID"
        Me.txCustomerID.Size = New System.Drawing.Size(104, 23)
        Me.txCustomerID.TabIndex = 5
        Me.txCustomerID.Text = ""
        '
        'cboCustomerID
        '
        Me.cboCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerID.Location = New System.Drawing.Point(192, 88)
        Me.cboCustomerID.Name = "cboCustomerID"
        Me.cboCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerID.TabIndex = 24
        Me.cboCustomerID.TabStop = False
        '
        'lblCustomerID
        '
        Me.lblCustomerID.Location = New System.Drawing.Point(16, 88)
        Me.lblCustomerID.Name = "lblCustomerID"
        Me.lblCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lblCustomerID.TabIndex = 34
        Me.lblCustomerID.Text = "客戶編號"
        Me.lblCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCustomerAttribName
        '
        Me.txCustomerAttribName.Location = New System.Drawing.Point(88, 120)
        Me.txCustomerAttribName.MaxLength = 10
        Me.txCustomerAttribName.Name = "txCustomerAttribName"
        Me.txCustomerAttribName.Size = New System.Drawing.Size(256, 23)
        Me.txCustomerAttribName.TabIndex = 6
        Me.txCustomerAttribName.Text = ""
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(344, 120)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 25
        Me.cboCustomerName.TabStop = False
        '
        'lblCustomerName
        '
        Me.lblCustomerName.Location = New System.Drawing.Point(16, 120)
        Me.lblCustomerName.Name = "lblCustomerName"
        Me.lblCustomerName.Size = New System.Drawing.Size(64, 24)
        Me.lblCustomerName.TabIndex = 35
        Me.lblCustomerName.Text = "客戶簡稱"
        Me.lblCustomerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txChineseName
        '
        Me.txChineseName.Location = New System.Drawing.Point(88, 152)
        Me.txChineseName.MaxLength = 8
        Me.txChineseName.Name = "txChineseName"
        Me.txChineseName.Size = New System.Drawing.Size(104, 23)
        Me.txChineseName.TabIndex = 7
        Me.txChineseName.Text = ""
        '
        'cboSalesManID
        '
        Me.cboSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSalesManID.Location = New System.Drawing.Point(192, 152)
        Me.cboSalesManID.Name = "cboSalesManID"
        Me.cboSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboSalesManID.TabIndex = 26
        Me.cboSalesManID.TabStop = False
        '
        'lblChineseName
        '
        Me.lblChineseName.Location = New System.Drawing.Point(16, 152)
        Me.lblChineseName.Name = "lblChineseName"
        Me.lblChineseName.Size = New System.Drawing.Size(64, 24)
        Me.lblChineseName.TabIndex = 36
        Me.lblChineseName.Text = "業務人員"
        Me.lblChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmQuotationQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 251)
        Me.Name = "frmQuotationQuery"
        Me.Text = "報價單查詢"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
