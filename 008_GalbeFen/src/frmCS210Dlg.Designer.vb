<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCS210Dlg
    Inherits WINBase.PrintFormBase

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
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents cboCostType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txEndProductID As System.Windows.Forms.TextBox
    Friend WithEvents txBegProductID As System.Windows.Forms.TextBox
    Friend WithEvents cboEndProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegProductID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkBox As System.Windows.Forms.CheckBox

    'Windows Form 設計工具所需的程序
    Private components As System.ComponentModel.IContainer

    '注意: 以下程序為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lbDeliveryID = New System.Windows.Forms.Label()
        Me.txEndDate = New System.Windows.Forms.TextBox()
        Me.cboCostType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txEndProductID = New System.Windows.Forms.TextBox()
        Me.txBegProductID = New System.Windows.Forms.TextBox()
        Me.cboEndProductID = New System.Windows.Forms.ComboBox()
        Me.cboBegProductID = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.chkBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(352, 184)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(264, 184)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkBox)
        Me.GroupBox1.Controls.Add(Me.txEndProductID)
        Me.GroupBox1.Controls.Add(Me.txBegProductID)
        Me.GroupBox1.Controls.Add(Me.cboEndProductID)
        Me.GroupBox1.Controls.Add(Me.cboBegProductID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboCostType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 160)
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(24, 32)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDate.TabIndex = 126
        Me.lblDate.Text = "截止日期"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(24, 64)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 129
        Me.lbDeliveryID.Text = "品名編號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(88, 32)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 131
        Me.txEndDate.Text = ""
        '
        'cboCostType
        '
        Me.cboCostType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCostType.Items.AddRange(New Object() {"月加權", "年加權"})
        Me.cboCostType.Location = New System.Drawing.Point(88, 96)
        Me.cboCostType.Name = "cboCostType"
        Me.cboCostType.Size = New System.Drawing.Size(121, 21)
        Me.cboCostType.TabIndex = 132
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "計價方式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndProductID
        '
        Me.txEndProductID.Location = New System.Drawing.Point(240, 64)
        Me.txEndProductID.MaxLength = 20
        Me.txEndProductID.Name = "txEndProductID"
        Me.txEndProductID.Size = New System.Drawing.Size(102, 23)
        Me.txEndProductID.TabIndex = 135
        Me.txEndProductID.Text = ""
        '
        'txBegProductID
        '
        Me.txBegProductID.Location = New System.Drawing.Point(88, 64)
        Me.txBegProductID.MaxLength = 20
        Me.txBegProductID.Name = "txBegProductID"
        Me.txBegProductID.Size = New System.Drawing.Size(102, 23)
        Me.txBegProductID.TabIndex = 134
        Me.txBegProductID.Text = ""
        '
        'cboEndProductID
        '
        Me.cboEndProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndProductID.Location = New System.Drawing.Point(342, 64)
        Me.cboEndProductID.Name = "cboEndProductID"
        Me.cboEndProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndProductID.TabIndex = 138
        Me.cboEndProductID.TabStop = False
        '
        'cboBegProductID
        '
        Me.cboBegProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegProductID.Location = New System.Drawing.Point(188, 64)
        Me.cboBegProductID.Name = "cboBegProductID"
        Me.cboBegProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegProductID.TabIndex = 137
        Me.cboBegProductID.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 136
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(88, 32)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 170
        Me.dtEndDate.TabStop = False
        '
        'chkBox
        '
        Me.chkBox.Checked = True
        Me.chkBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBox.Location = New System.Drawing.Point(24, 128)
        Me.chkBox.Name = "chkBox"
        Me.chkBox.Size = New System.Drawing.Size(176, 24)
        Me.chkBox.TabIndex = 171
        Me.chkBox.Text = "數量金額為零者不列印"
        '
        'frmCS210Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(450, 219)
        Me.Name = "frmCS210Dlg"
        Me.Text = "期末存貨明細表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
