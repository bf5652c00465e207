Partial Class frmSupplier
    Inherits WINBase.SingleFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    '覆寫 Dispose 以清除元件清單。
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
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    Friend WithEvents bnAddNew As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txFax As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents txRocID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbCustomerAttribName As System.Windows.Forms.Label
    Friend WithEvents lbCustomerID As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txOwner As System.Windows.Forms.TextBox
    Friend WithEvents txDeliveryAddress As System.Windows.Forms.TextBox
    Friend WithEvents txInvoiceAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents txPayDays As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboUnifyNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txPrepaid As System.Windows.Forms.TextBox
    Friend WithEvents txSupplierID As System.Windows.Forms.TextBox
    Friend WithEvents txSupplierAttribName As System.Windows.Forms.TextBox
    Friend WithEvents txSupplierName As System.Windows.Forms.TextBox
    Friend WithEvents txLastPurchaseDate As System.Windows.Forms.TextBox
    Friend WithEvents txPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txContactName1 As System.Windows.Forms.TextBox
    Friend WithEvents txContactName2 As System.Windows.Forms.TextBox
    Friend WithEvents txCompanyAddress As System.Windows.Forms.TextBox
    Friend WithEvents butFindNo As ucFindNo
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.butFindNo = New ucFindNo
        Me.Label1 = New System.Windows.Forms.Label
        Me.txPrepaid = New System.Windows.Forms.TextBox
        Me.txSupplierID = New System.Windows.Forms.TextBox
        Me.txFax = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txInvoiceNo = New System.Windows.Forms.TextBox
        Me.txRocID = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbCustomerAttribName = New System.Windows.Forms.Label
        Me.lbCustomerID = New System.Windows.Forms.Label
        Me.txPhone1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txContactName1 = New System.Windows.Forms.TextBox
        Me.txContactName2 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txOwner = New System.Windows.Forms.TextBox
        Me.txPhone2 = New System.Windows.Forms.TextBox
        Me.txSupplierAttribName = New System.Windows.Forms.TextBox
        Me.txSupplierName = New System.Windows.Forms.TextBox
        Me.txDeliveryAddress = New System.Windows.Forms.TextBox
        Me.txInvoiceAddress = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txCompanyAddress = New System.Windows.Forms.TextBox
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.txPayDays = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboUnifyNo = New System.Windows.Forms.ComboBox
        Me.txLastPurchaseDate = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txNotes)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.butFindNo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txPrepaid)
        Me.GroupBox1.Controls.Add(Me.txSupplierID)
        Me.GroupBox1.Controls.Add(Me.txFax)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txInvoiceNo)
        Me.GroupBox1.Controls.Add(Me.txRocID)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lbCustomerAttribName)
        Me.GroupBox1.Controls.Add(Me.lbCustomerID)
        Me.GroupBox1.Controls.Add(Me.txPhone1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txContactName1)
        Me.GroupBox1.Controls.Add(Me.txContactName2)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txOwner)
        Me.GroupBox1.Controls.Add(Me.txPhone2)
        Me.GroupBox1.Controls.Add(Me.txSupplierAttribName)
        Me.GroupBox1.Controls.Add(Me.txSupplierName)
        Me.GroupBox1.Controls.Add(Me.txDeliveryAddress)
        Me.GroupBox1.Controls.Add(Me.txInvoiceAddress)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txCompanyAddress)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Controls.Add(Me.txPayDays)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cboUnifyNo)
        Me.GroupBox1.Controls.Add(Me.txLastPurchaseDate)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 288)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本資料"
        '
        'txNotes
        '
        Me.txNotes.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txNotes.Location = New System.Drawing.Point(400, 152)
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(136, 23)
        Me.txNotes.TabIndex = 114
        Me.txNotes.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(328, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 23)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "備        註"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butFindNo
        '
        Me.butFindNo.Location = New System.Drawing.Point(216, 32)
        Me.butFindNo.Name = "butFindNo"
        Me.butFindNo.Size = New System.Drawing.Size(18, 18)
        Me.butFindNo.TabIndex = 110
        Me.butFindNo.Tooltip = "搜尋號碼"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(328, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 23)
        Me.Label1.TabIndex = 109
        Me.Label1.Text = "傳        真"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txPrepaid
        '
        Me.txPrepaid.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.txPrepaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txPrepaid.Location = New System.Drawing.Point(400, 248)
        Me.txPrepaid.Name = "txPrepaid"
        Me.txPrepaid.ReadOnly = True
        Me.txPrepaid.Size = New System.Drawing.Size(136, 23)
        Me.txPrepaid.TabIndex = 18
        Me.txPrepaid.TabStop = False
        Me.txPrepaid.Text = ""
        Me.txPrepaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txSupplierID
        '
        Me.txSupplierID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txSupplierID.Location = New System.Drawing.Point(96, 32)
        Me.txSupplierID.MaxLength = 8
        Me.txSupplierID.Name = "txSupplierID"
        Me.txSupplierID.Size = New System.Drawing.Size(94, 23)
        Me.txSupplierID.TabIndex = 1
        Me.txSupplierID.Text = ""
        '
        'txFax
        '
        Me.txFax.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txFax.Location = New System.Drawing.Point(400, 128)
        Me.txFax.Name = "txFax"
        Me.txFax.Size = New System.Drawing.Size(136, 23)
        Me.txFax.TabIndex = 12
        Me.txFax.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "統一編號"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(328, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "身  份  證"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txInvoiceNo
        '
        Me.txInvoiceNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txInvoiceNo.Location = New System.Drawing.Point(96, 56)
        Me.txInvoiceNo.MaxLength = 8
        Me.txInvoiceNo.Name = "txInvoiceNo"
        Me.txInvoiceNo.Size = New System.Drawing.Size(94, 23)
        Me.txInvoiceNo.TabIndex = 2
        Me.txInvoiceNo.Text = ""
        '
        'txRocID
        '
        Me.txRocID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txRocID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txRocID.Location = New System.Drawing.Point(400, 104)
        Me.txRocID.MaxLength = 10
        Me.txRocID.Name = "txRocID"
        Me.txRocID.Size = New System.Drawing.Size(136, 23)
        Me.txRocID.TabIndex = 10
        Me.txRocID.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 152)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 23)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "電        話"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerAttribName
        '
        Me.lbCustomerAttribName.Location = New System.Drawing.Point(16, 80)
        Me.lbCustomerAttribName.Name = "lbCustomerAttribName"
        Me.lbCustomerAttribName.Size = New System.Drawing.Size(72, 23)
        Me.lbCustomerAttribName.TabIndex = 55
        Me.lbCustomerAttribName.Text = "廠商簡稱"
        Me.lbCustomerAttribName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbCustomerID
        '
        Me.lbCustomerID.Location = New System.Drawing.Point(16, 32)
        Me.lbCustomerID.Name = "lbCustomerID"
        Me.lbCustomerID.Size = New System.Drawing.Size(72, 23)
        Me.lbCustomerID.TabIndex = 67
        Me.lbCustomerID.Text = "廠商編號"
        Me.lbCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txPhone1
        '
        Me.txPhone1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txPhone1.Location = New System.Drawing.Point(96, 152)
        Me.txPhone1.MaxLength = 20
        Me.txPhone1.Name = "txPhone1"
        Me.txPhone1.Size = New System.Drawing.Size(112, 23)
        Me.txPhone1.TabIndex = 7
        Me.txPhone1.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(328, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "負  責  人"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "廠商名稱"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txContactName1
        '
        Me.txContactName1.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txContactName1.Location = New System.Drawing.Point(96, 128)
        Me.txContactName1.MaxLength = 8
        Me.txContactName1.Name = "txContactName1"
        Me.txContactName1.Size = New System.Drawing.Size(112, 23)
        Me.txContactName1.TabIndex = 5
        Me.txContactName1.Text = ""
        '
        'txContactName2
        '
        Me.txContactName2.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txContactName2.Location = New System.Drawing.Point(208, 128)
        Me.txContactName2.MaxLength = 8
        Me.txContactName2.Name = "txContactName2"
        Me.txContactName2.Size = New System.Drawing.Size(112, 23)
        Me.txContactName2.TabIndex = 6
        Me.txContactName2.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 23)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "聯  絡  人"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txOwner
        '
        Me.txOwner.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txOwner.Location = New System.Drawing.Point(400, 80)
        Me.txOwner.MaxLength = 8
        Me.txOwner.Name = "txOwner"
        Me.txOwner.Size = New System.Drawing.Size(136, 23)
        Me.txOwner.TabIndex = 9
        Me.txOwner.Text = ""
        '
        'txPhone2
        '
        Me.txPhone2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txPhone2.Location = New System.Drawing.Point(208, 152)
        Me.txPhone2.MaxLength = 20
        Me.txPhone2.Name = "txPhone2"
        Me.txPhone2.Size = New System.Drawing.Size(112, 23)
        Me.txPhone2.TabIndex = 8
        Me.txPhone2.Text = ""
        '
        'txSupplierAttribName
        '
        Me.txSupplierAttribName.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txSupplierAttribName.Location = New System.Drawing.Point(96, 80)
        Me.txSupplierAttribName.MaxLength = 20
        Me.txSupplierAttribName.Name = "txSupplierAttribName"
        Me.txSupplierAttribName.Size = New System.Drawing.Size(224, 23)
        Me.txSupplierAttribName.TabIndex = 3
        Me.txSupplierAttribName.Text = ""
        '
        'txSupplierName
        '
        Me.txSupplierName.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txSupplierName.Location = New System.Drawing.Point(96, 104)
        Me.txSupplierName.MaxLength = 60
        Me.txSupplierName.Name = "txSupplierName"
        Me.txSupplierName.Size = New System.Drawing.Size(224, 23)
        Me.txSupplierName.TabIndex = 4
        Me.txSupplierName.Text = ""
        '
        'txDeliveryAddress
        '
        Me.txDeliveryAddress.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txDeliveryAddress.Location = New System.Drawing.Point(96, 200)
        Me.txDeliveryAddress.MaxLength = 60
        Me.txDeliveryAddress.Name = "txDeliveryAddress"
        Me.txDeliveryAddress.Size = New System.Drawing.Size(440, 23)
        Me.txDeliveryAddress.TabIndex = 14
        Me.txDeliveryAddress.Text = ""
        '
        'txInvoiceAddress
        '
        Me.txInvoiceAddress.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txInvoiceAddress.Location = New System.Drawing.Point(96, 224)
        Me.txInvoiceAddress.MaxLength = 60
        Me.txInvoiceAddress.Name = "txInvoiceAddress"
        Me.txInvoiceAddress.Size = New System.Drawing.Size(440, 23)
        Me.txInvoiceAddress.TabIndex = 15
        Me.txInvoiceAddress.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 224)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 23)
        Me.Label23.TabIndex = 64
        Me.Label23.Text = "發票地址"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 200)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 23)
        Me.Label16.TabIndex = 63
        Me.Label16.Text = "送貨地址"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 23)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "公司地址"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txCompanyAddress
        '
        Me.txCompanyAddress.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txCompanyAddress.Location = New System.Drawing.Point(96, 176)
        Me.txCompanyAddress.MaxLength = 60
        Me.txCompanyAddress.Name = "txCompanyAddress"
        Me.txCompanyAddress.Size = New System.Drawing.Size(440, 23)
        Me.txCompanyAddress.TabIndex = 13
        Me.txCompanyAddress.Text = ""
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(96, 32)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(112, 23)
        Me.cboID.TabIndex = 104
        Me.cboID.TabStop = False
        '
        'txPayDays
        '
        Me.txPayDays.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txPayDays.Location = New System.Drawing.Point(96, 248)
        Me.txPayDays.Name = "txPayDays"
        Me.txPayDays.Size = New System.Drawing.Size(48, 23)
        Me.txPayDays.TabIndex = 16
        Me.txPayDays.Text = ""
        Me.txPayDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 248)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 23)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "付款天數"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(152, 248)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 23)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "最近進貨日"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(328, 248)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 23)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "預  付  款"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboUnifyNo
        '
        Me.cboUnifyNo.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboUnifyNo.Location = New System.Drawing.Point(96, 56)
        Me.cboUnifyNo.Name = "cboUnifyNo"
        Me.cboUnifyNo.Size = New System.Drawing.Size(112, 23)
        Me.cboUnifyNo.TabIndex = 105
        Me.cboUnifyNo.TabStop = False
        '
        'txLastPurchaseDate
        '
        Me.txLastPurchaseDate.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.txLastPurchaseDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txLastPurchaseDate.Location = New System.Drawing.Point(224, 248)
        Me.txLastPurchaseDate.Name = "txLastPurchaseDate"
        Me.txLastPurchaseDate.ReadOnly = True
        Me.txLastPurchaseDate.Size = New System.Drawing.Size(96, 23)
        Me.txLastPurchaseDate.TabIndex = 20
        Me.txLastPurchaseDate.TabStop = False
        Me.txLastPurchaseDate.Text = ""
        '
        'frmSupplier
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(594, 375)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimizeBox = False
        Me.Name = "frmSupplier"
        Me.Text = "廠商資料維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
