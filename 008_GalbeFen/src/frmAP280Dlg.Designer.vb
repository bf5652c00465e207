<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAP280Dlg
    Inherits WINBase.PrintFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txSupplierName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents cboSupplierName As System.Windows.Forms.ComboBox

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox()
        Me.txBegDate = New System.Windows.Forms.TextBox()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker()
        Me.txSupplierName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblPurchaseDate = New System.Windows.Forms.Label()
        Me.lbDeliveryID = New System.Windows.Forms.Label()
        Me.cboSupplierName = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(336, 128)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txSupplierName)
        Me.GroupBox1.Controls.Add(Me.cboSupplierName)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 104)
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(248, 128)
        Me.bnOK.Name = "bnOK"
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
        'txSupplierName
        '
        Me.txSupplierName.Location = New System.Drawing.Point(88, 56)
        Me.txSupplierName.MaxLength = 10
        Me.txSupplierName.Name = "txSupplierName"
        Me.txSupplierName.Size = New System.Drawing.Size(252, 23)
        Me.txSupplierName.TabIndex = 3
        Me.txSupplierName.Text = ""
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
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 56)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 52
        Me.lbDeliveryID.Text = "廠商簡稱"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSupplierName
        '
        Me.cboSupplierName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierName.Location = New System.Drawing.Point(340, 56)
        Me.cboSupplierName.Name = "cboSupplierName"
        Me.cboSupplierName.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierName.TabIndex = 122
        Me.cboSupplierName.TabStop = False
        '
        'frmAP280Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 167)
        Me.Name = "frmAP280Dlg"
        Me.Text = "應付帳款總表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
