Partial Class frmAP240Dlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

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

    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents txSupplierName As System.Windows.Forms.TextBox
    Friend WithEvents cboSupplierName As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegSupplierID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndSupplierID As System.Windows.Forms.ComboBox
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txSupplierName = New System.Windows.Forms.TextBox
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.cboSupplierName = New System.Windows.Forms.ComboBox
        Me.cboBegSupplierID = New System.Windows.Forms.ComboBox
        Me.cboEndSupplierID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(336, 128)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(248, 128)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndSupplierID)
        Me.GroupBox1.Controls.Add(Me.cboBegSupplierID)
        Me.GroupBox1.Controls.Add(Me.cboSupplierName)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txSupplierName)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 104)
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(240, 24)
        Me.txEndID.MaxLength = 8
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(96, 23)
        Me.txEndID.TabIndex = 183
        Me.txEndID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 185
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(88, 24)
        Me.txBegID.MaxLength = 8
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(104, 23)
        Me.txBegID.TabIndex = 182
        Me.txBegID.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 184
        Me.Label1.Text = "廠商編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txSupplierName
        '
        Me.txSupplierName.Location = New System.Drawing.Point(88, 56)
        Me.txSupplierName.MaxLength = 10
        Me.txSupplierName.Name = "txSupplierName"
        Me.txSupplierName.Size = New System.Drawing.Size(248, 23)
        Me.txSupplierName.TabIndex = 180
        Me.txSupplierName.Text = ""
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 56)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 181
        Me.lbDeliveryID.Text = "廠商簡稱"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSupplierName
        '
        Me.cboSupplierName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierName.Location = New System.Drawing.Point(336, 56)
        Me.cboSupplierName.Name = "cboSupplierName"
        Me.cboSupplierName.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierName.TabIndex = 186
        Me.cboSupplierName.TabStop = False
        '
        'cboBegSupplierID
        '
        Me.cboBegSupplierID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegSupplierID.Location = New System.Drawing.Point(192, 24)
        Me.cboBegSupplierID.Name = "cboBegSupplierID"
        Me.cboBegSupplierID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegSupplierID.TabIndex = 187
        Me.cboBegSupplierID.TabStop = False
        '
        'cboEndSupplierID
        '
        Me.cboEndSupplierID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndSupplierID.Location = New System.Drawing.Point(336, 24)
        Me.cboEndSupplierID.Name = "cboEndSupplierID"
        Me.cboEndSupplierID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndSupplierID.TabIndex = 188
        Me.cboEndSupplierID.TabStop = False
        '
        'frmAP240Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 167)
        Me.Name = "frmAP240Dlg"
        Me.Text = "廠商預付款統計表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
