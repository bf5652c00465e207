Partial Class frmSY110
    Inherits WINBase.SingleFormBase

    '窗體覆寫 Dispose 以清除元件清單。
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txPasswordCode As System.Windows.Forms.TextBox
    Friend WithEvents txUserName As System.Windows.Forms.TextBox
    Friend WithEvents txUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerAttribName As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dUserID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dUserName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents butFindNo As ucFindNo
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butFindNo = New ucFindNo
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbCustomerAttribName = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.txPasswordCode = New System.Windows.Forms.TextBox
        Me.txUserName = New System.Windows.Forms.TextBox
        Me.txUserID = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dUserID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dUserName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butFindNo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbCustomerAttribName)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.txPasswordCode)
        Me.GroupBox1.Controls.Add(Me.txUserName)
        Me.GroupBox1.Controls.Add(Me.txUserID)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 120)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本資料"
        '
        'butFindNo
        '
        Me.butFindNo.Location = New System.Drawing.Point(240, 32)
        Me.butFindNo.Name = "butFindNo"
        Me.butFindNo.Size = New System.Drawing.Size(18, 18)
        Me.butFindNo.TabIndex = 106
        Me.butFindNo.Tooltip = "搜尋號碼"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "使用者名稱"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerAttribName
        '
        Me.lbCustomerAttribName.Location = New System.Drawing.Point(16, 80)
        Me.lbCustomerAttribName.Name = "lbCustomerAttribName"
        Me.lbCustomerAttribName.Size = New System.Drawing.Size(80, 23)
        Me.lbCustomerAttribName.TabIndex = 68
        Me.lbCustomerAttribName.Text = "使用者密碼"
        Me.lbCustomerAttribName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 32)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(80, 23)
        Me.lbCustomerID.TabIndex = 70
        Me.lbCustomerID.Text = "使用者編號"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txPasswordCode
        '
        Me.txPasswordCode.Location = New System.Drawing.Point(96, 80)
        Me.txPasswordCode.MaxLength = 10
        Me.txPasswordCode.Name = "txPasswordCode"
        Me.txPasswordCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txPasswordCode.Size = New System.Drawing.Size(448, 23)
        Me.txPasswordCode.TabIndex = 2
        Me.txPasswordCode.Text = ""
        '
        'txUserName
        '
        Me.txUserName.Location = New System.Drawing.Point(96, 56)
        Me.txUserName.MaxLength = 20
        Me.txUserName.Name = "txUserName"
        Me.txUserName.Size = New System.Drawing.Size(448, 23)
        Me.txUserName.TabIndex = 1
        Me.txUserName.Text = ""
        '
        'txUserID
        '
        Me.txUserID.Location = New System.Drawing.Point(96, 32)
        Me.txUserID.MaxLength = 10
        Me.txUserID.Name = "txUserID"
        Me.txUserID.Size = New System.Drawing.Size(123, 23)
        Me.txUserID.TabIndex = 0
        Me.txUserID.Text = ""
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(96, 32)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(140, 23)
        Me.cboID.TabIndex = 105
        Me.cboID.TabStop = False
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionText = "使用者資料一覽表"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 176)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(560, 184)
        Me.DataGrid1.TabIndex = 3
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dUserID, Me.dUserName})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "Users"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'dUserID
        '
        Me.dUserID.Format = ""
        Me.dUserID.FormatInfo = Nothing
        Me.dUserID.HeaderText = "使用者編號"
        Me.dUserID.MappingName = "UserID"
        Me.dUserID.NullText = ""
        Me.dUserID.ReadOnly = True
        Me.dUserID.Width = 150
        '
        'dUserName
        '
        Me.dUserName.Format = ""
        Me.dUserName.FormatInfo = Nothing
        Me.dUserName.HeaderText = "使用者名稱"
        Me.dUserName.MappingName = "UserName"
        Me.dUserName.NullText = ""
        Me.dUserName.ReadOnly = True
        Me.dUserName.Width = 250
        '
        'frmSY110
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(594, 399)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmSY110"
        Me.Text = "使用者資料維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
