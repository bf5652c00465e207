<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSY150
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

    Friend WithEvents txRegisterCode2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txRegisterCode1 As System.Windows.Forms.TextBox
    Friend WithEvents txCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents pbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bnSave As MyXPButton.MyXPButton
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSY150))
        Me.txRegisterCode1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbIcon = New System.Windows.Forms.PictureBox
        Me.txCompanyName = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txRegisterCode2 = New System.Windows.Forms.TextBox
        Me.bnSave = New MyXPButton.MyXPButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(216, 192)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(64, 26)
        Me.bnOK.TabIndex = 3
        Me.bnOK.Text = "啟動(&Y)"
        Me.ToolTip1.SetToolTip(Me.bnOK, "產品啟動")
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(360, 192)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(64, 26)
        Me.bnCancel.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.bnCancel, "取消")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txRegisterCode2)
        Me.GroupBox1.Controls.Add(Me.txCompanyName)
        Me.GroupBox1.Controls.Add(Me.txRegisterCode1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 112)
        Me.GroupBox1.Text = "設定"
        '
        'txRegisterCode1
        '
        Me.txRegisterCode1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txRegisterCode1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txRegisterCode1.Location = New System.Drawing.Point(80, 64)
        Me.txRegisterCode1.MaxLength = 3
        Me.txRegisterCode1.Name = "txRegisterCode1"
        Me.txRegisterCode1.Size = New System.Drawing.Size(56, 23)
        Me.txRegisterCode1.TabIndex = 1
        Me.txRegisterCode1.Text = ""
        Me.ToolTip1.SetToolTip(Me.txRegisterCode1, "請輸入您所取得的授權碼")
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 23)
        Me.Label4.TabIndex = 114
        Me.Label4.Text = "授  權  碼"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "公司名稱"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pbIcon
        '
        Me.pbIcon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbIcon.Image = CType(resources.GetObject("pbIcon.Image"), System.Drawing.Image)
        Me.pbIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pbIcon.Location = New System.Drawing.Point(0, 0)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(440, 60)
        Me.pbIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbIcon.TabIndex = 13
        Me.pbIcon.TabStop = False
        '
        'txCompanyName
        '
        Me.txCompanyName.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txCompanyName.Location = New System.Drawing.Point(80, 32)
        Me.txCompanyName.MaxLength = 100
        Me.txCompanyName.Name = "txCompanyName"
        Me.txCompanyName.Size = New System.Drawing.Size(304, 23)
        Me.txCompanyName.TabIndex = 0
        Me.txCompanyName.Text = ""
        Me.ToolTip1.SetToolTip(Me.txCompanyName, "請輸入您註冊時所使用的公司名稱")
        '
        'txRegisterCode2
        '
        Me.txRegisterCode2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txRegisterCode2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txRegisterCode2.Location = New System.Drawing.Point(168, 64)
        Me.txRegisterCode2.MaxLength = 7
        Me.txRegisterCode2.Name = "txRegisterCode2"
        Me.txRegisterCode2.Size = New System.Drawing.Size(104, 23)
        Me.txRegisterCode2.TabIndex = 2
        Me.txRegisterCode2.Text = ""
        Me.ToolTip1.SetToolTip(Me.txRegisterCode2, "請輸入您所取得的授權碼")
        '
        'bnSave
        '
        Me.bnSave.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnSave.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnSave.BtnStyle = MyXPButton.emunType.XPStyle.VS2005
        Me.bnSave.Location = New System.Drawing.Point(280, 192)
        Me.bnSave.Name = "bnSave"
        Me.bnSave.Size = New System.Drawing.Size(80, 26)
        Me.bnSave.TabIndex = 4
        Me.bnSave.Text = "儲存名稱(&S)"
        Me.ToolTip1.SetToolTip(Me.bnSave, "僅儲存公司名稱")
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(136, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 23)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "－"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(96, 192)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(144, 23)
        Me.LinkLabel1.TabIndex = 146
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.vendor.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 23)
        Me.Label3.TabIndex = 147
        Me.Label3.Text = "取得授權碼:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSY150
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 227)
        Me.Controls.Add(Me.bnSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.pbIcon)
        Me.Name = "frmSY150"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "產品啟動"
        Me.Controls.SetChildIndex(Me.bnCancel, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.pbIcon, 0)
        Me.Controls.SetChildIndex(Me.LinkLabel1, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.bnSave, 0)
        Me.Controls.SetChildIndex(Me.bnOK, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
