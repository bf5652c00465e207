Imports WINBase

Partial Class frmAD100Dlg
    Inherits PrintFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndProductID = New System.Windows.Forms.TextBox
        Me.txBegProductID = New System.Windows.Forms.TextBox
        Me.cboEndProductID = New System.Windows.Forms.ComboBox
        Me.cboBegProductID = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndProductID)
        Me.GroupBox1.Controls.Add(Me.txBegProductID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.cboEndProductID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.cboBegProductID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 112)
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(320, 136)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(232, 136)
        Me.bnOK.Name = "bnOK"
        '
        'txEndProductID
        '
        Me.txEndProductID.Location = New System.Drawing.Point(240, 64)
        Me.txEndProductID.MaxLength = 20
        Me.txEndProductID.Name = "txEndProductID"
        Me.txEndProductID.Size = New System.Drawing.Size(102, 23)
        Me.txEndProductID.TabIndex = 175
        Me.txEndProductID.Text = ""
        '
        'txBegProductID
        '
        Me.txBegProductID.Location = New System.Drawing.Point(88, 64)
        Me.txBegProductID.MaxLength = 20
        Me.txBegProductID.Name = "txBegProductID"
        Me.txBegProductID.Size = New System.Drawing.Size(102, 23)
        Me.txBegProductID.TabIndex = 174
        Me.txBegProductID.Text = ""
        '
        'cboEndProductID
        '
        Me.cboEndProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndProductID.Location = New System.Drawing.Point(342, 64)
        Me.cboEndProductID.Name = "cboEndProductID"
        Me.cboEndProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndProductID.TabIndex = 178
        Me.cboEndProductID.TabStop = False
        '
        'cboBegProductID
        '
        Me.cboBegProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegProductID.Location = New System.Drawing.Point(189, 64)
        Me.cboBegProductID.Name = "cboBegProductID"
        Me.cboBegProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegProductID.TabIndex = 177
        Me.cboBegProductID.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 176
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(88, 32)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 173
        Me.txEndDate.Text = ""
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 64)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 172
        Me.lbDeliveryID.Text = "品名編號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(16, 32)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDate.TabIndex = 171
        Me.lblDate.Text = "截止日期"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(88, 32)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 179
        Me.dtEndDate.TabStop = False
        '
        'frmAD100Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(418, 171)
        Me.Name = "frmAD100Dlg"
        Me.Text = "盤點表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txEndProductID As System.Windows.Forms.TextBox
    Friend WithEvents txBegProductID As System.Windows.Forms.TextBox
    Friend WithEvents cboEndProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegProductID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
End Class
