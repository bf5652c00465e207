<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBank
    Inherits WINBase.SingleFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbChineseName As System.Windows.Forms.Label
    Friend WithEvents lbSalesManID As System.Windows.Forms.Label
    Friend WithEvents lbEnglishName As System.Windows.Forms.Label
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents txBankName As System.Windows.Forms.TextBox
    Friend WithEvents txBankAttribName As System.Windows.Forms.TextBox
    Friend WithEvents txBankID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dBankID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dBankAttribName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dBankName As System.Windows.Forms.DataGridTextBoxColumn

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txBankName = New System.Windows.Forms.TextBox
        Me.lbEnglishName = New System.Windows.Forms.Label
        Me.lbChineseName = New System.Windows.Forms.Label
        Me.lbSalesManID = New System.Windows.Forms.Label
        Me.txBankAttribName = New System.Windows.Forms.TextBox
        Me.txBankID = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dBankID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dBankAttribName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dBankName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txBankName)
        Me.GroupBox1.Controls.Add(Me.lbEnglishName)
        Me.GroupBox1.Controls.Add(Me.lbChineseName)
        Me.GroupBox1.Controls.Add(Me.lbSalesManID)
        Me.GroupBox1.Controls.Add(Me.txBankAttribName)
        Me.GroupBox1.Controls.Add(Me.txBankID)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 120)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本資料"
        '
        'txBankName
        '
        Me.txBankName.Location = New System.Drawing.Point(96, 80)
        Me.txBankName.MaxLength = 50
        Me.txBankName.Name = "txBankName"
        Me.txBankName.Size = New System.Drawing.Size(448, 23)
        Me.txBankName.TabIndex = 16
        Me.txBankName.Text = ""
        '
        'lbEnglishName
        '
        Me.lbEnglishName.Location = New System.Drawing.Point(16, 80)
        Me.lbEnglishName.Name = "lbEnglishName"
        Me.lbEnglishName.Size = New System.Drawing.Size(72, 23)
        Me.lbEnglishName.TabIndex = 23
        Me.lbEnglishName.Text = "銀行名稱"
        Me.lbEnglishName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbChineseName
        '
        Me.lbChineseName.Location = New System.Drawing.Point(16, 56)
        Me.lbChineseName.Name = "lbChineseName"
        Me.lbChineseName.Size = New System.Drawing.Size(72, 23)
        Me.lbChineseName.TabIndex = 22
        Me.lbChineseName.Text = "銀行簡稱"
        Me.lbChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSalesManID
        '
        Me.lbSalesManID.Location = New System.Drawing.Point(16, 32)
        Me.lbSalesManID.Name = "lbSalesManID"
        Me.lbSalesManID.Size = New System.Drawing.Size(80, 23)
        Me.lbSalesManID.TabIndex = 21
        Me.lbSalesManID.Text = "銀行編號"
        Me.lbSalesManID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txBankAttribName
        '
        Me.txBankAttribName.Location = New System.Drawing.Point(96, 56)
        Me.txBankAttribName.MaxLength = 50
        Me.txBankAttribName.Name = "txBankAttribName"
        Me.txBankAttribName.Size = New System.Drawing.Size(448, 23)
        Me.txBankAttribName.TabIndex = 15
        Me.txBankAttribName.Text = ""
        '
        'txBankID
        '
        Me.txBankID.Location = New System.Drawing.Point(96, 32)
        Me.txBankID.MaxLength = 8
        Me.txBankID.Name = "txBankID"
        Me.txBankID.Size = New System.Drawing.Size(123, 23)
        Me.txBankID.TabIndex = 14
        Me.txBankID.Text = ""
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(96, 32)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(140, 23)
        Me.cboID.TabIndex = 45
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionText = "銀行資料一覽表"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 176)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(560, 184)
        Me.DataGrid1.TabIndex = 43
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dBankID, Me.dBankAttribName, Me.dBankName})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "Bank"
        Me.DataGridTableStyle1.ReadOnly = True
        '
        'dBankID
        '
        Me.dBankID.Format = ""
        Me.dBankID.FormatInfo = Nothing
        Me.dBankID.HeaderText = "銀行編號"
        Me.dBankID.MappingName = "BankID"
        Me.dBankID.NullText = ""
        Me.dBankID.ReadOnly = True
        Me.dBankID.Width = 80
        '
        'dBankAttribName
        '
        Me.dBankAttribName.Format = ""
        Me.dBankAttribName.FormatInfo = Nothing
        Me.dBankAttribName.HeaderText = "銀行簡稱"
        Me.dBankAttribName.MappingName = "BankAttribName"
        Me.dBankAttribName.NullText = ""
        Me.dBankAttribName.ReadOnly = True
        Me.dBankAttribName.Width = 200
        '
        'dBankName
        '
        Me.dBankName.Format = ""
        Me.dBankName.FormatInfo = Nothing
        Me.dBankName.HeaderText = "銀行名稱"
        Me.dBankName.MappingName = "BankName"
        Me.dBankName.NullText = ""
        Me.dBankName.ReadOnly = True
        Me.dBankName.Width = 200
        '
        'frmBank
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(594, 399)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmBank"
        Me.Text = "銀行資料維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
