<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAR210Dlg
    Inherits WINBase.PrintFormBase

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
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbPurchaseProperty As System.Windows.Forms.Label
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents cboEndReceiveID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegReceiveID As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具來進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox()
        Me.txBegDate = New System.Windows.Forms.TextBox()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker()
        Me.lbPurchaseProperty = New System.Windows.Forms.Label()
        Me.txCustomerName = New System.Windows.Forms.TextBox()
        Me.txEndID = New System.Windows.Forms.TextBox()
        Me.txBegID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPurchaseDate = New System.Windows.Forms.Label()
        Me.lbDeliveryID = New System.Windows.Forms.Label()
        Me.cboEndReceiveID = New System.Windows.Forms.ComboBox()
        Me.cboBegReceiveID = New System.Windows.Forms.ComboBox()
        Me.cboCustomerName = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(336, 160)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(248, 160)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.cboEndReceiveID)
        Me.GroupBox1.Controls.Add(Me.cboBegReceiveID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 136)
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(103, 23)
        Me.txEndDate.TabIndex = 137
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(103, 23)
        Me.txBegDate.TabIndex = 136
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 147
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 146
        Me.dtBegDate.TabStop = False
        '
        'lbPurchaseProperty
        '
        Me.lbPurchaseProperty.Location = New System.Drawing.Point(16, 56)
        Me.lbPurchaseProperty.Name = "lbPurchaseProperty"
        Me.lbPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lbPurchaseProperty.TabIndex = 145
        Me.lbPurchaseProperty.Text = "收款單號"
        Me.lbPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(87, 88)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(256, 23)
        Me.txCustomerName.TabIndex = 140
        Me.txCustomerName.Text = ""
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(240, 56)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(103, 23)
        Me.txEndID.TabIndex = 139
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(88, 56)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(103, 23)
        Me.txBegID.TabIndex = 138
        Me.txBegID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 144
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 24)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 142
        Me.lblPurchaseDate.Text = "收款日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 88)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 141
        Me.lbDeliveryID.Text = "客戶簡稱"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEndReceiveID
        '
        Me.cboEndReceiveID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndReceiveID.Location = New System.Drawing.Point(340, 56)
        Me.cboEndReceiveID.Name = "cboEndReceiveID"
        Me.cboEndReceiveID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndReceiveID.TabIndex = 149
        Me.cboEndReceiveID.TabStop = False
        '
        'cboBegReceiveID
        '
        Me.cboBegReceiveID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegReceiveID.Location = New System.Drawing.Point(188, 56)
        Me.cboBegReceiveID.Name = "cboBegReceiveID"
        Me.cboBegReceiveID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegReceiveID.TabIndex = 148
        Me.cboBegReceiveID.TabStop = False
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(340, 88)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 150
        Me.cboCustomerName.TabStop = False
        '
        'frmAR210Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 195)
        Me.Name = "frmAR210Dlg"
        Me.Text = "收款日報表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
