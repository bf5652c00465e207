<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPBDlg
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
    Friend WithEvents lblPurchaseProperty As System.Windows.Forms.Label
    Friend WithEvents txSupplierName As System.Windows.Forms.TextBox
    Friend WithEvents txEndPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents txBegPurchaseID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txPurchaseProperty As System.Windows.Forms.ComboBox
    Friend WithEvents lbSupplierName As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents lbPurchaseID As System.Windows.Forms.Label
    Friend WithEvents cboEndPurchaseID As System.Windows.Forms.ComboBox
    Friend WithEvents cboBegPurchaseID As System.Windows.Forms.ComboBox
    Friend WithEvents cboSupplierName As System.Windows.Forms.ComboBox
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
        Me.lblPurchaseProperty = New System.Windows.Forms.Label
        Me.txSupplierName = New System.Windows.Forms.TextBox
        Me.txEndPurchaseID = New System.Windows.Forms.TextBox
        Me.txBegPurchaseID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txPurchaseProperty = New System.Windows.Forms.ComboBox
        Me.lbSupplierName = New System.Windows.Forms.Label
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.lbPurchaseID = New System.Windows.Forms.Label
        Me.cboEndPurchaseID = New System.Windows.Forms.ComboBox
        Me.cboBegPurchaseID = New System.Windows.Forms.ComboBox
        Me.cboSupplierName = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(328, 184)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(240, 184)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.cboBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.cboSupplierName)
        Me.GroupBox1.Controls.Add(Me.txEndPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txBegPurchaseID)
        Me.GroupBox1.Controls.Add(Me.txEndDate)
        Me.GroupBox1.Controls.Add(Me.txBegDate)
        Me.GroupBox1.Controls.Add(Me.txSupplierName)
        Me.GroupBox1.Controls.Add(Me.lbSupplierName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtBegDate)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.lbPurchaseID)
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.txPurchaseProperty)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 160)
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
        'lblPurchaseProperty
        '
        Me.lblPurchaseProperty.Location = New System.Drawing.Point(16, 56)
        Me.lblPurchaseProperty.Name = "lblPurchaseProperty"
        Me.lblPurchaseProperty.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseProperty.TabIndex = 155
        Me.lblPurchaseProperty.Text = "單　　別"
        Me.lblPurchaseProperty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txSupplierName
        '
        Me.txSupplierName.Location = New System.Drawing.Point(88, 120)
        Me.txSupplierName.MaxLength = 10
        Me.txSupplierName.Name = "txSupplierName"
        Me.txSupplierName.Size = New System.Drawing.Size(256, 23)
        Me.txSupplierName.TabIndex = 141
        Me.txSupplierName.Text = ""
        '
        'txEndPurchaseID
        '
        Me.txEndPurchaseID.Location = New System.Drawing.Point(240, 88)
        Me.txEndPurchaseID.MaxLength = 10
        Me.txEndPurchaseID.Name = "txEndPurchaseID"
        Me.txEndPurchaseID.Size = New System.Drawing.Size(104, 23)
        Me.txEndPurchaseID.TabIndex = 140
        Me.txEndPurchaseID.Text = ""
        '
        'txBegPurchaseID
        '
        Me.txBegPurchaseID.Location = New System.Drawing.Point(88, 88)
        Me.txBegPurchaseID.MaxLength = 10
        Me.txBegPurchaseID.Name = "txBegPurchaseID"
        Me.txBegPurchaseID.Size = New System.Drawing.Size(104, 23)
        Me.txBegPurchaseID.TabIndex = 139
        Me.txBegPurchaseID.Text = ""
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
        'txPurchaseProperty
        '
        Me.txPurchaseProperty.Items.AddRange(New Object() {"進貨", "進貨退出"})
        Me.txPurchaseProperty.Location = New System.Drawing.Point(88, 56)
        Me.txPurchaseProperty.MaxLength = 1
        Me.txPurchaseProperty.Name = "txPurchaseProperty"
        Me.txPurchaseProperty.Size = New System.Drawing.Size(124, 21)
        Me.txPurchaseProperty.TabIndex = 138
        '
        'lbSupplierName
        '
        Me.lbSupplierName.Location = New System.Drawing.Point(16, 120)
        Me.lbSupplierName.Name = "lbSupplierName"
        Me.lbSupplierName.Size = New System.Drawing.Size(64, 24)
        Me.lbSupplierName.TabIndex = 148
        Me.lbSupplierName.Text = "廠商簡稱"
        Me.lbSupplierName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 24)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 147
        Me.lblPurchaseDate.Text = "進貨日期"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPurchaseID
        '
        Me.lbPurchaseID.Location = New System.Drawing.Point(16, 88)
        Me.lbPurchaseID.Name = "lbPurchaseID"
        Me.lbPurchaseID.Size = New System.Drawing.Size(64, 24)
        Me.lbPurchaseID.TabIndex = 146
        Me.lbPurchaseID.Text = "進貨單號"
        Me.lbPurchaseID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEndPurchaseID
        '
        Me.cboEndPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboEndPurchaseID.Location = New System.Drawing.Point(344, 88)
        Me.cboEndPurchaseID.Name = "cboEndPurchaseID"
        Me.cboEndPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboEndPurchaseID.TabIndex = 160
        Me.cboEndPurchaseID.TabStop = False
        '
        'cboBegPurchaseID
        '
        Me.cboBegPurchaseID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboBegPurchaseID.Location = New System.Drawing.Point(192, 88)
        Me.cboBegPurchaseID.Name = "cboBegPurchaseID"
        Me.cboBegPurchaseID.Size = New System.Drawing.Size(20, 23)
        Me.cboBegPurchaseID.TabIndex = 159
        Me.cboBegPurchaseID.TabStop = False
        '
        'cboSupplierName
        '
        Me.cboSupplierName.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboSupplierName.Location = New System.Drawing.Point(344, 120)
        Me.cboSupplierName.Name = "cboSupplierName"
        Me.cboSupplierName.Size = New System.Drawing.Size(20, 23)
        Me.cboSupplierName.TabIndex = 158
        Me.cboSupplierName.TabStop = False
        '
        'frmPBDlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(426, 219)
        Me.Name = "frmPBDlg"
        Me.Text = "進貨簿"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
