Partial Public Class frmTestConnection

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

    Friend WithEvents gbxServer As System.Windows.Forms.GroupBox
    Friend WithEvents butTest As MyXPButton.MyXPButton
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents rbtNTAuth As System.Windows.Forms.RadioButton
    Friend WithEvents txtDataBase As System.Windows.Forms.TextBox
    Friend WithEvents rbtSQLAuth As System.Windows.Forms.RadioButton
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Protected Friend WithEvents butOK As MyXPButton.MyXPButton
    Protected Friend WithEvents butCancel As MyXPButton.MyXPButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gbxServer = New System.Windows.Forms.GroupBox()
        Me.txtDataBase = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.butTest = New MyXPButton.MyXPButton()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.rbtNTAuth = New System.Windows.Forms.RadioButton()
        Me.rbtSQLAuth = New System.Windows.Forms.RadioButton()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butOK = New MyXPButton.MyXPButton()
        Me.butCancel = New MyXPButton.MyXPButton()
        Me.gbxServer.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxServer
        '
        Me.gbxServer.BackColor = System.Drawing.Color.Transparent
        Me.gbxServer.Controls.Add(Me.txtDataBase)
        Me.gbxServer.Controls.Add(Me.Label6)
        Me.gbxServer.Controls.Add(Me.butTest)
        Me.gbxServer.Controls.Add(Me.txtPwd)
        Me.gbxServer.Controls.Add(Me.txtUser)
        Me.gbxServer.Controls.Add(Me.rbtNTAuth)
        Me.gbxServer.Controls.Add(Me.rbtSQLAuth)
        Me.gbxServer.Controls.Add(Me.txtServer)
        Me.gbxServer.Controls.Add(Me.Label1)
        Me.gbxServer.Controls.Add(Me.Label4)
        Me.gbxServer.Controls.Add(Me.Label3)
        Me.gbxServer.Controls.Add(Me.Label2)
        Me.gbxServer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbxServer.Location = New System.Drawing.Point(16, 16)
        Me.gbxServer.Name = "gbxServer"
        Me.gbxServer.Size = New System.Drawing.Size(416, 216)
        Me.gbxServer.TabIndex = 33
        Me.gbxServer.TabStop = False
        Me.gbxServer.Text = "連線 SQL Server"
        '
        'txtDataBase
        '
        Me.txtDataBase.Enabled = False
        Me.txtDataBase.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtDataBase.Location = New System.Drawing.Point(120, 56)
        Me.txtDataBase.Name = "txtDataBase"
        Me.txtDataBase.Size = New System.Drawing.Size(144, 22)
        Me.txtDataBase.TabIndex = 27
        Me.txtDataBase.TabStop = False
        Me.txtDataBase.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(32, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 23)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "資料庫名稱:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butTest
        '
        Me.butTest.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butTest.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butTest.BtnStyle = MyXPButton.emunType.XPStyle.XPExplorerBar
        Me.butTest.Location = New System.Drawing.Point(320, 176)
        Me.butTest.Name = "butTest"
        Me.butTest.Size = New System.Drawing.Size(72, 24)
        Me.butTest.TabIndex = 25
        Me.butTest.Text = "測試連線"
        '
        'txtPwd
        '
        Me.txtPwd.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtPwd.Location = New System.Drawing.Point(192, 176)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(120, 22)
        Me.txtPwd.TabIndex = 4
        Me.txtPwd.TabStop = False
        Me.txtPwd.Text = ""
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtUser.Location = New System.Drawing.Point(192, 152)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(120, 22)
        Me.txtUser.TabIndex = 3
        Me.txtUser.TabStop = False
        Me.txtUser.Text = "sa"
        '
        'rbtNTAuth
        '
        Me.rbtNTAuth.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rbtNTAuth.Location = New System.Drawing.Point(120, 88)
        Me.rbtNTAuth.Name = "rbtNTAuth"
        Me.rbtNTAuth.Size = New System.Drawing.Size(152, 24)
        Me.rbtNTAuth.TabIndex = 1
        Me.rbtNTAuth.Text = "Window 的帳號驗證"
        '
        'rbtSQLAuth
        '
        Me.rbtSQLAuth.Checked = True
        Me.rbtSQLAuth.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.rbtSQLAuth.Location = New System.Drawing.Point(120, 120)
        Me.rbtSQLAuth.Name = "rbtSQLAuth"
        Me.rbtSQLAuth.Size = New System.Drawing.Size(208, 24)
        Me.rbtSQLAuth.TabIndex = 2
        Me.rbtSQLAuth.TabStop = True
        Me.rbtSQLAuth.Text = "SQL Server 的帳號驗證"
        '
        'txtServer
        '
        Me.txtServer.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtServer.Location = New System.Drawing.Point(120, 24)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(144, 22)
        Me.txtServer.TabIndex = 0
        Me.txtServer.Text = "(local)"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "連線使用："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "伺服器名稱："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(120, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "密碼："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(120, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "登入名稱："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'butOK
        '
        Me.butOK.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butOK.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butOK.BtnStyle = MyXPButton.emunType.XPStyle.XPExplorerBar
        Me.butOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Enabled = False
        Me.butOK.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.butOK.Location = New System.Drawing.Point(264, 240)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(80, 26)
        Me.butOK.TabIndex = 34
        Me.butOK.Text = "確定(&Y)"
        '
        'butCancel
        '
        Me.butCancel.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butCancel.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butCancel.BtnStyle = MyXPButton.emunType.XPStyle.XPExplorerBar
        Me.butCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.butCancel.Location = New System.Drawing.Point(352, 240)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(80, 26)
        Me.butCancel.TabIndex = 35
        Me.butCancel.Text = "取消(&Z)"
        '
        'frmTestConnection
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(450, 277)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.gbxServer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTestConnection"
        Me.Text = "設定資料庫連線"
        Me.gbxServer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
