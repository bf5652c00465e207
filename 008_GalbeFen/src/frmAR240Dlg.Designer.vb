Partial Class frmAR240Dlg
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
    Friend WithEvents lbCustomerName As System.Windows.Forms.Label
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndCustomerID As System.Windows.Forms.ComboBox
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txCustomerName = New System.Windows.Forms.TextBox
        Me.lbCustomerName = New System.Windows.Forms.Label
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.cboBegCustomerID = New System.Windows.Forms.ComboBox
        Me.cboEndCustomerID = New System.Windows.Forms.ComboBox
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
        Me.GroupBox1.Controls.Add(Me.cboEndCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboBegCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.lbCustomerName)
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
        Me.Label1.Text = "客戶編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(88, 56)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(248, 23)
        Me.txCustomerName.TabIndex = 180
        Me.txCustomerName.Text = ""
        '
        'lbCustomerName
        '
        Me.lbCustomerName.Location = New System.Drawing.Point(16, 56)
        Me.lbCustomerName.Name = "lbCustomerName"
        Me.lbCustomerName.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerName.TabIndex = 181
        Me.lbCustomerName.Text = "客戶簡稱"
        Me.lbCustomerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(336, 56)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 186
        Me.cboCustomerName.TabStop = False
        '
        'cboBegCustomerID
        '
        Me.cboBegCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegCustomerID.Location = New System.Drawing.Point(192, 24)
        Me.cboBegCustomerID.Name = "cboBegCustomerID"
        Me.cboBegCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegCustomerID.TabIndex = 187
        Me.cboBegCustomerID.TabStop = False
        '
        'cboEndCustomerID
        '
        Me.cboEndCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndCustomerID.Location = New System.Drawing.Point(336, 24)
        Me.cboEndCustomerID.Name = "cboEndCustomerID"
        Me.cboEndCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndCustomerID.TabIndex = 188
        Me.cboEndCustomerID.TabStop = False
        '
        'frmAR240Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 167)
        Me.Name = "frmAR240Dlg"
        Me.Text = "客戶預收款統計表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
