Partial Class frmPurchaseAdjustQuery
    Inherits WINBase.QueryFormBase

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txEndPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents txBegPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboEndPurchaseAdjustID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegPurchaseAdjustID As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndPurchaseID = New System.Windows.Forms.TextBox
        Me.txBegPurchaseID = New System.Windows.Forms.TextBox
        Me.cboEndPurchaseAdjustID = New System.Windows.Forms.ComboBox
        Me.cboBegPurchaseAdjustID = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.cboEndPurchaseAdjustID)
        Me.GroupBox1.Controls.Add(Me.cboBegPurchaseAdjustID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 104)
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 128)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 128)
        Me.bnCancel.Name = "bnCancel"
        '
        'txEndPurchaseID
        '
        Me.txEndPurchaseID.Location = New System.Drawing.Point(240, 56)
        Me.txEndPurchaseID.MaxLength = 10
        Me.txEndPurchaseID.Name = "txEndPurchaseID"
        Me.txEndPurchaseID.Size = New System.Drawing.Size(102, 23)
        Me.txEndPurchaseID.TabIndex = 145
        Me.txEndPurchaseID.Text = ""
        '
        'txBegPurchaseID
        '
        Me.txBegPurchaseID.Location = New System.Drawing.Point(88, 56)
        Me.txBegPurchaseID.MaxLength = 10
        Me.txBegPurchaseID.Name = "txBegPurchaseID"
        Me.txBegPurchaseID.Size = New System.Drawing.Size(102, 23)
        Me.txBegPurchaseID.TabIndex = 144
        Me.txBegPurchaseID.Text = ""
        '
        'cboEndPurchaseAdjustID
        '
        Me.cboEndPurchaseAdjustID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndPurchaseAdjustID.Location = New System.Drawing.Point(340, 56)
        Me.cboEndPurchaseAdjustID.Name = "cboEndPurchaseAdjustID"
        Me.cboEndPurchaseAdjustID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndPurchaseAdjustID.TabIndex = 148
        Me.cboEndPurchaseAdjustID.TabStop = False
        '
        'cboBegPurchaseAdjustID
        '
        Me.cboBegPurchaseAdjustID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegPurchaseAdjustID.Location = New System.Drawing.Point(188, 56)
        Me.cboBegPurchaseAdjustID.Name = "cboBegPurchaseAdjustID"
        Me.cboBegPurchaseAdjustID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegPurchaseAdjustID.TabIndex = 147
        Me.cboBegPurchaseAdjustID.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(104, 23)
        Me.txEndDate.TabIndex = 138
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(104, 23)
        Me.txBegDate.TabIndex = 137
        Me.txBegDate.Text = ""
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 24)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 140
        Me.lblPurchaseDate.Text = "盤點日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 56)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 139
        Me.lbDeliveryID.Text = "盤點單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 143
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 142
        '
        'frmPurchaseAdjustQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 163)
        Me.Name = "frmPurchaseAdjustQuery"
        Me.Text = "盤點檔"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
