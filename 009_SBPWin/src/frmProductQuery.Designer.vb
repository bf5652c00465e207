Partial Class frmProductQuery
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

    Friend WithEvents txEndProductID As System.Windows.Forms.TextBox
    Friend WithEvents txBegProductID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txPurchaeName As System.Windows.Forms.TextBox
    Friend WithEvents cboBegProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndProductID As System.Windows.Forms.ComboBox

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndProductID = New System.Windows.Forms.TextBox
        Me.txBegProductID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txPurchaeName = New System.Windows.Forms.TextBox
        Me.cboBegProductID = New System.Windows.Forms.ComboBox
        Me.cboEndProductID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 136)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 136)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndProductID)
        Me.GroupBox1.Controls.Add(Me.cboBegProductID)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txPurchaeName)
        Me.GroupBox1.Controls.Add(Me.txBegProductID)
        Me.GroupBox1.Controls.Add(Me.txEndProductID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 111)
        '
        'txEndProductID
        '
        Me.txEndProductID.Location = New System.Drawing.Point(256, 32)
        Me.txEndProductID.MaxLength = 20
        Me.txEndProductID.Name = "txEndProductID"
        Me.txEndProductID.Size = New System.Drawing.Size(88, 23)
        Me.txEndProductID.TabIndex = 75
        Me.txEndProductID.Text = ""
        '
        'txBegProductID
        '
        Me.txBegProductID.Location = New System.Drawing.Point(104, 32)
        Me.txBegProductID.MaxLength = 20
        Me.txBegProductID.Name = "txBegProductID"
        Me.txBegProductID.Size = New System.Drawing.Size(88, 23)
        Me.txBegProductID.TabIndex = 74
        Me.txBegProductID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(216, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(24, 32)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(72, 24)
        Me.lbDeliveryID.TabIndex = 76
        Me.lbDeliveryID.Text = "品名編號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 24)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "品名規格"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txPurchaeName
        '
        Me.txPurchaeName.Location = New System.Drawing.Point(104, 64)
        Me.txPurchaeName.MaxLength = 100
        Me.txPurchaeName.Name = "txPurchaeName"
        Me.txPurchaeName.Size = New System.Drawing.Size(258, 23)
        Me.txPurchaeName.TabIndex = 79
        Me.txPurchaeName.Text = ""
        '
        'cboBegProductID
        '
        Me.cboBegProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegProductID.Location = New System.Drawing.Point(192, 32)
        Me.cboBegProductID.Name = "cboBegProductID"
        Me.cboBegProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegProductID.TabIndex = 114
        Me.cboBegProductID.TabStop = False
        '
        'cboEndProductID
        '
        Me.cboEndProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndProductID.Location = New System.Drawing.Point(344, 32)
        Me.cboEndProductID.Name = "cboEndProductID"
        Me.cboEndProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndProductID.TabIndex = 115
        Me.cboEndProductID.TabStop = False
        '
        'frmProductQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 171)
        Me.Name = "frmProductQuery"
        Me.Text = "商品基本檔"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
