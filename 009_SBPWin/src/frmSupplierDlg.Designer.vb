Partial Class frmSupplierDlg
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txUnifyNo As System.Windows.Forms.TextBox
    Friend WithEvents txCompanyAddress As System.Windows.Forms.TextBox
    Friend WithEvents txContactPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txContactPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txEndID As System.Windows.Forms.TextBox
    Friend WithEvents txEndPurDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegPurDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegID As System.Windows.Forms.TextBox
    Friend WithEvents txSupplierAttribName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtEndPurDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtBegPurDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txUnifyNo = New System.Windows.Forms.TextBox
        Me.txCompanyAddress = New System.Windows.Forms.TextBox
        Me.txContactPhone2 = New System.Windows.Forms.TextBox
        Me.txContactPhone1 = New System.Windows.Forms.TextBox
        Me.txEndID = New System.Windows.Forms.TextBox
        Me.txEndPurDate = New System.Windows.Forms.TextBox
        Me.txBegPurDate = New System.Windows.Forms.TextBox
        Me.txBegID = New System.Windows.Forms.TextBox
        Me.txSupplierAttribName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtEndPurDate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtBegPurDate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.cboEndSupplierID = New System.Windows.Forms.ComboBox
        Me.cboBegSupplierID = New System.Windows.Forms.ComboBox
        Me.cboSupplierName = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(344, 248)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(256, 248)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndID)
        Me.GroupBox1.Controls.Add(Me.txBegID)
        Me.GroupBox1.Controls.Add(Me.txSupplierAttribName)
        Me.GroupBox1.Controls.Add(Me.cboEndSupplierID)
        Me.GroupBox1.Controls.Add(Me.cboBegSupplierID)
        Me.GroupBox1.Controls.Add(Me.cboSupplierName)
        Me.GroupBox1.Controls.Add(Me.txUnifyNo)
        Me.GroupBox1.Controls.Add(Me.txCompanyAddress)
        Me.GroupBox1.Controls.Add(Me.txContactPhone2)
        Me.GroupBox1.Controls.Add(Me.txContactPhone1)
        Me.GroupBox1.Controls.Add(Me.txEndPurDate)
        Me.GroupBox1.Controls.Add(Me.txBegPurDate)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtEndPurDate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtBegPurDate)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 224)
        '
        'txUnifyNo
        '
        Me.txUnifyNo.Location = New System.Drawing.Point(104, 88)
        Me.txUnifyNo.MaxLength = 8
        Me.txUnifyNo.Name = "txUnifyNo"
        Me.txUnifyNo.Size = New System.Drawing.Size(120, 23)
        Me.txUnifyNo.TabIndex = 153
        Me.txUnifyNo.Text = ""
        '
        'txCompanyAddress
        '
        Me.txCompanyAddress.Location = New System.Drawing.Point(104, 152)
        Me.txCompanyAddress.MaxLength = 100
        Me.txCompanyAddress.Name = "txCompanyAddress"
        Me.txCompanyAddress.Size = New System.Drawing.Size(272, 23)
        Me.txCompanyAddress.TabIndex = 156
        Me.txCompanyAddress.Text = ""
        '
        'txContactPhone2
        '
        Me.txContactPhone2.Location = New System.Drawing.Point(256, 120)
        Me.txContactPhone2.MaxLength = 20
        Me.txContactPhone2.Name = "txContactPhone2"
        Me.txContactPhone2.Size = New System.Drawing.Size(120, 23)
        Me.txContactPhone2.TabIndex = 155
        Me.txContactPhone2.Text = ""
        '
        'txContactPhone1
        '
        Me.txContactPhone1.Location = New System.Drawing.Point(104, 120)
        Me.txContactPhone1.MaxLength = 20
        Me.txContactPhone1.Name = "txContactPhone1"
        Me.txContactPhone1.Size = New System.Drawing.Size(120, 23)
        Me.txContactPhone1.TabIndex = 154
        Me.txContactPhone1.Text = ""
        '
        'txEndID
        '
        Me.txEndID.Location = New System.Drawing.Point(256, 24)
        Me.txEndID.MaxLength = 8
        Me.txEndID.Name = "txEndID"
        Me.txEndID.Size = New System.Drawing.Size(102, 23)
        Me.txEndID.TabIndex = 151
        Me.txEndID.Text = ""
        '
        'txEndPurDate
        '
        Me.txEndPurDate.Location = New System.Drawing.Point(256, 184)
        Me.txEndPurDate.MaxLength = 10
        Me.txEndPurDate.Name = "txEndPurDate"
        Me.txEndPurDate.Size = New System.Drawing.Size(104, 23)
        Me.txEndPurDate.TabIndex = 158
        Me.txEndPurDate.Text = ""
        '
        'txBegPurDate
        '
        Me.txBegPurDate.Location = New System.Drawing.Point(104, 184)
        Me.txBegPurDate.MaxLength = 10
        Me.txBegPurDate.Name = "txBegPurDate"
        Me.txBegPurDate.Size = New System.Drawing.Size(104, 23)
        Me.txBegPurDate.TabIndex = 157
        Me.txBegPurDate.Text = ""
        '
        'txBegID
        '
        Me.txBegID.Location = New System.Drawing.Point(104, 24)
        Me.txBegID.MaxLength = 8
        Me.txBegID.Name = "txBegID"
        Me.txBegID.Size = New System.Drawing.Size(102, 23)
        Me.txBegID.TabIndex = 150
        Me.txBegID.Text = ""
        '
        'txSupplierAttribName
        '
        Me.txSupplierAttribName.Location = New System.Drawing.Point(104, 56)
        Me.txSupplierAttribName.MaxLength = 10
        Me.txSupplierAttribName.Name = "txSupplierAttribName"
        Me.txSupplierAttribName.Size = New System.Drawing.Size(102, 23)
        Me.txSupplierAttribName.TabIndex = 152
        Me.txSupplierAttribName.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 169
        Me.Label8.Text = "統一編號"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 168
        Me.Label7.Text = "公司地址"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(224, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 24)
        Me.Label6.TabIndex = 167
        Me.Label6.Text = "(2)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(224, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtEndPurDate
        '
        Me.dtEndPurDate.Location = New System.Drawing.Point(256, 184)
        Me.dtEndPurDate.Name = "dtEndPurDate"
        Me.dtEndPurDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndPurDate.TabIndex = 163
        Me.dtEndPurDate.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(224, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 24)
        Me.Label3.TabIndex = 162
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtBegPurDate
        '
        Me.dtBegPurDate.Location = New System.Drawing.Point(104, 184)
        Me.dtBegPurDate.Name = "dtBegPurDate"
        Me.dtBegPurDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegPurDate.TabIndex = 164
        Me.dtBegPurDate.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 24)
        Me.Label5.TabIndex = 166
        Me.Label5.Text = "電    話(1)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 24)
        Me.Label4.TabIndex = 161
        Me.Label4.Text = "最近進貨日期"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "廠商編號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 56)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(80, 24)
        Me.lbCustomerID.TabIndex = 159
        Me.lbCustomerID.Text = "廠商簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEndSupplierID
        '
        Me.cboEndSupplierID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndSupplierID.Location = New System.Drawing.Point(356, 24)
        Me.cboEndSupplierID.Name = "cboEndSupplierID"
        Me.cboEndSupplierID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndSupplierID.TabIndex = 172
        Me.cboEndSupplierID.TabStop = False
        '
        'cboBegSupplierID
        '
        Me.cboBegSupplierID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegSupplierID.Location = New System.Drawing.Point(204, 24)
        Me.cboBegSupplierID.Name = "cboBegSupplierID"
        Me.cboBegSupplierID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegSupplierID.TabIndex = 171
        Me.cboBegSupplierID.TabStop = False
        '
        'cboSupplierName
        '
        Me.cboSupplierName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierName.Location = New System.Drawing.Point(204, 56)
        Me.cboSupplierName.Name = "cboSupplierName"
        Me.cboSupplierName.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierName.TabIndex = 170
        Me.cboSupplierName.TabStop = False
        '
        'frmSupplierDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(442, 287)
        Me.Name = "frmSupplierDlg"
        Me.Text = "廠商基本資料表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
    Friend WithEvents cboEndSupplierID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegSupplierID As System.Windows.Forms.ComboBox
    Friend WithEvents cboSupplierName As System.Windows.Forms.ComboBox

End Class
