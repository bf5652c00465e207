Partial Class frmSY130
    Inherits WINBase.SingleFormBase

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Visual Basic 設計工具所需的 Component Designer 變數。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents txUserName As System.Windows.Forms.TextBox
    Friend WithEvents txUserID As System.Windows.Forms.TextBox
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dModuleID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dModuleName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dProgramName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dRunning As System.Windows.Forms.DataGridBoolColumn
    Friend WithEvents bnAllCancel As MyXPButton.MyXPButton
    Friend WithEvents bnAll As MyXPButton.MyXPButton
    Friend WithEvents bnInsertSingle As MyXPButton.MyXPButton
    Friend WithEvents bnInsertAll As MyXPButton.MyXPButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dModuleID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dModuleName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dProgramName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dRunning = New System.Windows.Forms.DataGridBoolColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.txUserName = New System.Windows.Forms.TextBox
        Me.txUserID = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.bnInsertSingle = New MyXPButton.MyXPButton
        Me.bnAllCancel = New MyXPButton.MyXPButton
        Me.bnAll = New MyXPButton.MyXPButton
        Me.bnInsertAll = New MyXPButton.MyXPButton
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionText = "使用者權限資料一覽表"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 160)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(560, 176)
        Me.DataGrid1.TabIndex = 2
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dModuleID, Me.dModuleName, Me.dProgramName, Me.dRunning})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "UserAuthority"
        '
        'dModuleID
        '
        Me.dModuleID.Format = ""
        Me.dModuleID.FormatInfo = Nothing
        Me.dModuleID.HeaderText = "模組編號"
        Me.dModuleID.MappingName = "ModuleID"
        Me.dModuleID.NullText = ""
        Me.dModuleID.ReadOnly = True
        Me.dModuleID.Width = 70
        '
        'dModuleName
        '
        Me.dModuleName.Format = ""
        Me.dModuleName.FormatInfo = Nothing
        Me.dModuleName.HeaderText = "模組名稱"
        Me.dModuleName.MappingName = "ModuleName"
        Me.dModuleName.NullText = ""
        Me.dModuleName.ReadOnly = True
        Me.dModuleName.Width = 180
        '
        'dProgramName
        '
        Me.dProgramName.Format = ""
        Me.dProgramName.FormatInfo = Nothing
        Me.dProgramName.HeaderText = "程式名稱"
        Me.dProgramName.MappingName = "ProgramName"
        Me.dProgramName.NullText = ""
        Me.dProgramName.ReadOnly = True
        Me.dProgramName.Width = 180
        '
        'dRunning
        '
        Me.dRunning.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.dRunning.AllowNull = False
        Me.dRunning.FalseValue = False
        Me.dRunning.HeaderText = "執行"
        Me.dRunning.MappingName = "Running"
        Me.dRunning.NullText = ""
        Me.dRunning.NullValue = "False"
        Me.dRunning.TrueValue = True
        Me.dRunning.Width = 60
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.txUserName)
        Me.GroupBox1.Controls.Add(Me.txUserID)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 104)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本資料"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "使用者名稱"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'txUserName
        '
        Me.txUserName.Location = New System.Drawing.Point(96, 64)
        Me.txUserName.MaxLength = 10
        Me.txUserName.Name = "txUserName"
        Me.txUserName.ReadOnly = True
        Me.txUserName.Size = New System.Drawing.Size(448, 23)
        Me.txUserName.TabIndex = 1
        Me.txUserName.Text = ""
        '
        'txUserID
        '
        Me.txUserID.Location = New System.Drawing.Point(96, 32)
        Me.txUserID.MaxLength = 10
        Me.txUserID.Name = "txUserID"
        Me.txUserID.ReadOnly = True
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
        'bnInsertSingle
        '
        Me.bnInsertSingle.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnInsertSingle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnInsertSingle.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnInsertSingle.BtnStyle = MyXPButton.emunType.XPStyle.NoBorderToolBar
        Me.bnInsertSingle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnInsertSingle.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnInsertSingle.Location = New System.Drawing.Point(304, 344)
        Me.bnInsertSingle.Name = "bnInsertSingle"
        Me.bnInsertSingle.Size = New System.Drawing.Size(112, 26)
        Me.bnInsertSingle.TabIndex = 106
        Me.bnInsertSingle.Text = "匯入單一模組程式"
        '
        'bnAllCancel
        '
        Me.bnAllCancel.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnAllCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnAllCancel.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnAllCancel.BtnStyle = MyXPButton.emunType.XPStyle.NoBorderToolBar
        Me.bnAllCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnAllCancel.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnAllCancel.Location = New System.Drawing.Point(96, 344)
        Me.bnAllCancel.Name = "bnAllCancel"
        Me.bnAllCancel.Size = New System.Drawing.Size(96, 26)
        Me.bnAllCancel.TabIndex = 107
        Me.bnAllCancel.Text = "全部不選(&D)"
        '
        'bnAll
        '
        Me.bnAll.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnAll.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnAll.BtnStyle = MyXPButton.emunType.XPStyle.NoBorderToolBar
        Me.bnAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnAll.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnAll.Location = New System.Drawing.Point(16, 344)
        Me.bnAll.Name = "bnAll"
        Me.bnAll.Size = New System.Drawing.Size(80, 26)
        Me.bnAll.TabIndex = 108
        Me.bnAll.Text = "全選(&S)"
        '
        'bnInsertAll
        '
        Me.bnInsertAll.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnInsertAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnInsertAll.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnInsertAll.BtnStyle = MyXPButton.emunType.XPStyle.NoBorderToolBar
        Me.bnInsertAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnInsertAll.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnInsertAll.Location = New System.Drawing.Point(192, 344)
        Me.bnInsertAll.Name = "bnInsertAll"
        Me.bnInsertAll.Size = New System.Drawing.Size(112, 26)
        Me.bnInsertAll.TabIndex = 109
        Me.bnInsertAll.Text = "匯入所有模組程式"
        '
        'frmSY130
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(594, 399)
        Me.Controls.Add(Me.bnInsertAll)
        Me.Controls.Add(Me.bnAll)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.bnInsertSingle)
        Me.Controls.Add(Me.bnAllCancel)
        Me.Name = "frmSY130"
        Me.Text = "使用者權限設定"
        Me.Controls.SetChildIndex(Me.bnAllCancel, 0)
        Me.Controls.SetChildIndex(Me.bnInsertSingle, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.Controls.SetChildIndex(Me.bnAll, 0)
        Me.Controls.SetChildIndex(Me.bnInsertAll, 0)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
