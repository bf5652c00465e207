<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProduct
    Inherits WINBase.SingleFormBase

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents bnAddNew As System.Windows.Forms.Button
    Friend WithEvents txNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txUnit As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txProductName As System.Windows.Forms.TextBox
    Friend WithEvents txPrice As System.Windows.Forms.TextBox
    Friend WithEvents txLastDeliveryDate As System.Windows.Forms.TextBox
    Friend WithEvents txQuantity As System.Windows.Forms.TextBox
    Friend WithEvents txLastPurchaseDate As System.Windows.Forms.TextBox
    Friend WithEvents txProductID As System.Windows.Forms.TextBox
    Friend WithEvents txSafeStock As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents butFindNo As WINBase.ucFindNo
    Friend WithEvents txHProductID As System.Windows.Forms.TextBox
    Friend WithEvents txHItemSpec As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbHProductID As System.Windows.Forms.Label
    Friend WithEvents lbHItemSpec As System.Windows.Forms.Label
    Friend WithEvents butRefresh As MyXPButton.MyXPButton

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butRefresh = New MyXPButton.MyXPButton
        Me.lbHProductID = New System.Windows.Forms.Label
        Me.lbHItemSpec = New System.Windows.Forms.Label
        Me.txHProductID = New System.Windows.Forms.TextBox
        Me.txHItemSpec = New System.Windows.Forms.TextBox
        Me.butFindNo = New WINBase.ucFindNo
        Me.txNotes = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txUnit = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txProductName = New System.Windows.Forms.TextBox
        Me.txPrice = New System.Windows.Forms.TextBox
        Me.txLastDeliveryDate = New System.Windows.Forms.TextBox
        Me.txQuantity = New System.Windows.Forms.TextBox
        Me.txLastPurchaseDate = New System.Windows.Forms.TextBox
        Me.txProductID = New System.Windows.Forms.TextBox
        Me.txSafeStock = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butRefresh)
        Me.GroupBox1.Controls.Add(Me.lbHProductID)
        Me.GroupBox1.Controls.Add(Me.lbHItemSpec)
        Me.GroupBox1.Controls.Add(Me.txHProductID)
        Me.GroupBox1.Controls.Add(Me.txHItemSpec)
        Me.GroupBox1.Controls.Add(Me.butFindNo)
        Me.GroupBox1.Controls.Add(Me.txNotes)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txUnit)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txProductName)
        Me.GroupBox1.Controls.Add(Me.txPrice)
        Me.GroupBox1.Controls.Add(Me.txLastDeliveryDate)
        Me.GroupBox1.Controls.Add(Me.txQuantity)
        Me.GroupBox1.Controls.Add(Me.txLastPurchaseDate)
        Me.GroupBox1.Controls.Add(Me.txProductID)
        Me.GroupBox1.Controls.Add(Me.txSafeStock)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cboID)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(560, 304)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本資料"
        '
        'butRefresh
        '
        Me.butRefresh.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butRefresh.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butRefresh.BtnStyle = MyXPButton.emunType.XPStyle.DropDown
        Me.butRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butRefresh.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.butRefresh.Location = New System.Drawing.Point(408, 32)
        Me.butRefresh.Name = "butRefresh"
        Me.butRefresh.Size = New System.Drawing.Size(104, 24)
        Me.butRefresh.TabIndex = 114
        Me.butRefresh.TabStop = False
        Me.butRefresh.Text = "重整現有庫存量"
        '
        'lbHProductID
        '
        Me.lbHProductID.Location = New System.Drawing.Point(248, 160)
        Me.lbHProductID.Name = "lbHProductID"
        Me.lbHProductID.Size = New System.Drawing.Size(72, 24)
        Me.lbHProductID.TabIndex = 107
        Me.lbHProductID.Text = "商品編號"
        Me.lbHProductID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbHItemSpec
        '
        Me.lbHItemSpec.Location = New System.Drawing.Point(248, 192)
        Me.lbHItemSpec.Name = "lbHItemSpec"
        Me.lbHItemSpec.Size = New System.Drawing.Size(72, 22)
        Me.lbHItemSpec.TabIndex = 106
        Me.lbHItemSpec.Text = "商品規格"
        Me.lbHItemSpec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txHProductID
        '
        Me.txHProductID.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txHProductID.Location = New System.Drawing.Point(320, 160)
        Me.txHProductID.MaxLength = 50
        Me.txHProductID.Name = "txHProductID"
        Me.txHProductID.Size = New System.Drawing.Size(192, 23)
        Me.txHProductID.TabIndex = 7
        Me.txHProductID.Text = ""
        Me.ToolTip1.SetToolTip(Me.txHProductID, "HyperWeb 之商品編號")
        '
        'txHItemSpec
        '
        Me.txHItemSpec.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txHItemSpec.Location = New System.Drawing.Point(320, 192)
        Me.txHItemSpec.MaxLength = 30
        Me.txHItemSpec.Name = "txHItemSpec"
        Me.txHItemSpec.Size = New System.Drawing.Size(192, 23)
        Me.txHItemSpec.TabIndex = 8
        Me.txHItemSpec.Text = ""
        Me.ToolTip1.SetToolTip(Me.txHItemSpec, "HyperWeb 之商品規格")
        '
        'butFindNo
        '
        Me.butFindNo.Location = New System.Drawing.Point(264, 32)
        Me.butFindNo.Name = "butFindNo"
        Me.butFindNo.Size = New System.Drawing.Size(18, 18)
        Me.butFindNo.TabIndex = 103
        Me.butFindNo.Tooltip = "搜尋號碼"
        '
        'txNotes
        '
        Me.txNotes.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txNotes.Location = New System.Drawing.Point(96, 224)
        Me.txNotes.MaxLength = 50
        Me.txNotes.Name = "txNotes"
        Me.txNotes.Size = New System.Drawing.Size(416, 23)
        Me.txNotes.TabIndex = 6
        Me.txNotes.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 24)
        Me.Label9.TabIndex = 102
        Me.Label9.Text = "備　　註"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txUnit
        '
        Me.txUnit.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txUnit.Location = New System.Drawing.Point(96, 96)
        Me.txUnit.MaxLength = 6
        Me.txUnit.Name = "txUnit"
        Me.txUnit.Size = New System.Drawing.Size(140, 23)
        Me.txUnit.TabIndex = 2
        Me.txUnit.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 22)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "基本單位"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 22)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "單        價"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 24)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "現有庫存量"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 22)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = "安全存量"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 22)
        Me.Label11.TabIndex = 99
        Me.Label11.Text = "品名規格"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txProductName
        '
        Me.txProductName.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txProductName.Location = New System.Drawing.Point(96, 64)
        Me.txProductName.MaxLength = 60
        Me.txProductName.Name = "txProductName"
        Me.txProductName.Size = New System.Drawing.Size(416, 23)
        Me.txProductName.TabIndex = 1
        Me.txProductName.Text = ""
        '
        'txPrice
        '
        Me.txPrice.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txPrice.Location = New System.Drawing.Point(96, 128)
        Me.txPrice.MaxLength = 12
        Me.txPrice.Name = "txPrice"
        Me.txPrice.Size = New System.Drawing.Size(140, 23)
        Me.txPrice.TabIndex = 3
        Me.txPrice.Text = ""
        '
        'txLastDeliveryDate
        '
        Me.txLastDeliveryDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txLastDeliveryDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txLastDeliveryDate.Location = New System.Drawing.Point(376, 272)
        Me.txLastDeliveryDate.MaxLength = 10
        Me.txLastDeliveryDate.Name = "txLastDeliveryDate"
        Me.txLastDeliveryDate.ReadOnly = True
        Me.txLastDeliveryDate.Size = New System.Drawing.Size(140, 23)
        Me.txLastDeliveryDate.TabIndex = 7
        Me.txLastDeliveryDate.TabStop = False
        Me.txLastDeliveryDate.Text = ""
        '
        'txQuantity
        '
        Me.txQuantity.Enabled = False
        Me.txQuantity.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txQuantity.Location = New System.Drawing.Point(96, 192)
        Me.txQuantity.MaxLength = 12
        Me.txQuantity.Name = "txQuantity"
        Me.txQuantity.Size = New System.Drawing.Size(140, 23)
        Me.txQuantity.TabIndex = 5
        Me.txQuantity.Text = ""
        Me.txQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txLastPurchaseDate
        '
        Me.txLastPurchaseDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.txLastPurchaseDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txLastPurchaseDate.Location = New System.Drawing.Point(96, 272)
        Me.txLastPurchaseDate.MaxLength = 10
        Me.txLastPurchaseDate.Name = "txLastPurchaseDate"
        Me.txLastPurchaseDate.ReadOnly = True
        Me.txLastPurchaseDate.Size = New System.Drawing.Size(140, 23)
        Me.txLastPurchaseDate.TabIndex = 8
        Me.txLastPurchaseDate.TabStop = False
        Me.txLastPurchaseDate.Text = ""
        '
        'txProductID
        '
        Me.txProductID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txProductID.Location = New System.Drawing.Point(96, 32)
        Me.txProductID.MaxLength = 20
        Me.txProductID.Name = "txProductID"
        Me.txProductID.Size = New System.Drawing.Size(144, 23)
        Me.txProductID.TabIndex = 0
        Me.txProductID.Text = ""
        '
        'txSafeStock
        '
        Me.txSafeStock.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txSafeStock.Location = New System.Drawing.Point(96, 160)
        Me.txSafeStock.MaxLength = 12
        Me.txSafeStock.Name = "txSafeStock"
        Me.txSafeStock.Size = New System.Drawing.Size(140, 23)
        Me.txSafeStock.TabIndex = 4
        Me.txSafeStock.Text = ""
        Me.txSafeStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(288, 272)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 22)
        Me.Label12.TabIndex = 96
        Me.Label12.Text = "最近銷貨日"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 272)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 24)
        Me.Label13.TabIndex = 97
        Me.Label13.Text = "最近進貨日"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 22)
        Me.Label14.TabIndex = 86
        Me.Label14.Text = "品名編號"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboID
        '
        Me.cboID.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboID.Location = New System.Drawing.Point(96, 32)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(160, 23)
        Me.cboID.TabIndex = 44
        '
        'frmProduct
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(594, 379)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimizeBox = False
        Me.Name = "frmProduct"
        Me.Text = "品名資料維護"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
