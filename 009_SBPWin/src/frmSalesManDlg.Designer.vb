<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalesManDlg
    Inherits WINBase.PrintFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbChineseName As System.Windows.Forms.Label
    Friend WithEvents lbSalesManID As System.Windows.Forms.Label
    Friend WithEvents txChineseName As System.Windows.Forms.TextBox
    Friend WithEvents cboEndSalesManID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegSalesManID As System.Windows.Forms.ComboBox
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbChineseName = New System.Windows.Forms.Label
        Me.lbSalesManID = New System.Windows.Forms.Label
        Me.txChineseName = New System.Windows.Forms.TextBox
        Me.cboEndSalesManID = New System.Windows.Forms.ComboBox
        Me.cboBegSalesManID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 136)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 136)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndSalesManID)
        Me.GroupBox1.Controls.Add(Me.cboBegSalesManID)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lbChineseName)
        Me.GroupBox1.Controls.Add(Me.lbSalesManID)
        Me.GroupBox1.Controls.Add(Me.txChineseName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 112)
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(252, 32)
        Me.txEndID.MaxLength = 4
        Me.txEndID.Name = "txEndID"
        Me.txEndID.TabIndex = 83
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(100, 32)
        Me.txBegID.MaxLength = 4
        Me.txBegID.Name = "txBegID"
        Me.txBegID.TabIndex = 82
        Me.txBegID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(220, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 85
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbChineseName
        '
        Me.lbChineseName.Location = New System.Drawing.Point(20, 64)
        Me.lbChineseName.Name = "lbChineseName"
        Me.lbChineseName.Size = New System.Drawing.Size(80, 24)
        Me.lbChineseName.TabIndex = 87
        Me.lbChineseName.Text = "業務員姓名"
        Me.lbChineseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbSalesManID
        '
        Me.lbSalesManID.Location = New System.Drawing.Point(20, 32)
        Me.lbSalesManID.Name = "lbSalesManID"
        Me.lbSalesManID.Size = New System.Drawing.Size(80, 24)
        Me.lbSalesManID.TabIndex = 86
        Me.lbSalesManID.Text = "業務員編號"
        Me.lbSalesManID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txChineseName
        '
        Me.txChineseName.Location = New System.Drawing.Point(100, 64)
        Me.txChineseName.MaxLength = 8
        Me.txChineseName.Name = "txChineseName"
        Me.txChineseName.Size = New System.Drawing.Size(120, 23)
        Me.txChineseName.TabIndex = 84
        Me.txChineseName.Text = ""
        '
        'cboEndSalesManID
        '
        Me.cboEndSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndSalesManID.Location = New System.Drawing.Point(352, 32)
        Me.cboEndSalesManID.Name = "cboEndSalesManID"
        Me.cboEndSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndSalesManID.TabIndex = 125
        Me.cboEndSalesManID.TabStop = False
        '
        'cboBegSalesManID
        '
        Me.cboBegSalesManID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegSalesManID.Location = New System.Drawing.Point(200, 32)
        Me.cboBegSalesManID.Name = "cboBegSalesManID"
        Me.cboBegSalesManID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegSalesManID.TabIndex = 124
        Me.cboBegSalesManID.TabStop = False
        '
        'frmSalesManDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 175)
        Me.Name = "frmSalesManDlg"
        Me.Text = "業務員基本資料表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
