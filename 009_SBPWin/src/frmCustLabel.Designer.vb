Partial Public Class frmCustLabel
    Inherits WINBase.PrintFormBase

#Region "Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndID = New System.Windows.Forms.TextBox()
        Me.txBegID = New System.Windows.Forms.TextBox()
        Me.txCustomerAttribName = New System.Windows.Forms.TextBox()
        Me.cboCustomerName = New System.Windows.Forms.ComboBox()
        Me.cboEndCustomerID = New System.Windows.Forms.ComboBox()
        Me.cboBegCustomerID = New System.Windows.Forms.ComboBox()
        Me.txUnifyNo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbCustomerID = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboAddress = New System.Windows.Forms.ComboBox()
        Me.cboReceiver = New System.Windows.Forms.ComboBox()
        Me.txtReceiver = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboPageSize = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(352, 248)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(264, 248)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboPageSize)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtReceiver)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.txCustomerAttribName)
        Me.GroupBox1.Controls.Add(Me.txUnifyNo)
        Me.GroupBox1.Controls.Add(Me.cboReceiver)
        Me.GroupBox1.Controls.Add(Me.cboAddress)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.cboEndCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboBegCustomerID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 224)
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 56)
        Me.txEndID.MaxLength = 8
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(105, 23)
        Me.txEndID.TabIndex = 154
        Me.txEndID.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(104, 56)
        Me.txBegID.MaxLength = 8
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(105, 23)
        Me.txBegID.TabIndex = 153
        Me.txBegID.Text = ""
        '
        'txCustomerAttribName
        '
        Me.txCustomerAttribName.Location = New System.Drawing.Point(104, 88)
        Me.txCustomerAttribName.MaxLength = 20
        Me.txCustomerAttribName.Name = "txCustomerAttribName"
        Me.txCustomerAttribName.Size = New System.Drawing.Size(105, 23)
        Me.txCustomerAttribName.TabIndex = 155
        Me.txCustomerAttribName.Text = ""
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(208, 88)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 163
        Me.cboCustomerName.TabStop = False
        '
        'cboEndCustomerID
        '
        Me.cboEndCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndCustomerID.Location = New System.Drawing.Point(360, 56)
        Me.cboEndCustomerID.Name = "cboEndCustomerID"
        Me.cboEndCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndCustomerID.TabIndex = 162
        Me.cboEndCustomerID.TabStop = False
        '
        'cboBegCustomerID
        '
        Me.cboBegCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegCustomerID.Location = New System.Drawing.Point(208, 56)
        Me.cboBegCustomerID.Name = "cboBegCustomerID"
        Me.cboBegCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegCustomerID.TabIndex = 161
        Me.cboBegCustomerID.TabStop = False
        '
        'txUnifyNo
        '
        Me.txUnifyNo.Location = New System.Drawing.Point(104, 120)
        Me.txUnifyNo.MaxLength = 8
        Me.txUnifyNo.Name = "txUnifyNo"
        Me.txUnifyNo.Size = New System.Drawing.Size(120, 23)
        Me.txUnifyNo.TabIndex = 156
        Me.txUnifyNo.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 160
        Me.Label8.Text = "統一編號"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(232, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 24)
        Me.Label2.TabIndex = 159
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 158
        Me.Label1.Text = "客戶編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 88)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(80, 24)
        Me.lbCustomerID.TabIndex = 157
        Me.lbCustomerID.Text = "客戶簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 164
        Me.Label3.Text = "收件地址"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 165
        Me.Label4.Text = "收  件  人"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAddress
        '
        Me.cboAddress.Items.AddRange(New Object() {"公司地址", "發票地址", "送貨地址"})
        Me.cboAddress.Location = New System.Drawing.Point(104, 152)
        Me.cboAddress.Name = "cboAddress"
        Me.cboAddress.Size = New System.Drawing.Size(120, 21)
        Me.cboAddress.TabIndex = 166
        '
        'cboReceiver
        '
        Me.cboReceiver.Items.AddRange(New Object() {"負責人", "聯絡人１", "聯絡人２", "其它"})
        Me.cboReceiver.Location = New System.Drawing.Point(104, 184)
        Me.cboReceiver.Name = "cboReceiver"
        Me.cboReceiver.Size = New System.Drawing.Size(120, 21)
        Me.cboReceiver.TabIndex = 167
        '
        'txtReceiver
        '
        Me.txtReceiver.AutoSize = False
        Me.txtReceiver.Enabled = False
        Me.txtReceiver.Location = New System.Drawing.Point(224, 184)
        Me.txtReceiver.Name = "txtReceiver"
        Me.txtReceiver.Size = New System.Drawing.Size(152, 21)
        Me.txtReceiver.TabIndex = 168
        Me.txtReceiver.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(376, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 23)
        Me.Label5.TabIndex = 169
        Me.Label5.Text = "鈞啟"
        '
        'cboPageSize
        '
        Me.cboPageSize.Items.AddRange(New Object() {"4 * 1.5 英吋", "自訂大小"})
        Me.cboPageSize.Location = New System.Drawing.Point(104, 24)
        Me.cboPageSize.MaxLength = 1
        Me.cboPageSize.Name = "cboPageSize"
        Me.cboPageSize.Size = New System.Drawing.Size(120, 21)
        Me.cboPageSize.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 24)
        Me.Label6.TabIndex = 170
        Me.Label6.Text = "紙張大小"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCustLabel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(450, 283)
        Me.Name = "frmCustLabel"
        Me.Text = "客戶標籤"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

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

    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents txCustomerAttribName As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents txUnifyNo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAddress As System.Windows.Forms.ComboBox
    Friend WithEvents cboReceiver As System.Windows.Forms.ComboBox
    Friend WithEvents txtReceiver As System.Windows.Forms.TextBox
    Friend WithEvents cboPageSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
#End Region

End Class
