Partial Class frmSY110Dlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form Designer generated code "

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents cboEndUserID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegUserID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txUserName As System.Windows.Forms.TextBox
    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBankName = New System.Windows.Forms.Label
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.cboEndUserID = New System.Windows.Forms.ComboBox
        Me.cboBegUserID = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txUserName = New System.Windows.Forms.TextBox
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
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.cboEndUserID)
        Me.GroupBox1.Controls.Add(Me.cboBegUserID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txUserName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblBankName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 104)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "使用者編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBankName
        '
        Me.lblBankName.Location = New System.Drawing.Point(16, 56)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(80, 24)
        Me.lblBankName.TabIndex = 136
        Me.lblBankName.Text = "使用者名稱"
        Me.lblBankName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(248, 24)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(96, 23)
        Me.txEndID.TabIndex = 139
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(96, 24)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(96, 23)
        Me.txBegID.TabIndex = 138
        Me.txBegID.Text = ""
        '
        'cboEndUserID
        '
        Me.cboEndUserID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndUserID.Location = New System.Drawing.Point(344, 24)
        Me.cboEndUserID.Name = "cboEndUserID"
        Me.cboEndUserID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndUserID.TabIndex = 143
        Me.cboEndUserID.TabStop = False
        '
        'cboBegUserID
        '
        Me.cboBegUserID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegUserID.Location = New System.Drawing.Point(192, 24)
        Me.cboBegUserID.Name = "cboBegUserID"
        Me.cboBegUserID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegUserID.TabIndex = 142
        Me.cboBegUserID.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(216, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txUserName
        '
        Me.txUserName.Location = New System.Drawing.Point(96, 56)
        Me.txUserName.MaxLength = 20
        Me.txUserName.Name = "txUserName"
        Me.txUserName.Size = New System.Drawing.Size(266, 23)
        Me.txUserName.TabIndex = 140
        Me.txUserName.Text = ""
        '
        'frmSY110Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 167)
        Me.Name = "frmSY110Dlg"
        Me.Text = "使用者基本資料表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
