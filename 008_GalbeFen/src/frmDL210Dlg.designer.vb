<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDL210Dlg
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
    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txBegDate As System.Windows.Forms.TextBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtBegDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDeliveryProperty As System.Windows.Forms.Label
    Friend WithEvents txCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txEndDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents txBegDeliveryID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txDeliveryProperty As System.Windows.Forms.ComboBox
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents lblDeliveryDate As System.Windows.Forms.Label
    Friend WithEvents lbDeliveryID As System.Windows.Forms.Label
    Friend WithEvents cboEndDeliveryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegDeliveryID As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomerName As System.Windows.Forms.ComboBox
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.txBegDate = New System.Windows.Forms.TextBox
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtBegDate = New System.Windows.Forms.DateTimePicker
        Me.lblDeliveryProperty = New System.Windows.Forms.Label
        Me.txCustomerName = New System.Windows.Forms.TextBox
        Me.txEndDeliveryID = New System.Windows.Forms.TextBox
        Me.txBegDeliveryID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txDeliveryProperty = New System.Windows.Forms.ComboBox
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.lblDeliveryDate = New System.Windows.Forms.Label
        Me.lbDeliveryID = New System.Windows.Forms.Label
        Me.cboEndDeliveryID = New System.Windows.Forms.ComboBox
        Me.cboBegDeliveryID = New System.Windows.Forms.ComboBox
        Me.cboCustomerName = New System.Windows.Forms.ComboBox
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 216)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 216)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txNotes)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboEndDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.cboCustomerName)
        Me.GroupBox1.Controls.Add(Me.txEndDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txBegDeliveryID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txCustomerName)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.lblDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.lbDeliveryID)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.txDeliveryProperty)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 192)
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(240, 24)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(106, 23)
        Me.txEndDate.TabIndex = 137
        Me.txEndDate.Text = ""
        '
        'txBegDate
        '
        Me.txBegDate.Location = New System.Drawing.Point(88, 24)
        Me.txBegDate.MaxLength = 10
        Me.txBegDate.Name = "txBegDate"
        Me.txBegDate.Size = New System.Drawing.Size(106, 23)
        Me.txBegDate.TabIndex = 136
        Me.txBegDate.Text = ""
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(240, 24)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(124, 23)
        Me.dtEndDate.TabIndex = 157
        Me.dtEndDate.TabStop = False
        '
        'dtBegDate
        '
        Me.dtBegDate.Location = New System.Drawing.Point(88, 24)
        Me.dtBegDate.Name = "dtBegDate"
        Me.dtBegDate.Size = New System.Drawing.Size(124, 23)
        Me.dtBegDate.TabIndex = 156
        Me.dtBegDate.TabStop = False
        '
        'lblDeliveryProperty
        '
        Me.lblDeliveryProperty.Location = New System.Drawing.Point(16, 56)
        Me.lblDeliveryProperty.Name = "lblDeliveryProperty"
        Me.lblDeliveryProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryProperty.TabIndex = 155
        Me.lblDeliveryProperty.Text = "單　　別"
        Me.lblDeliveryProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCustomerName
        '
        Me.txCustomerName.Location = New System.Drawing.Point(88, 120)
        Me.txCustomerName.MaxLength = 10
        Me.txCustomerName.Name = "txCustomerName"
        Me.txCustomerName.Size = New System.Drawing.Size(256, 23)
        Me.txCustomerName.TabIndex = 141
        Me.txCustomerName.Text = ""
        '
        'txEndDeliveryID
        '
        Me.txEndDeliveryID.Location = New System.Drawing.Point(240, 88)
        Me.txEndDeliveryID.MaxLength = 10
        Me.txEndDeliveryID.Name = "txEndDeliveryID"
        Me.txEndDeliveryID.Size = New System.Drawing.Size(104, 23)
        Me.txEndDeliveryID.TabIndex = 140
        Me.txEndDeliveryID.Text = ""
        '
        'txBegDeliveryID
        '
        Me.txBegDeliveryID.Location = New System.Drawing.Point(88, 88)
        Me.txBegDeliveryID.MaxLength = 10
        Me.txBegDeliveryID.Name = "txBegDeliveryID"
        Me.txBegDeliveryID.Size = New System.Drawing.Size(104, 23)
        Me.txBegDeliveryID.TabIndex = 139
        Me.txBegDeliveryID.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(208, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 152
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(208, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 24)
        Me.Label1.TabIndex = 151
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txDeliveryProperty
        '
        Me.txDeliveryProperty.Items.AddRange(New Object() {"銷貨", "銷貨退回"})
        Me.txDeliveryProperty.Location = New System.Drawing.Point(88, 56)
        Me.txDeliveryProperty.MaxLength = 1
        Me.txDeliveryProperty.Name = "txDeliveryProperty"
        Me.txDeliveryProperty.Size = New System.Drawing.Size(124, 21)
        Me.txDeliveryProperty.TabIndex = 138
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 120)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(64, 24)
        Me.lbCustomerID.TabIndex = 148
        Me.lbCustomerID.Text = "客戶簡稱"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDeliveryDate
        '
        Me.lblDeliveryDate.Location = New System.Drawing.Point(16, 24)
        Me.lblDeliveryDate.Name = "lblDeliveryDate"
        Me.lblDeliveryDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDeliveryDate.TabIndex = 147
        Me.lblDeliveryDate.Text = "銷貨日期"
        Me.lblDeliveryDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbDeliveryID
        '
        Me.lbDeliveryID.Location = New System.Drawing.Point(16, 88)
        Me.lbDeliveryID.Name = "lbDeliveryID"
        Me.lbDeliveryID.Size = New System.Drawing.Size(64, 24)
        Me.lbDeliveryID.TabIndex = 146
        Me.lbDeliveryID.Text = "銷貨單號"
        Me.lbDeliveryID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEndDeliveryID
        '
        Me.cboEndDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndDeliveryID.Location = New System.Drawing.Point(344, 88)
        Me.cboEndDeliveryID.Name = "cboEndDeliveryID"
        Me.cboEndDeliveryID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndDeliveryID.TabIndex = 160
        Me.cboEndDeliveryID.TabStop = False
        '
        'cboBegDeliveryID
        '
        Me.cboBegDeliveryID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegDeliveryID.Location = New System.Drawing.Point(192, 88)
        Me.cboBegDeliveryID.Name = "cboBegDeliveryID"
        Me.cboBegDeliveryID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegDeliveryID.TabIndex = 159
        Me.cboBegDeliveryID.TabStop = False
        '
        'cboCustomerName
        '
        Me.cboCustomerName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboCustomerName.Location = New System.Drawing.Point(344, 120)
        Me.cboCustomerName.Name = "cboCustomerName"
        Me.cboCustomerName.Size = New System.Drawing.Size(20, 23)
        Me.cboCustomerName.TabIndex = 158
        Me.cboCustomerName.TabStop = False
        '
        'txNotes
        '
        Me.txNotes.Location = New System.Drawing.Point(88, 152)
        Me.txNotes.MaxLength = 100
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(274, 23)
        Me.txNotes.TabIndex = 162
        Me.txNotes.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 24)
        Me.Label7.TabIndex = 161
        Me.Label7.Text = "明細備註"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDL210Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 251)
        Me.Name = "frmDL210Dlg"
        Me.Text = "銷貨簿"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
