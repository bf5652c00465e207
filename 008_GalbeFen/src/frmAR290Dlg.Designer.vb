Partial Class frmAR290Dlg
    Inherits WINBase.PrintFormBase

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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txBegCreditLine As System.Windows.Forms.TextBox
    Friend WithEvents txAboveAMT As System.Windows.Forms.TextBox
    Friend WithEvents txEndCreditLine As System.Windows.Forms.TextBox
    Friend WithEvents txEndBalance As System.Windows.Forms.TextBox
    Friend WithEvents txBegBalance As System.Windows.Forms.TextBox
    Friend WithEvents chkBox As System.Windows.Forms.CheckBox
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txAboveAMT = New System.Windows.Forms.TextBox
        Me.txEndCreditLine = New System.Windows.Forms.TextBox
        Me.txBegCreditLine = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txEndBalance = New System.Windows.Forms.TextBox
        Me.txBegBalance = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkBox = New System.Windows.Forms.CheckBox
        Me.txCustomerName = New System.Windows.Forms.TextBox
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.cboEndCustomerID = New System.Windows.Forms.ComboBox
        Me.cboBegCustomerID = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.cboEndCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboBegCustomerID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkBox)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txEndBalance)
        Me.GroupBox1.Controls.Add(Me.txBegBalance)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txEndCreditLine)
        Me.GroupBox1.Controls.Add(Me.txBegCreditLine)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txAboveAMT)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 224)
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 248)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.TabIndex = 10
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 248)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 190
        Me.Label1.Text = "客戶編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 56)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 189
        Me.lbDeliveryID.Text = "客戶簡稱"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 193
        Me.Label3.Text = "信用額度"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 24)
        Me.Label4.TabIndex = 192
        Me.Label4.Text = "應收金額"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 24)
        Me.Label5.TabIndex = 194
        Me.Label5.Text = "超限金額大於等於"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txAboveAMT
        '
        Me.txAboveAMT.Location = New System.Drawing.Point(144, 152)
        Me.txAboveAMT.MaxLength = 12
        Me.txAboveAMT.Name = "txAboveAMT"
        Me.txAboveAMT.Size = New System.Drawing.Size(184, 23)
        Me.txAboveAMT.TabIndex = 7
        Me.txAboveAMT.Text = ""
        '
        'txEndCreditLine
        '
        Me.txEndCreditLine.Location = New System.Drawing.Point(240, 88)
        Me.txEndCreditLine.MaxLength = 12
        Me.txEndCreditLine.Name = "txEndCreditLine"
        Me.txEndCreditLine.Size = New System.Drawing.Size(120, 23)
        Me.txEndCreditLine.TabIndex = 4
        Me.txEndCreditLine.Text = ""
        '
        'txBegCreditLine
        '
        Me.txBegCreditLine.Location = New System.Drawing.Point(88, 88)
        Me.txBegCreditLine.MaxLength = 12
        Me.txBegCreditLine.Name = "txBegCreditLine"
        Me.txBegCreditLine.Size = New System.Drawing.Size(120, 23)
        Me.txBegCreditLine.TabIndex = 3
        Me.txBegCreditLine.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(208, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 198
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txEndBalance
        '
        Me.txEndBalance.Location = New System.Drawing.Point(240, 120)
        Me.txEndBalance.MaxLength = 12
        Me.txEndBalance.Name = "txEndBalance"
        Me.txEndBalance.Size = New System.Drawing.Size(120, 23)
        Me.txEndBalance.TabIndex = 6
        Me.txEndBalance.Text = ""
        '
        'txBegBalance
        '
        Me.txBegBalance.Location = New System.Drawing.Point(88, 120)
        Me.txBegBalance.MaxLength = 12
        Me.txBegBalance.Name = "txBegBalance"
        Me.txBegBalance.Size = New System.Drawing.Size(120, 23)
        Me.txBegBalance.TabIndex = 5
        Me.txBegBalance.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(208, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 24)
        Me.Label7.TabIndex = 201
        Me.Label7.Text = "～"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(328, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 24)
        Me.Label8.TabIndex = 202
        Me.Label8.Text = "元"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkBox
        '
        Me.chkBox.Location = New System.Drawing.Point(16, 184)
        Me.chkBox.Name = "chkBox"
        Me.chkBox.Size = New System.Drawing.Size(344, 24)
        Me.chkBox.TabIndex = 8
        Me.chkBox.Text = "未超限者，不列印"
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(88, 56)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(248, 23)
        Me.txCustomerName.TabIndex = 2
        Me.txCustomerName.Text = ""
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(240, 24)
        Me.txEndID.MaxLength = 8
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(96, 23)
        Me.txEndID.TabIndex = 1
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(88, 24)
        Me.txBegID.MaxLength = 8
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(96, 23)
        Me.txBegID.TabIndex = 0
        Me.txBegID.Text = ""
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(336, 56)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 210
        Me.cboCustomerName.TabStop = False
        '
        'cboEndCustomerID
        '
        Me.cboEndCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndCustomerID.Location = New System.Drawing.Point(336, 24)
        Me.cboEndCustomerID.Name = "cboEndCustomerID"
        Me.cboEndCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndCustomerID.TabIndex = 209
        Me.cboEndCustomerID.TabStop = False
        '
        'cboBegCustomerID
        '
        Me.cboBegCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegCustomerID.Location = New System.Drawing.Point(184, 24)
        Me.cboBegCustomerID.Name = "cboBegCustomerID"
        Me.cboBegCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegCustomerID.TabIndex = 208
        Me.cboBegCustomerID.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 207
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAR290Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 287)
        Me.Name = "frmAR290Dlg"
        Me.Text = "信用額度超限明細表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
