Partial Public Class frmSY130Dlg
    Inherits WINBase.PrintFormBase
    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txEndModuleID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txBegModuleID As System.Windows.Forms.TextBox
    Friend WithEvents txModuleName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents txUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents cboEndModuleID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegModuleID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndUserID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegUserID As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndModuleID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txBegModuleID = New System.Windows.Forms.TextBox()
        Me.txModuleName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txEndID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txBegID = New System.Windows.Forms.TextBox()
        Me.txUserName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBankName = New System.Windows.Forms.Label()
        Me.cboEndModuleID = New System.Windows.Forms.ComboBox()
        Me.cboBegModuleID = New System.Windows.Forms.ComboBox()
        Me.cboEndUserID = New System.Windows.Forms.ComboBox()
        Me.cboBegUserID = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 192)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 192)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txBegModuleID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.cboEndModuleID)
        Me.GroupBox1.Controls.Add(Me.cboBegModuleID)
        Me.GroupBox1.Controls.Add(Me.cboEndUserID)
        Me.GroupBox1.Controls.Add(Me.cboBegUserID)
        Me.GroupBox1.Controls.Add(Me.txEndModuleID)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txModuleName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txUserName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblBankName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 168)
        '
        'txEndModuleID
        '
        Me.txEndModuleID.Location = New System.Drawing.Point(256, 88)
        Me.txEndModuleID.MaxLength = 10
        Me.txEndModuleID.Name = "txEndModuleID"
        Me.txEndModuleID.Size = New System.Drawing.Size(96, 23)
        Me.txEndModuleID.TabIndex = 152
        Me.txEndModuleID.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(224, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 156
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txBegModuleID
        '
        Me.txBegModuleID.Location = New System.Drawing.Point(104, 88)
        Me.txBegModuleID.MaxLength = 10
        Me.txBegModuleID.Name = "txBegModuleID"
        Me.txBegModuleID.Size = New System.Drawing.Size(104, 23)
        Me.txBegModuleID.TabIndex = 151
        Me.txBegModuleID.Text = ""
        '
        'txModuleName
        '
        Me.txModuleName.Location = New System.Drawing.Point(104, 120)
        Me.txModuleName.MaxLength = 30
        Me.txModuleName.Name = "txModuleName"
        Me.txModuleName.Size = New System.Drawing.Size(272, 23)
        Me.txModuleName.TabIndex = 153
        Me.txModuleName.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 155
        Me.Label4.Text = "模組代號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 154
        Me.Label5.Text = "模組名稱"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 24)
        Me.txEndID.MaxLength = 10
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(96, 23)
        Me.txEndID.TabIndex = 146
        Me.txEndID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(104, 24)
        Me.txBegID.MaxLength = 10
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(104, 23)
        Me.txBegID.TabIndex = 145
        Me.txBegID.Text = ""
        '
        'txUserName
        '
        Me.txUserName.Location = New System.Drawing.Point(104, 56)
        Me.txUserName.MaxLength = 20
        Me.txUserName.Name = "txUserName"
        Me.txUserName.Size = New System.Drawing.Size(272, 23)
        Me.txUserName.TabIndex = 147
        Me.txUserName.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "使用者編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBankName
        '
        Me.lblBankName.Location = New System.Drawing.Point(16, 56)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(80, 24)
        Me.lblBankName.TabIndex = 148
        Me.lblBankName.Text = "使用者名稱"
        Me.lblBankName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboEndModuleID
        '
        Me.cboEndModuleID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndModuleID.Location = New System.Drawing.Point(352, 88)
        Me.cboEndModuleID.Name = "cboEndModuleID"
        Me.cboEndModuleID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndModuleID.TabIndex = 160
        Me.cboEndModuleID.TabStop = False
        '
        'cboBegModuleID
        '
        Me.cboBegModuleID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegModuleID.Location = New System.Drawing.Point(208, 88)
        Me.cboBegModuleID.Name = "cboBegModuleID"
        Me.cboBegModuleID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegModuleID.TabIndex = 159
        Me.cboBegModuleID.TabStop = False
        '
        'cboEndUserID
        '
        Me.cboEndUserID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndUserID.Location = New System.Drawing.Point(352, 24)
        Me.cboEndUserID.Name = "cboEndUserID"
        Me.cboEndUserID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndUserID.TabIndex = 158
        Me.cboEndUserID.TabStop = False
        '
        'cboBegUserID
        '
        Me.cboBegUserID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegUserID.Location = New System.Drawing.Point(208, 24)
        Me.cboBegUserID.Name = "cboBegUserID"
        Me.cboBegUserID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegUserID.TabIndex = 157
        Me.cboBegUserID.TabStop = False
        '
        'frmSY130Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 227)
        Me.Name = "frmSY130Dlg"
        Me.Text = "使用者執行權限明細表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
