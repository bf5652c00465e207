Partial Class frmDL250Dlg
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    Friend WithEvents txEndDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents txBegDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDeliveryProperty As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txDeliveryProperty As System.Windows.Forms.ComboBox
    Friend WithEvents cboReportType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txEndProductID As System.Windows.Forms.TextBox
    Friend WithEvents txBegProductID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboEndDeliveryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegDeliveryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents cboEndProductID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegProductID As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txEndDeliveryID = New System.Windows.Forms.TextBox
        Me.txBegDeliveryID = New System.Windows.Forms.TextBox
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.txCustomerName = New System.Windows.Forms.TextBox
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.lblDeliveryProperty = New System.Windows.Forms.Label
        Me.lblDeliveryDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.txDeliveryProperty = New System.Windows.Forms.ComboBox
        Me.cboReportType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txEndProductID = New System.Windows.Forms.TextBox
        Me.txBegProductID = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboEndDeliveryID = New System.Windows.Forms.ComboBox
        Me.cboBegDeliveryID = New System.Windows.Forms.ComboBox
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.cboEndProductID = New System.Windows.Forms.ComboBox
        Me.cboBegProductID = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 248)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 248)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txEndProductID)
        Me.GroupBox1.Controls.Add(Me.txBegProductID)
        Me.GroupBox1.Controls.Add(Me.txEndDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.cboEndProductID)
        Me.GroupBox1.Controls.Add(Me.cboBegProductID)
        Me.GroupBox1.Controls.Add(Me.cboEndDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboReportType)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.txDeliveryProperty)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 224)
        '
        'txEndDeliveryID
        '
        Me.txEndDeliveryID.Location = New System.Drawing.Point(240, 120)
        Me.txEndDeliveryID.MaxLength = 10
        Me.txEndDeliveryID.Name = "txEndDeliveryID"
        Me.txEndDeliveryID.Size = New System.Drawing.Size(102, 23)
        Me.txEndDeliveryID.TabIndex = 162
        Me.txEndDeliveryID.Text = ""
        '
        'txBegDeliveryID
        '
        Me.txBegDeliveryID.Location = New System.Drawing.Point(88, 120)
        Me.txBegDeliveryID.MaxLength = 10
        Me.txBegDeliveryID.Name = "txBegDeliveryID"
        Me.txBegDeliveryID.Size = New System.Drawing.Size(102, 23)
        Me.txBegDeliveryID.TabIndex = 161
        Me.txBegDeliveryID.Text = ""
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 56)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 159
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 56)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(102, 23)
        Me.txBegDate.TabIndex = 158
        Me.txBegDate.Text = ""
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(88, 152)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(102, 23)
        Me.txCustomerName.TabIndex = 163
        Me.txCustomerName.Text = ""
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 152)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 166
        Me.lbCustomerID.Text = "客戶簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 168
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 167
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 56)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(120, 23)
        Me.dtBegDate.TabIndex = 170
        Me.dtBegDate.TabStop = False
        '
        'lblDeliveryProperty
        '
        Me.lblDeliveryProperty.Location = New System.Drawing.Point(16, 88)
        Me.lblDeliveryProperty.Name = "lblDeliveryProperty"
        Me.lblDeliveryProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryProperty.TabIndex = 169
        Me.lblDeliveryProperty.Text = "單　　別"
        Me.lblDeliveryProperty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeliveryDate
        '
        Me.lblDeliveryDate.Location = New System.Drawing.Point(16, 56)
        Me.lblDeliveryDate.Name = "lblDeliveryDate"
        Me.lblDeliveryDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryDate.TabIndex = 165
        Me.lblDeliveryDate.Text = "銷貨日期"
        Me.lblDeliveryDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 120)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 164
        Me.lbDeliveryID.Text = "銷貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 56)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 171
        Me.dtEndDate.TabStop = False
        '
        'txDeliveryProperty
        '
        Me.txDeliveryProperty.Items.AddRange(New Object() {"銷貨", "銷貨退回"})
        Me.txDeliveryProperty.Location = New System.Drawing.Point(88, 88)
        Me.txDeliveryProperty.MaxLength = 1
        Me.txDeliveryProperty.Name = "txDeliveryProperty"
        Me.txDeliveryProperty.Size = New System.Drawing.Size(120, 21)
        Me.txDeliveryProperty.TabIndex = 160
        '
        'cboReportType
        '
        Me.cboReportType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportType.Items.AddRange(New Object() {"客戶別銷貨日報表", "品名別銷貨日報表"})
        Me.cboReportType.Location = New System.Drawing.Point(88, 24)
        Me.cboReportType.MaxLength = 1
        Me.cboReportType.Name = "cboReportType"
        Me.cboReportType.Size = New System.Drawing.Size(272, 21)
        Me.cboReportType.TabIndex = 173
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "報表類型"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txEndProductID
        '
        Me.txEndProductID.Location = New System.Drawing.Point(240, 184)
        Me.txEndProductID.MaxLength = 20
        Me.txEndProductID.Name = "txEndProductID"
        Me.txEndProductID.Size = New System.Drawing.Size(102, 23)
        Me.txEndProductID.TabIndex = 175
        Me.txEndProductID.Text = ""
        '
        'txBegProductID
        '
        Me.txBegProductID.Location = New System.Drawing.Point(88, 184)
        Me.txBegProductID.MaxLength = 20
        Me.txBegProductID.Name = "txBegProductID"
        Me.txBegProductID.Size = New System.Drawing.Size(102, 23)
        Me.txBegProductID.TabIndex = 174
        Me.txBegProductID.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(208, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 24)
        Me.Label4.TabIndex = 177
        Me.Label4.Text = "～"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 24)
        Me.Label5.TabIndex = 176
        Me.Label5.Text = "品名編號"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboEndDeliveryID
        '
        Me.cboEndDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndDeliveryID.Location = New System.Drawing.Point(340, 120)
        Me.cboEndDeliveryID.Name = "cboEndDeliveryID"
        Me.cboEndDeliveryID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndDeliveryID.TabIndex = 180
        Me.cboEndDeliveryID.TabStop = False
        '
        'cboBegDeliveryID
        '
        Me.cboBegDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegDeliveryID.Location = New System.Drawing.Point(188, 120)
        Me.cboBegDeliveryID.Name = "cboBegDeliveryID"
        Me.cboBegDeliveryID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegDeliveryID.TabIndex = 179
        Me.cboBegDeliveryID.TabStop = False
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(188, 152)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 178
        Me.cboCustomerName.TabStop = False
        '
        'cboEndProductID
        '
        Me.cboEndProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndProductID.Location = New System.Drawing.Point(340, 184)
        Me.cboEndProductID.Name = "cboEndProductID"
        Me.cboEndProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndProductID.TabIndex = 182
        Me.cboEndProductID.TabStop = False
        '
        'cboBegProductID
        '
        Me.cboBegProductID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegProductID.Location = New System.Drawing.Point(188, 184)
        Me.cboBegProductID.Name = "cboBegProductID"
        Me.cboBegProductID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegProductID.TabIndex = 181
        Me.cboBegProductID.TabStop = False
        '
        'frmDL250Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 287)
        Me.Name = "frmDL250Dlg"
        Me.Text = "銷貨日報表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
