Partial Class fmSetupDataBase2
	Inherits System.Windows.Forms.Form

	'form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows Form Designer 所需的
	Private components As System.ComponentModel.IContainer

	' 注意: 以下的程序為 Windows Form 設計工具所需的
	' 可以使用 Windows Form 設計工具進行修改。
	' 請不要使用程式碼編輯器進行修改。
	Friend WithEvents rbtNTAuth As System.Windows.Forms.RadioButton
	Friend WithEvents rbtSQLAuth As System.Windows.Forms.RadioButton
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txtPwd As System.Windows.Forms.TextBox
	Friend WithEvents txtUser As System.Windows.Forms.TextBox
	Friend WithEvents txtServer As System.Windows.Forms.TextBox
	Friend WithEvents txtDataBase As System.Windows.Forms.TextBox
	Friend WithEvents txtPath As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents gbxDataBase As System.Windows.Forms.GroupBox
	Friend WithEvents gbxServer As System.Windows.Forms.GroupBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents butTest As System.Windows.Forms.Button
	Friend WithEvents butOK As System.Windows.Forms.Button
	Friend WithEvents butCancel As System.Windows.Forms.Button
	Friend WithEvents Label7 As System.Windows.Forms.Label
	'注意: 以下的程序為 Windows Form 設計工具所需的
	'可以使用 Windows Form 設計工具進行修改。
	'請不要使用程式碼編輯器進行修改。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.gbxDataBase = New System.Windows.Forms.GroupBox
		Me.Button1 = New System.Windows.Forms.Button
		Me.txtPath = New System.Windows.Forms.TextBox
		Me.txtDataBase = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.gbxServer = New System.Windows.Forms.GroupBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtPwd = New System.Windows.Forms.TextBox
		Me.txtUser = New System.Windows.Forms.TextBox
		Me.rbtNTAuth = New System.Windows.Forms.RadioButton
		Me.rbtSQLAuth = New System.Windows.Forms.RadioButton
		Me.txtServer = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.butTest = New System.Windows.Forms.Button
		Me.butOK = New System.Windows.Forms.Button
		Me.butCancel = New System.Windows.Forms.Button
		Me.gbxDataBase.SuspendLayout()
		Me.gbxServer.SuspendLayout()
		Me.SuspendLayout()
		'
		'gbxDataBase
		'
		Me.gbxDataBase.Controls.Add(Me.Button1)
		Me.gbxDataBase.Controls.Add(Me.txtPath)
		Me.gbxDataBase.Controls.Add(Me.txtDataBase)
		Me.gbxDataBase.Controls.Add(Me.Label5)
		Me.gbxDataBase.Controls.Add(Me.Label6)
		Me.gbxDataBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.gbxDataBase.Location = New System.Drawing.Point(8, 272)
		Me.gbxDataBase.Name = "gbxDataBase"
		Me.gbxDataBase.Size = New System.Drawing.Size(344, 64)
		Me.gbxDataBase.TabIndex = 15
		Me.gbxDataBase.TabStop = False
		Me.gbxDataBase.Text = "資料庫"
		'
		'Button1
		'
		Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.Location = New System.Drawing.Point(312, 112)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(24, 23)
		Me.Button1.TabIndex = 7
		Me.Button1.Text = "..."
		Me.Button1.Visible = False
		'
		'txtPath
		'
		Me.txtPath.Location = New System.Drawing.Point(88, 112)
		Me.txtPath.Name = "txtPath"
		Me.txtPath.Size = New System.Drawing.Size(224, 22)
		Me.txtPath.TabIndex = 26
		Me.txtPath.Text = ""
		Me.txtPath.Visible = False
		'
		'txtDataBase
		'
		Me.txtDataBase.Enabled = False
		Me.txtDataBase.Location = New System.Drawing.Point(104, 24)
		Me.txtDataBase.Name = "txtDataBase"
		Me.txtDataBase.Size = New System.Drawing.Size(184, 22)
		Me.txtDataBase.TabIndex = 21
		Me.txtDataBase.TabStop = False
		Me.txtDataBase.Text = ""
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(56, 112)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(32, 23)
		Me.Label5.TabIndex = 20
		Me.Label5.Text = "Path:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label5.Visible = False
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(16, 24)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(96, 23)
		Me.Label6.TabIndex = 8
		Me.Label6.Text = "資料庫名稱:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'gbxServer
		'
		Me.gbxServer.Controls.Add(Me.Label7)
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
		Me.gbxServer.Location = New System.Drawing.Point(8, 8)
		Me.gbxServer.Name = "gbxServer"
		Me.gbxServer.Size = New System.Drawing.Size(344, 256)
		Me.gbxServer.TabIndex = 0
		Me.gbxServer.TabStop = False
		Me.gbxServer.Text = "設定 Server"
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(16, 56)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(312, 24)
		Me.Label7.TabIndex = 21
		Me.Label7.Text = "如果您沒有SQL Server 200資料庫，請先安裝MSDE資料庫"
		'
		'txtPwd
		'
		Me.txtPwd.Location = New System.Drawing.Point(168, 216)
		Me.txtPwd.Name = "txtPwd"
		Me.txtPwd.PasswordChar = "*"c
		Me.txtPwd.Size = New System.Drawing.Size(120, 22)
		Me.txtPwd.TabIndex = 5
		Me.txtPwd.Text = ""
		'
		'txtUser
		'
		Me.txtUser.Location = New System.Drawing.Point(168, 184)
		Me.txtUser.Name = "txtUser"
		Me.txtUser.Size = New System.Drawing.Size(120, 22)
		Me.txtUser.TabIndex = 4
		Me.txtUser.Text = "sa"
		'
		'rbtNTAuth
		'
		Me.rbtNTAuth.Location = New System.Drawing.Point(40, 136)
		Me.rbtNTAuth.Name = "rbtNTAuth"
		Me.rbtNTAuth.Size = New System.Drawing.Size(168, 24)
		Me.rbtNTAuth.TabIndex = 2
		Me.rbtNTAuth.Text = "Window 的帳戶驗證(&W)"
		'
		'rbtSQLAuth
		'
		Me.rbtSQLAuth.Checked = True
		Me.rbtSQLAuth.Location = New System.Drawing.Point(40, 160)
		Me.rbtSQLAuth.Name = "rbtSQLAuth"
		Me.rbtSQLAuth.Size = New System.Drawing.Size(176, 24)
		Me.rbtSQLAuth.TabIndex = 3
		Me.rbtSQLAuth.TabStop = True
		Me.rbtSQLAuth.Text = "SQL Server 的帳戶驗證(&Q)"
		'
		'txtServer
		'
		Me.txtServer.Enabled = False
		Me.txtServer.Location = New System.Drawing.Point(112, 24)
		Me.txtServer.Name = "txtServer"
		Me.txtServer.Size = New System.Drawing.Size(144, 22)
		Me.txtServer.TabIndex = 1
		Me.txtServer.Text = "(local)"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(16, 104)
		Me.Label1.Name = "Label1"
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "連線使用:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(16, 24)
		Me.Label4.Name = "Label4"
		Me.Label4.TabIndex = 10
		Me.Label4.Text = "SQL Server(&S):"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(72, 216)
		Me.Label3.Name = "Label3"
		Me.Label3.TabIndex = 20
		Me.Label3.Text = "密碼(&P):"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(72, 184)
		Me.Label2.Name = "Label2"
		Me.Label2.TabIndex = 20
		Me.Label2.Text = "登入名稱(&L):"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'butTest
		'
		Me.butTest.Location = New System.Drawing.Point(8, 344)
		Me.butTest.Name = "butTest"
		Me.butTest.Size = New System.Drawing.Size(75, 25)
		Me.butTest.TabIndex = 17
		Me.butTest.Text = "測試連線"
		'
		'butOK
		'
		Me.butOK.Enabled = False
		Me.butOK.Location = New System.Drawing.Point(184, 344)
		Me.butOK.Name = "butOK"
		Me.butOK.Size = New System.Drawing.Size(75, 25)
		Me.butOK.TabIndex = 18
		Me.butOK.Text = "確定"
		'
		'butCancel
		'
		Me.butCancel.Location = New System.Drawing.Point(272, 344)
		Me.butCancel.Name = "butCancel"
		Me.butCancel.Size = New System.Drawing.Size(75, 25)
		Me.butCancel.TabIndex = 19
		Me.butCancel.Text = "取消"
		'
		'fmSetupDataBase2
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
		Me.ClientSize = New System.Drawing.Size(362, 383)
		Me.Controls.Add(Me.butTest)
		Me.Controls.Add(Me.butOK)
		Me.Controls.Add(Me.butCancel)
		Me.Controls.Add(Me.gbxDataBase)
		Me.Controls.Add(Me.gbxServer)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "fmSetupDataBase2"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "設定資料庫連線"
		Me.gbxDataBase.ResumeLayout(False)
		Me.gbxServer.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
