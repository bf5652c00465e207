Partial Class frmSY118Query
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

    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents txModuleName As System.Windows.Forms.TextBox
    Friend WithEvents cboEndModuleID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegModuleID As System.Windows.Forms.ComboBox
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.txModuleName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBankName = New System.Windows.Forms.Label
        Me.cboEndModuleID = New System.Windows.Forms.ComboBox
        Me.cboBegModuleID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 128)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 128)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndModuleID)
        Me.GroupBox1.Controls.Add(Me.cboBegModuleID)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.txModuleName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblBankName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 104)
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 24)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(96, 23)
        Me.txEndID.TabIndex = 134
        Me.txEndID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(104, 24)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(104, 23)
        Me.txBegID.TabIndex = 133
        Me.txBegID.Text = ""
        '
        'txModuleName
        '
        Me.txModuleName.Location = New System.Drawing.Point(104, 56)
        Me.txModuleName.MaxLength = 30
        Me.txModuleName.Name = "txModuleName"
        Me.txModuleName.Size = New System.Drawing.Size(266, 23)
        Me.txModuleName.TabIndex = 135
        Me.txModuleName.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "模組代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBankName
        '
        Me.lblBankName.Location = New System.Drawing.Point(16, 56)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(80, 24)
        Me.lblBankName.TabIndex = 136
        Me.lblBankName.Text = "模組名稱"
        Me.lblBankName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEndModuleID
        '
        Me.cboEndModuleID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndModuleID.Location = New System.Drawing.Point(352, 24)
        Me.cboEndModuleID.Name = "cboEndModuleID"
        Me.cboEndModuleID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndModuleID.TabIndex = 140
        Me.cboEndModuleID.TabStop = False
        '
        'cboBegModuleID
        '
        Me.cboBegModuleID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegModuleID.Location = New System.Drawing.Point(208, 24)
        Me.cboBegModuleID.Name = "cboBegModuleID"
        Me.cboBegModuleID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegModuleID.TabIndex = 139
        Me.cboBegModuleID.TabStop = False
        '
        'frmSY118Query
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 163)
        Me.Name = "frmSY118Query"
        Me.Text = "程式模組資料檔"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
