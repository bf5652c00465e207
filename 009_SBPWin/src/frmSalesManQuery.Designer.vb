<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalesManQuery
    Inherits WINBase.QueryFormBase
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbSalesManID As System.Windows.Forms.Label
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txChineseName As System.Windows.Forms.TextBox
    Friend WithEvents cboEndSalesManID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegSalesManID As System.Windows.Forms.ComboBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents lbChineseName As System.Windows.Forms.Label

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
        Me.lbChineseName = New System.Windows.Forms.Label
        Me.lbSalesManID = New System.Windows.Forms.Label
        Me.txChineseName = New System.Windows.Forms.TextBox
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboEndSalesManID = New System.Windows.Forms.ComboBox
        Me.cboBegSalesManID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 136)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 136)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.cboEndSalesManID)
        Me.GroupBox1.Controls.Add(Me.cboBegSalesManID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbChineseName)
        Me.GroupBox1.Controls.Add(Me.lbSalesManID)
        Me.GroupBox1.Controls.Add(Me.txChineseName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 112)

        '
        'lbChineseName
        '
        Me.lbChineseName.Location = New System.Drawing.Point(24, 64)
        Me.lbChineseName.Name = "lbChineseName"
        Me.lbChineseName.Size = New System.Drawing.Size(80, 24)
        Me.lbChineseName.TabIndex = 81
        Me.lbChineseName.Text = "業務員姓名"
        Me.lbChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSalesManID
        '
        Me.lbSalesManID.Location = New System.Drawing.Point(24, 32)
        Me.lbSalesManID.Name = "lbSalesManID"
        Me.lbSalesManID.Size = New System.Drawing.Size(80, 24)
        Me.lbSalesManID.TabIndex = 80
        Me.lbSalesManID.Text = "業務員編號"
        Me.lbSalesManID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txChineseName
        '
        Me.txChineseName.Location = New System.Drawing.Point(104, 64)
        Me.txChineseName.MaxLength = 8
        Me.txChineseName.Name = "txChineseName"
        Me.txChineseName.Size = New System.Drawing.Size(120, 23)
        Me.txChineseName.TabIndex = 76
        Me.txChineseName.Text = ""
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 32)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(96, 23)
        Me.txEndID.TabIndex = 75
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(104, 32)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(102, 23)
        Me.txBegID.TabIndex = 74
        Me.txBegID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboEndSalesManID
        '
        Me.cboEndSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndSalesManID.Location = New System.Drawing.Point(352, 32)
        Me.cboEndSalesManID.Name = "cboEndSalesManID"
        Me.cboEndSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndSalesManID.TabIndex = 127
        Me.cboEndSalesManID.TabStop = False
        '
        'cboBegSalesManID
        '
        Me.cboBegSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegSalesManID.Location = New System.Drawing.Point(204, 32)
        Me.cboBegSalesManID.Name = "cboBegSalesManID"
        Me.cboBegSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegSalesManID.TabIndex = 126
        Me.cboBegSalesManID.TabStop = False
        '
        'frmSalesManQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 171)
        Me.Name = "frmSalesManQuery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "業務員資料"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
