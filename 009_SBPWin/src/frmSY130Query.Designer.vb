Partial Class frmSY130Query
    Inherits WINBase.QueryFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

    End Sub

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

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents txUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txModuleName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txEndModuleID As System.Windows.Forms.TextBox
    Friend WithEvents txBegModuleID As System.Windows.Forms.TextBox
    Friend WithEvents cboEndUserID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegUserID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndModuleID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegModuleID As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.txUserName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBankName = New System.Windows.Forms.Label
        Me.txEndModuleID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txBegModuleID = New System.Windows.Forms.TextBox
        Me.txModuleName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboEndUserID = New System.Windows.Forms.ComboBox
        Me.cboBegUserID = New System.Windows.Forms.ComboBox
        Me.cboEndModuleID = New System.Windows.Forms.ComboBox
        Me.cboBegModuleID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 192)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 192)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txEndModuleID)
        Me.GroupBox1.Controls.Add(Me.txBegModuleID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.cboEndModuleID)
        Me.GroupBox1.Controls.Add(Me.cboBegModuleID)
        Me.GroupBox1.Controls.Add(Me.cboEndUserID)
        Me.GroupBox1.Controls.Add(Me.cboBegUserID)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txModuleName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txUserName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblBankName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 168)
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 24)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(102, 23)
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
        'txUserName
        '
        Me.txUserName.Location = New System.Drawing.Point(104, 56)
        Me.txUserName.MaxLength = 20
        Me.txUserName.Name = "txUserName"
        Me.txUserName.Size = New System.Drawing.Size(272, 23)
        Me.txUserName.TabIndex = 135
        Me.txUserName.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "使用者編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBankName
        '
        Me.lblBankName.Location = New System.Drawing.Point(16, 56)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(80, 24)
        Me.lblBankName.TabIndex = 136
        Me.lblBankName.Text = "使用者名稱"
        Me.lblBankName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txEndModuleID
        '
        Me.txEndModuleID.Location = New System.Drawing.Point(256, 88)
        Me.txEndModuleID.MaxLength = 10
        Me.txEndModuleID.Name = "txEndModuleID"
        Me.txEndModuleID.Size = New System.Drawing.Size(102, 23)
        Me.txEndModuleID.TabIndex = 140
        Me.txEndModuleID.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(224, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txBegModuleID
        '
        Me.txBegModuleID.Location = New System.Drawing.Point(104, 88)
        Me.txBegModuleID.MaxLength = 10
        Me.txBegModuleID.Name = "txBegModuleID"
        Me.txBegModuleID.Size = New System.Drawing.Size(104, 23)
        Me.txBegModuleID.TabIndex = 139
        Me.txBegModuleID.Text = ""
        '
        'txModuleName
        '
        Me.txModuleName.Location = New System.Drawing.Point(104, 120)
        Me.txModuleName.MaxLength = 30
        Me.txModuleName.Name = "txModuleName"
        Me.txModuleName.Size = New System.Drawing.Size(272, 23)
        Me.txModuleName.TabIndex = 141
        Me.txModuleName.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "模組代號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 142
        Me.Label5.Text = "模組名稱"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboEndUserID
        '
        Me.cboEndUserID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndUserID.Location = New System.Drawing.Point(356, 24)
        Me.cboEndUserID.Name = "cboEndUserID"
        Me.cboEndUserID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndUserID.TabIndex = 146
        Me.cboEndUserID.TabStop = False
        '
        'cboBegUserID
        '
        Me.cboBegUserID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegUserID.Location = New System.Drawing.Point(208, 24)
        Me.cboBegUserID.Name = "cboBegUserID"
        Me.cboBegUserID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegUserID.TabIndex = 145
        Me.cboBegUserID.TabStop = False
        '
        'cboEndModuleID
        '
        Me.cboEndModuleID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndModuleID.Location = New System.Drawing.Point(356, 88)
        Me.cboEndModuleID.Name = "cboEndModuleID"
        Me.cboEndModuleID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndModuleID.TabIndex = 148
        Me.cboEndModuleID.TabStop = False
        '
        'cboBegModuleID
        '
        Me.cboBegModuleID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegModuleID.Location = New System.Drawing.Point(208, 88)
        Me.cboBegModuleID.Name = "cboBegModuleID"
        Me.cboBegModuleID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegModuleID.TabIndex = 147
        Me.cboBegModuleID.TabStop = False
        '
        'frmSY130Query
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 227)
        Me.Name = "frmSY130Query"
        Me.Text = "使用者權限設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
