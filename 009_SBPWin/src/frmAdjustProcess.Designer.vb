<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdjustProcess
    Inherits WINBase.SingleFormBase

    'Component 覆寫 Dispose 以清除元件清單。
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

    '請勿刪除或移動下列的程序
    '它是 Windows Form 設計工具所需的
    '請使用 Windows Form 設計工具進行修改
    '請不要使用程式碼編輯器進行修改
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents txAdjustNo As System.Windows.Forms.TextBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lblDeliveryDate As System.Windows.Forms.Label
    Friend WithEvents txAdjustDate As System.Windows.Forms.TextBox
    Friend WithEvents bnUpdateFinalQTY As MyXPButton.MyXPButton
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents dProductID As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dProductName As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dFinalQTY As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dAdjustQTY As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dNotes As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dtAdjustDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents butSetAdjustQTY As MyXPButton.MyXPButton
    Friend WithEvents butShift As MyXPButton.MyXPButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txAdjustDate = New System.Windows.Forms.TextBox
        Me.dtAdjustDate = New System.Windows.Forms.DateTimePicker
        Me.lblDeliveryDate = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.txAdjustNo = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.dProductID = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dProductName = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dFinalQTY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dAdjustQTY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.dNotes = New System.Windows.Forms.DataGridTextBoxColumn
        Me.bnUpdateFinalQTY = New MyXPButton.MyXPButton
        Me.butSetAdjustQTY = New MyXPButton.MyXPButton
        Me.butShift = New MyXPButton.MyXPButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txAdjustDate)
        Me.GroupBox1.Controls.Add(Me.dtAdjustDate)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.txNotes)
        Me.GroupBox1.Controls.Add(Me.txAdjustNo)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 48)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'txAdjustDate
        '
        Me.txAdjustDate.Enabled = False
        Me.txAdjustDate.Location = New System.Drawing.Point(80, 16)
        Me.txAdjustDate.MaxLength = 10
        Me.txAdjustDate.Name = "txAdjustDate"
        Me.txAdjustDate.Size = New System.Drawing.Size(127, 23)
        Me.txAdjustDate.TabIndex = 109
        Me.txAdjustDate.Text = ""
        '
        'dtAdjustDate
        '
        Me.dtAdjustDate.Location = New System.Drawing.Point(80, 16)
        Me.dtAdjustDate.Name = "dtAdjustDate"
        Me.dtAdjustDate.Size = New System.Drawing.Size(120, 23)
        Me.dtAdjustDate.TabIndex = 108
        Me.dtAdjustDate.TabStop = False
        '
        'lblDeliveryDate
        '
        Me.lblDeliveryDate.Location = New System.Drawing.Point(16, 16)
        Me.lblDeliveryDate.Name = "lblDeliveryDate"
        Me.lblDeliveryDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryDate.TabIndex = 107
        Me.lblDeliveryDate.Text = "截止日期"
        Me.lblDeliveryDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 23)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "備  　 註"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(232, 16)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(80, 23)
        Me.lbCustomerID.TabIndex = 70
        Me.lbCustomerID.Text = "盤點表編號"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txNotes
        '
        Me.txNotes.Location = New System.Drawing.Point(80, 56)
        Me.txNotes.MaxLength = 10
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(456, 23)
        Me.txNotes.TabIndex = 1
        Me.txNotes.Text = ""
        '
        'txAdjustNo
        '
        Me.txAdjustNo.Enabled = False
        Me.txAdjustNo.Location = New System.Drawing.Point(312, 16)
        Me.txAdjustNo.MaxLength = 10
        Me.txAdjustNo.Name = "txAdjustNo"
        Me.txAdjustNo.Size = New System.Drawing.Size(123, 23)
        Me.txAdjustNo.TabIndex = 0
        Me.txAdjustNo.Text = ""
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(312, 16)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(140, 23)
        Me.cboID.TabIndex = 105
        Me.cboID.TabStop = False
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.LightGray
        Me.DataGrid1.CaptionText = "盤點表資料"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 96)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(576, 264)
        Me.DataGrid1.TabIndex = 17
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.dProductID, Me.dProductName, Me.dFinalQTY, Me.dAdjustQTY, Me.dNotes})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = "AdjustDetail"
        '
        'dProductID
        '
        Me.dProductID.Format = ""
        Me.dProductID.FormatInfo = Nothing
        Me.dProductID.HeaderText = "品名編號"
        Me.dProductID.MappingName = "ProductID"
        Me.dProductID.NullText = ""
        Me.dProductID.ReadOnly = True
        Me.dProductID.Width = 105
        '
        'dProductName
        '
        Me.dProductName.Format = ""
        Me.dProductName.FormatInfo = Nothing
        Me.dProductName.HeaderText = "品名規格"
        Me.dProductName.MappingName = "ProductName"
        Me.dProductName.NullText = ""
        Me.dProductName.ReadOnly = True
        Me.dProductName.Width = 180
        '
        'dFinalQTY
        '
        Me.dFinalQTY.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dFinalQTY.Format = "#,##0.00"
        Me.dFinalQTY.FormatInfo = Nothing
        Me.dFinalQTY.HeaderText = "期末數量"
        Me.dFinalQTY.MappingName = "FinalQTY"
        Me.dFinalQTY.NullText = ""
        Me.dFinalQTY.ReadOnly = True
        Me.dFinalQTY.Width = 75
        '
        'dAdjustQTY
        '
        Me.dAdjustQTY.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.dAdjustQTY.Format = "#,##0.00"
        Me.dAdjustQTY.FormatInfo = Nothing
        Me.dAdjustQTY.HeaderText = "盤點數量"
        Me.dAdjustQTY.MappingName = "AdjustQTY"
        Me.dAdjustQTY.NullText = ""
        Me.dAdjustQTY.Width = 75
        '
        'dNotes
        '
        Me.dNotes.Format = ""
        Me.dNotes.FormatInfo = Nothing
        Me.dNotes.HeaderText = "備註"
        Me.dNotes.MappingName = "Notes"
        Me.dNotes.NullText = ""
        Me.dNotes.Width = 75
        '
        'bnUpdateFinalQTY
        '
        Me.bnUpdateFinalQTY.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnUpdateFinalQTY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnUpdateFinalQTY.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnUpdateFinalQTY.BtnStyle = MyXPButton.emunType.XPStyle.OfficeXP
        Me.bnUpdateFinalQTY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnUpdateFinalQTY.Enabled = False
        Me.bnUpdateFinalQTY.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnUpdateFinalQTY.Location = New System.Drawing.Point(8, 368)
        Me.bnUpdateFinalQTY.Name = "bnUpdateFinalQTY"
        Me.bnUpdateFinalQTY.Size = New System.Drawing.Size(104, 26)
        Me.bnUpdateFinalQTY.TabIndex = 110
        Me.bnUpdateFinalQTY.Text = "更新期末數量"
        Me.ToolTip1.SetToolTip(Me.bnUpdateFinalQTY, "更新期末數量")
        '
        'butSetAdjustQTY
        '
        Me.butSetAdjustQTY.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butSetAdjustQTY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSetAdjustQTY.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butSetAdjustQTY.BtnStyle = MyXPButton.emunType.XPStyle.OfficeXP
        Me.butSetAdjustQTY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butSetAdjustQTY.Enabled = False
        Me.butSetAdjustQTY.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.butSetAdjustQTY.Location = New System.Drawing.Point(112, 368)
        Me.butSetAdjustQTY.Name = "butSetAdjustQTY"
        Me.butSetAdjustQTY.Size = New System.Drawing.Size(120, 26)
        Me.butSetAdjustQTY.TabIndex = 111
        Me.butSetAdjustQTY.Text = "盤點數量=期末數量"
        Me.ToolTip1.SetToolTip(Me.butSetAdjustQTY, "讓盤點數量=期末數量")
        '
        'butShift
        '
        Me.butShift.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butShift.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butShift.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butShift.BtnStyle = MyXPButton.emunType.XPStyle.OfficeXP
        Me.butShift.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butShift.Enabled = False
        Me.butShift.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.butShift.Location = New System.Drawing.Point(232, 368)
        Me.butShift.Name = "butShift"
        Me.butShift.Size = New System.Drawing.Size(104, 26)
        Me.butShift.TabIndex = 112
        Me.butShift.Text = "結轉盤盈盤虧"
        Me.ToolTip1.SetToolTip(Me.butShift, "結轉盤盈盤虧單至盤點單檔")
        '
        'frmAdjustProcess
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(594, 423)
        Me.Controls.Add(Me.butShift)
        Me.Controls.Add(Me.butSetAdjustQTY)
        Me.Controls.Add(Me.bnUpdateFinalQTY)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmAdjustProcess"
        Me.Text = "盤點處理作業"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.DataGrid1, 0)
        Me.Controls.SetChildIndex(Me.bnUpdateFinalQTY, 0)
        Me.Controls.SetChildIndex(Me.butSetAdjustQTY, 0)
        Me.Controls.SetChildIndex(Me.butShift, 0)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
