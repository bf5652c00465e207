Partial Public Class frmBankQuery
    Inherits WINBase.QueryFormBase

#Region " Windows Form Designer generated code "

    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txBankAttribName As System.Windows.Forms.TextBox
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents cboBankID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBankID2 As System.Windows.Forms.ComboBox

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
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.txBankAttribName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBankName = New System.Windows.Forms.Label
        Me.cboBankID = New System.Windows.Forms.ComboBox
        Me.cboBankID2 = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.cboBankID2)
        Me.GroupBox1.Controls.Add(Me.cboBankID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.txBankAttribName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblBankName)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 104)
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 24)
        Me.txEndID.MaxLength = 8
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(96, 23)
        Me.txEndID.TabIndex = 122
        Me.txEndID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(104, 24)
        Me.txBegID.MaxLength = 8
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(96, 23)
        Me.txBegID.TabIndex = 121
        Me.txBegID.Text = ""
        '
        'txBankAttribName
        '
        Me.txBankAttribName.Location = New System.Drawing.Point(104, 56)
        Me.txBankAttribName.MaxLength = 100
        Me.txBankAttribName.Name = "txBankAttribName"
        Me.txBankAttribName.Size = New System.Drawing.Size(266, 23)
        Me.txBankAttribName.TabIndex = 123
        Me.txBankAttribName.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "銀行編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBankName
        '
        Me.lblBankName.Location = New System.Drawing.Point(16, 56)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(80, 24)
        Me.lblBankName.TabIndex = 124
        Me.lblBankName.Text = "銀行簡稱"
        Me.lblBankName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBankID
        '
        Me.cboBankID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBankID.Location = New System.Drawing.Point(200, 24)
        Me.cboBankID.Name = "cboBankID"
        Me.cboBankID.Size = New System.Drawing.Size(20, 23)
        Me.cboBankID.TabIndex = 127
        Me.cboBankID.TabStop = False
        '
        'cboBankID2
        '
        Me.cboBankID2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBankID2.Location = New System.Drawing.Point(352, 24)
        Me.cboBankID2.Name = "cboBankID2"
        Me.cboBankID2.Size = New System.Drawing.Size(20, 23)
        Me.cboBankID2.TabIndex = 128
        Me.cboBankID2.TabStop = False
        '
        'frmBankQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 163)
        Me.Name = "frmBankQuery"
        Me.Text = "銀行資料檔"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
