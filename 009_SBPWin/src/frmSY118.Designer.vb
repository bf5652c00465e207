Partial Class frmSY118
    Inherits WINBase.SingleFormBase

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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerAttribName As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents txSequenceNo As System.Windows.Forms.TextBox
    Friend WithEvents txModuleName As System.Windows.Forms.TextBox
    Friend WithEvents txModuleID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dModuleID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dModuleName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dSequenceNo As System.Windows.Forms.DataGridTextBoxColumn
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbCustomerAttribName = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.txSequenceNo = New System.Windows.Forms.TextBox
        Me.txModuleName = New System.Windows.Forms.TextBox
        Me.txModuleID = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dModuleID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dModuleName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dSequenceNo = New System.Windows.Forms.DataGridTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbCustomerAttribName)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.txSequenceNo)
        Me.GroupBox1.Controls.Add(Me.txModuleName)
        Me.GroupBox1.Controls.Add(Me.txModuleID)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 120)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本資料"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "模組名稱"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerAttribName
        '
        Me.lbCustomerAttribName.Location = New System.Drawing.Point(16, 80)
        Me.lbCustomerAttribName.Name = "lbCustomerAttribName"
        Me.lbCustomerAttribName.Size = New System.Drawing.Size(80, 23)
        Me.lbCustomerAttribName.TabIndex = 68
        Me.lbCustomerAttribName.Text = "排列順序"
        Me.lbCustomerAttribName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 32)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(80, 23)
        Me.lbCustomerID.TabIndex = 70
        Me.lbCustomerID.Text = "模組代號"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txSequenceNo
        '
        Me.txSequenceNo.Location = New System.Drawing.Point(96, 80)
        Me.txSequenceNo.MaxLength = 2
        Me.txSequenceNo.Name = "txSequenceNo"
        Me.txSequenceNo.Size = New System.Drawing.Size(448, 23)
        Me.txSequenceNo.TabIndex = 2
        Me.txSequenceNo.Text = ""
        '
        'txModuleName
        '
        Me.txModuleName.Location = New System.Drawing.Point(96, 56)
        Me.txModuleName.MaxLength = 30
        Me.txModuleName.Name = "txModuleName"
        Me.txModuleName.Size = New System.Drawing.Size(448, 23)
        Me.txModuleName.TabIndex = 1
        Me.txModuleName.Text = ""
        '
        'txModuleID
        '
        Me.txModuleID.Location = New System.Drawing.Point(96, 32)
        Me.txModuleID.MaxLength = 10
        Me.txModuleID.Name = "txModuleID"
        Me.txModuleID.Size = New System.Drawing.Size(123, 23)
        Me.txModuleID.TabIndex = 0
        Me.txModuleID.Text = ""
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
        Me.DataGrid1.CaptionText = "程式模組資料一覽表"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 176)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(560, 184)
        Me.DataGrid1.TabIndex = 16
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dModuleID, Me.dModuleName, Me.dSequenceNo})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "Modules"
        '
        'dModuleID
        '
        Me.dModuleID.Format = ""
        Me.dModuleID.FormatInfo = Nothing
        Me.dModuleID.HeaderText = "模組代號"
        Me.dModuleID.MappingName = "ModuleID"
        Me.dModuleID.NullText = ""
        Me.dModuleID.Width = 90
        '
        'dModuleName
        '
        Me.dModuleName.Format = ""
        Me.dModuleName.FormatInfo = Nothing
        Me.dModuleName.HeaderText = "模組名稱"
        Me.dModuleName.MappingName = "ModuleName"
        Me.dModuleName.NullText = ""
        Me.dModuleName.Width = 200
        '
        'dSequenceNo
        '
        Me.dSequenceNo.Format = ""
        Me.dSequenceNo.FormatInfo = Nothing
        Me.dSequenceNo.HeaderText = "排列順序"
        Me.dSequenceNo.MappingName = "SequenceNo"
        Me.dSequenceNo.NullText = ""
        Me.dSequenceNo.Width = 120
        '
        'frmSY118
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(594, 399)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmSY118"
        Me.Text = "程式模組維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
