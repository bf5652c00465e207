Partial Class frmCostProcess
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()

        'Windows Form 設計工具需要這個呼叫。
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

    'Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txEndProductID As System.Windows.Forms.TextBox
    Friend WithEvents txBegProductID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCostType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nYearBeg As System.Windows.Forms.NumericUpDown
    Friend WithEvents nMonthBeg As System.Windows.Forms.NumericUpDown
    Friend WithEvents nMonthEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents nYearEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboEndProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegProductID As System.Windows.Forms.ComboBox
    Friend WithEvents lblMSG As AxThreed.AxSSPanel


    'Windows Form 設計工具需要下列這個程序。
    'Windows Form 設計工具可以使用它來修改這個程序。
    '請不要使用程式碼編輯器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCostProcess))
        Me.txEndProductID = New System.Windows.Forms.TextBox
        Me.txBegProductID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboCostType = New System.Windows.Forms.ComboBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.nYearBeg = New System.Windows.Forms.NumericUpDown
        Me.nMonthBeg = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.nMonthEnd = New System.Windows.Forms.NumericUpDown
        Me.nYearEnd = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboEndProductID = New System.Windows.Forms.ComboBox
        Me.cboBegProductID = New System.Windows.Forms.ComboBox
        Me.lblMSG = New AxThreed.AxSSPanel
        Me.GroupBox1.SuspendLayout()
        CType(Me.nYearBeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMonthBeg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nMonthEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nYearEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMSG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txBegProductID)
        Me.GroupBox1.Controls.Add(Me.txEndProductID)
        Me.GroupBox1.Controls.Add(Me.cboEndProductID)
        Me.GroupBox1.Controls.Add(Me.cboBegProductID)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cboCostType)
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nYearBeg)
        Me.GroupBox1.Controls.Add(Me.nMonthBeg)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nMonthEnd)
        Me.GroupBox1.Controls.Add(Me.nYearEnd)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.lblMSG)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 240)
        Me.GroupBox1.Text = "設定計算條件"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(248, 264)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.TabIndex = 7
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(336, 264)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.TabIndex = 8
        '
        'txEndProductID
        '
        Me.txEndProductID.Location = New System.Drawing.Point(240, 112)
        Me.txEndProductID.MaxLength = 20
        Me.txEndProductID.Name = "txEndProductID"
        Me.txEndProductID.Size = New System.Drawing.Size(104, 23)
        Me.txEndProductID.TabIndex = 5
        Me.txEndProductID.Text = ""
        '
        'txBegProductID
        '
        Me.txBegProductID.Location = New System.Drawing.Point(88, 112)
        Me.txBegProductID.MaxLength = 20
        Me.txBegProductID.Name = "txBegProductID"
        Me.txBegProductID.Size = New System.Drawing.Size(102, 23)
        Me.txBegProductID.TabIndex = 4
        Me.txBegProductID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte), True)
        Me.Label1.Location = New System.Drawing.Point(128, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "│"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(24, 112)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 106
        Me.lbDeliveryID.Text = "品名編號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "計算方式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCostType
        '
        Me.cboCostType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCostType.Items.AddRange(New Object() {"月加權", "年加權"})
        Me.cboCostType.Location = New System.Drawing.Point(88, 144)
        Me.cboCostType.Name = "cboCostType"
        Me.cboCostType.Size = New System.Drawing.Size(120, 21)
        Me.cboCostType.TabIndex = 6
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(24, 200)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(352, 16)
        Me.ProgressBar1.TabIndex = 118
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(208, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 24)
        Me.Label7.TabIndex = 121
        Me.Label7.Text = "年"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nYearBeg
        '
        Me.nYearBeg.Location = New System.Drawing.Point(88, 32)
        Me.nYearBeg.Maximum = New Decimal(New Integer() {2078, 0, 0, 0})
        Me.nYearBeg.Minimum = New Decimal(New Integer() {1990, 0, 0, 0})
        Me.nYearBeg.Name = "nYearBeg"
        Me.nYearBeg.TabIndex = 0
        Me.nYearBeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nYearBeg.Value = New Decimal(New Integer() {1990, 0, 0, 0})
        '
        'nMonthBeg
        '
        Me.nMonthBeg.Location = New System.Drawing.Point(240, 32)
        Me.nMonthBeg.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nMonthBeg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nMonthBeg.Name = "nMonthBeg"
        Me.nMonthBeg.Size = New System.Drawing.Size(96, 23)
        Me.nMonthBeg.TabIndex = 1
        Me.nMonthBeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nMonthBeg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(336, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 24)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "月"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(24, 32)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDate.TabIndex = 125
        Me.lblDate.Text = "計算日期"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(336, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 24)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "月"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nMonthEnd
        '
        Me.nMonthEnd.Location = New System.Drawing.Point(240, 80)
        Me.nMonthEnd.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nMonthEnd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nMonthEnd.Name = "nMonthEnd"
        Me.nMonthEnd.Size = New System.Drawing.Size(96, 23)
        Me.nMonthEnd.TabIndex = 3
        Me.nMonthEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nMonthEnd.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'nYearEnd
        '
        Me.nYearEnd.Location = New System.Drawing.Point(88, 80)
        Me.nYearEnd.Maximum = New Decimal(New Integer() {2078, 0, 0, 0})
        Me.nYearEnd.Minimum = New Decimal(New Integer() {1990, 0, 0, 0})
        Me.nYearEnd.Name = "nYearEnd"
        Me.nYearEnd.TabIndex = 2
        Me.nYearEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nYearEnd.Value = New Decimal(New Integer() {1990, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(208, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 24)
        Me.Label10.TabIndex = 126
        Me.Label10.Text = "年"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboEndProductID
        '
        Me.cboEndProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndProductID.Location = New System.Drawing.Point(344, 112)
        Me.cboEndProductID.Name = "cboEndProductID"
        Me.cboEndProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndProductID.TabIndex = 133
        Me.cboEndProductID.TabStop = False
        '
        'cboBegProductID
        '
        Me.cboBegProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegProductID.Location = New System.Drawing.Point(188, 112)
        Me.cboBegProductID.Name = "cboBegProductID"
        Me.cboBegProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegProductID.TabIndex = 132
        Me.cboBegProductID.TabStop = False
        '
        'lblMSG
        '
        Me.lblMSG.ContainingControl = Me
        Me.lblMSG.Location = New System.Drawing.Point(27, 176)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.OcxState = CType(resources.GetObject("lblMSG.OcxState"), System.Windows.Forms.AxHost.State)
        Me.lblMSG.Size = New System.Drawing.Size(352, 24)
        Me.lblMSG.TabIndex = 134
        '
        'frmCostProcess
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 303)
        Me.Name = "frmCostProcess"
        Me.Text = "成本計算處理作業"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nYearBeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMonthBeg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nMonthEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nYearEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMSG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
