Partial Class frmCustomerQuery
    Inherits WINBase.QueryFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改，請不要使用程式碼編輯器進行修改。
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txEndDelDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDelDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDelDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtBegDelDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txCustomerAttribName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txContactPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txContactPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txCustomerAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txUnifyNo As System.Windows.Forms.TextBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegCustomerID As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndCustomerID As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txCustomerAttribName = New System.Windows.Forms.TextBox()
        Me.lbCustomerID = New System.Windows.Forms.Label()
        Me.txBegID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txEndDelDate = New System.Windows.Forms.TextBox()
        Me.txBegDelDate = New System.Windows.Forms.TextBox()
        Me.dtEndDelDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtBegDelDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txEndID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txContactPhone1 = New System.Windows.Forms.TextBox()
        Me.txContactPhone2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txCustomerAddress = New System.Windows.Forms.TextBox()
        Me.txUnifyNo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboCustomerName = New System.Windows.Forms.ComboBox()
        Me.cboBegCustomerID = New System.Windows.Forms.ComboBox()
        Me.cboEndCustomerID = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 248)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 248)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboBegCustomerID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.txUnifyNo)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txCustomerAddress)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txContactPhone2)
        Me.GroupBox1.Controls.Add(Me.txContactPhone1)
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txEndDelDate)
        Me.GroupBox1.Controls.Add(Me.txBegDelDate)
        Me.GroupBox1.Controls.Add(Me.dtEndDelDate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtBegDelDate)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.txCustomerAttribName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 224)
        '
        'txCustomerAttribName
        '
        Me.txCustomerAttribName.Location = New System.Drawing.Point(104, 56)
        Me.txCustomerAttribName.MaxLength = 8
        Me.txCustomerAttribName.Name = "txCustomerAttribName"
        Me.txCustomerAttribName.TabIndex = 2
        Me.txCustomerAttribName.Text = ""
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 56)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(80, 24)
        Me.lbCustomerID.TabIndex = 111
        Me.lbCustomerID.Text = "客戶簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(104, 24)
        Me.txBegID.MaxLength = 8
        Me.txBegID.Name = "txBegID"
        Me.txBegID.TabIndex = 0
        Me.txBegID.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "客戶編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txEndDelDate
        '
        Me.txEndDelDate.Location = New System.Drawing.Point(256, 184)
        Me.txEndDelDate.MaxLength = 10
        Me.txEndDelDate.Name = "txEndDelDate"
        Me.txEndDelDate.Size = New System.Drawing.Size(104, 23)
        Me.txEndDelDate.TabIndex = 8
        Me.txEndDelDate.Text = ""
        '
        'txBegDelDate
        '
        Me.txBegDelDate.Location = New System.Drawing.Point(104, 184)
        Me.txBegDelDate.MaxLength = 10
        Me.txBegDelDate.Name = "txBegDelDate"
        Me.txBegDelDate.Size = New System.Drawing.Size(104, 23)
        Me.txBegDelDate.TabIndex = 7
        Me.txBegDelDate.Text = ""
        '
        'dtEndDelDate
        '
        Me.dtEndDelDate.Location = New System.Drawing.Point(256, 184)
        Me.dtEndDelDate.Name = "dtEndDelDate"
        Me.dtEndDelDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDelDate.TabIndex = 118
        Me.dtEndDelDate.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(224, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 117
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 24)
        Me.Label4.TabIndex = 116
        Me.Label4.Text = "最近出貨日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtBegDelDate
        '
        Me.dtBegDelDate.Location = New System.Drawing.Point(104, 184)
        Me.dtBegDelDate.Name = "dtBegDelDate"
        Me.dtBegDelDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDelDate.TabIndex = 119
        Me.dtBegDelDate.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 24)
        Me.txEndID.MaxLength = 8
        Me.txEndID.Name = "txEndID"
        Me.txEndID.TabIndex = 1
        Me.txEndID.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "電    話(1)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txContactPhone1
        '
        Me.txContactPhone1.Location = New System.Drawing.Point(104, 120)
        Me.txContactPhone1.MaxLength = 20
        Me.txContactPhone1.Name = "txContactPhone1"
        Me.txContactPhone1.Size = New System.Drawing.Size(120, 23)
        Me.txContactPhone1.TabIndex = 4
        Me.txContactPhone1.Text = ""
        '
        'txContactPhone2
        '
        Me.txContactPhone2.Location = New System.Drawing.Point(256, 120)
        Me.txContactPhone2.MaxLength = 20
        Me.txContactPhone2.Name = "txContactPhone2"
        Me.txContactPhone2.Size = New System.Drawing.Size(120, 23)
        Me.txContactPhone2.TabIndex = 5
        Me.txContactPhone2.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(224, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "(2)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "公司地址"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCustomerAddress
        '
        Me.txCustomerAddress.Location = New System.Drawing.Point(104, 152)
        Me.txCustomerAddress.MaxLength = 50
        Me.txCustomerAddress.Name = "txCustomerAddress"
        Me.txCustomerAddress.Size = New System.Drawing.Size(272, 23)
        Me.txCustomerAddress.TabIndex = 6
        Me.txCustomerAddress.Text = ""
        '
        'txUnifyNo
        '
        Me.txUnifyNo.Location = New System.Drawing.Point(104, 88)
        Me.txUnifyNo.MaxLength = 8
        Me.txUnifyNo.Name = "txUnifyNo"
        Me.txUnifyNo.Size = New System.Drawing.Size(120, 23)
        Me.txUnifyNo.TabIndex = 3
        Me.txUnifyNo.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "統一編號"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(204, 56)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 142
        Me.cboCustomerName.TabStop = False
        '
        'cboBegCustomerID
        '
        Me.cboBegCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegCustomerID.Location = New System.Drawing.Point(204, 24)
        Me.cboBegCustomerID.Name = "cboBegCustomerID"
        Me.cboBegCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegCustomerID.TabIndex = 144
        Me.cboBegCustomerID.TabStop = False
        '
        'cboEndCustomerID
        '
        Me.cboEndCustomerID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndCustomerID.Location = New System.Drawing.Point(356, 24)
        Me.cboEndCustomerID.Name = "cboEndCustomerID"
        Me.cboEndCustomerID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndCustomerID.TabIndex = 145
        Me.cboEndCustomerID.TabStop = False
        '
        'frmCustomerQuery
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 287)
        Me.Name = "frmCustomerQuery"
        Me.Text = "客戶資料檔"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
