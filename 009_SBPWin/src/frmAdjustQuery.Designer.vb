Partial Class frmAdjustQuery
    Inherits WinBase.QueryFormBase

    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents txEndAdjustNo As System.Windows.Forms.TextBox
    Friend WithEvents txBegAdjustNo As System.Windows.Forms.TextBox
    Friend WithEvents cboEndAdjustNo As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegAdjustNo As System.Windows.Forms.ComboBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboEndAdjustNo = New System.Windows.Forms.ComboBox
        Me.cboBegAdjustNo = New System.Windows.Forms.ComboBox
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.txEndAdjustNo = New System.Windows.Forms.TextBox
        Me.txBegAdjustNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndAdjustNo)
        Me.GroupBox1.Controls.Add(Me.txBegAdjustNo)
        Me.GroupBox1.Controls.Add(Me.cboEndAdjustNo)
        Me.GroupBox1.Controls.Add(Me.cboBegAdjustNo)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 112)
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 136)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 136)
        Me.bnCancel.Name = "bnCancel"
        '
        'cboEndAdjustNo
        '
        Me.cboEndAdjustNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndAdjustNo.Location = New System.Drawing.Point(356, 64)
        Me.cboEndAdjustNo.Name = "cboEndAdjustNo"
        Me.cboEndAdjustNo.Size = New System.Drawing.Size(20, 23)
        Me.cboEndAdjustNo.TabIndex = 126
        Me.cboEndAdjustNo.TabStop = False
        '
        'cboBegAdjustNo
        '
        Me.cboBegAdjustNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegAdjustNo.Location = New System.Drawing.Point(204, 64)
        Me.cboBegAdjustNo.Name = "cboBegAdjustNo"
        Me.cboBegAdjustNo.Size = New System.Drawing.Size(20, 23)
        Me.cboBegAdjustNo.TabIndex = 125
        Me.cboBegAdjustNo.TabStop = False
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(256, 32)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 116
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(104, 32)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDate.TabIndex = 115
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(256, 32)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 124
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(104, 32)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 123
        Me.dtBegDate.TabStop = False
        '
        'txEndAdjustNo
        '
        Me.txEndAdjustNo.Location = New System.Drawing.Point(256, 64)
        Me.txEndAdjustNo.MaxLength = 10
        Me.txEndAdjustNo.Name = "txEndAdjustNo"
        Me.txEndAdjustNo.Size = New System.Drawing.Size(102, 23)
        Me.txEndAdjustNo.TabIndex = 118
        Me.txEndAdjustNo.Text = ""
        '
        'txBegAdjustNo
        '
        Me.txBegAdjustNo.Location = New System.Drawing.Point(104, 64)
        Me.txBegAdjustNo.MaxLength = 10
        Me.txBegAdjustNo.Name = "txBegAdjustNo"
        Me.txBegAdjustNo.Size = New System.Drawing.Size(102, 23)
        Me.txBegAdjustNo.TabIndex = 117
        Me.txBegAdjustNo.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(224, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(24, 32)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(72, 24)
        Me.lblPurchaseDate.TabIndex = 120
        Me.lblPurchaseDate.Text = "盤點截止日"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(24, 64)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(72, 24)
        Me.lbDeliveryID.TabIndex = 119
        Me.lbDeliveryID.Text = "盤點表編號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAdjustQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 171)
        Me.Name = "frmAdjustQuery"
        Me.Text = "盤點處理"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
