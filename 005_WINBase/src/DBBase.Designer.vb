Partial Class DBBase
    Inherits WINBase.FormBase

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
    Friend WithEvents butTest As MyXPButton.MyXPButton
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents rbtNTAuth As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSQLAuth As System.Windows.Forms.RadioButton
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents gbxServer As System.Windows.Forms.GroupBox
    Public WithEvents txtFilePath1 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Protected Friend WithEvents butBackup As MyXPButton.MyXPButton
    Protected Friend WithEvents gbxBackup As System.Windows.Forms.GroupBox
    Protected Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlDataAdapter1 As System.Data.SqlClient.SqlDataAdapter
    Protected Friend WithEvents butBrower1 As MyXPButton.MyXPButton
    Protected Friend WithEvents Label7 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.gbxServer = New System.Windows.Forms.GroupBox
        Me.butTest = New MyXPButton.MyXPButton
        Me.txtPwd = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.rbtNTAuth = New System.Windows.Forms.RadioButton
        Me.rbtSQLAuth = New System.Windows.Forms.RadioButton
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.gbxBackup = New System.Windows.Forms.GroupBox
        Me.txtFilePath1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.butBrower1 = New MyXPButton.MyXPButton
        Me.butBackup = New MyXPButton.MyXPButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand
        Me.SqlDataAdapter1 = New System.Data.SqlClient.SqlDataAdapter
        Me.GroupBox3.SuspendLayout()
        Me.gbxServer.SuspendLayout()
        Me.gbxBackup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(552, 72)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "說明"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(72, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(400, 40)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = ChrW(127) & "建議您定期備份系統資料，以便於日後機器更新或系統重新安裝程式時，可以保留及延用目前完整的系統資料。"
        '
        'gbxServer
        '
        Me.gbxServer.BackColor = System.Drawing.Color.Transparent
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
        Me.gbxServer.Location = New System.Drawing.Point(16, 88)
        Me.gbxServer.Name = "gbxServer"
        Me.gbxServer.Size = New System.Drawing.Size(552, 184)
        Me.gbxServer.TabIndex = 32
        Me.gbxServer.TabStop = False
        Me.gbxServer.Text = "連線 SQL Server"
        '
        'butTest
        '
        Me.butTest.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butTest.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butTest.BtnStyle = MyXPButton.emunType.XPStyle.MSOffice2003
        Me.butTest.Location = New System.Drawing.Point(384, 144)
        Me.butTest.Name = "butTest"
        Me.butTest.Size = New System.Drawing.Size(72, 24)
        Me.butTest.TabIndex = 25
        Me.butTest.Text = "測試連線"
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(256, 144)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(120, 23)
        Me.txtPwd.TabIndex = 4
        Me.txtPwd.TabStop = False
        Me.txtPwd.Text = ""
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(256, 120)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(120, 23)
        Me.txtUser.TabIndex = 3
        Me.txtUser.TabStop = False
        Me.txtUser.Text = "sa"
        '
        'rbtNTAuth
        '
        Me.rbtNTAuth.Location = New System.Drawing.Point(168, 56)
        Me.rbtNTAuth.Name = "rbtNTAuth"
        Me.rbtNTAuth.Size = New System.Drawing.Size(152, 24)
        Me.rbtNTAuth.TabIndex = 1
        Me.rbtNTAuth.Text = "Window 的帳號驗證"
        '
        'rbtSQLAuth
        '
        Me.rbtSQLAuth.Location = New System.Drawing.Point(168, 88)
        Me.rbtSQLAuth.Name = "rbtSQLAuth"
        Me.rbtSQLAuth.Size = New System.Drawing.Size(208, 24)
        Me.rbtSQLAuth.TabIndex = 2
        Me.rbtSQLAuth.Text = "SQL Server 的帳號驗證"
        '
        'txtServer
        '
        Me.txtServer.Enabled = False
        Me.txtServer.Location = New System.Drawing.Point(160, 24)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(144, 23)
        Me.txtServer.TabIndex = 0
        Me.txtServer.Text = "(local)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(72, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "連線使用："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(72, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "伺服器名稱："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(184, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "密碼："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(184, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "登入名稱："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxBackup
        '
        Me.gbxBackup.BackColor = System.Drawing.Color.Transparent
        Me.gbxBackup.Controls.Add(Me.txtFilePath1)
        Me.gbxBackup.Controls.Add(Me.Label5)
        Me.gbxBackup.Controls.Add(Me.butBrower1)
        Me.gbxBackup.Controls.Add(Me.butBackup)
        Me.gbxBackup.Location = New System.Drawing.Point(16, 280)
        Me.gbxBackup.Name = "gbxBackup"
        Me.gbxBackup.Size = New System.Drawing.Size(552, 80)
        Me.gbxBackup.TabIndex = 34
        Me.gbxBackup.TabStop = False
        Me.gbxBackup.Text = "系統資料備份"
        '
        'txtFilePath1
        '
        Me.txtFilePath1.Location = New System.Drawing.Point(80, 40)
        Me.txtFilePath1.Name = "txtFilePath1"
        Me.txtFilePath1.Size = New System.Drawing.Size(296, 23)
        Me.txtFilePath1.TabIndex = 0
        Me.txtFilePath1.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(80, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "請選擇備份檔案儲存路徑："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butBrower1
        '
        Me.butBrower1.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butBrower1.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butBrower1.BtnStyle = MyXPButton.emunType.XPStyle.MSOffice2003
        Me.butBrower1.Location = New System.Drawing.Point(384, 40)
        Me.butBrower1.Name = "butBrower1"
        Me.butBrower1.Size = New System.Drawing.Size(72, 24)
        Me.butBrower1.TabIndex = 24
        Me.butBrower1.Text = "瀏覽"
        '
        'butBackup
        '
        Me.butBackup.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.butBackup.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.butBackup.BtnStyle = MyXPButton.emunType.XPStyle.MSOffice2003
        Me.butBackup.Location = New System.Drawing.Point(464, 40)
        Me.butBackup.Name = "butBackup"
        Me.butBackup.Size = New System.Drawing.Size(75, 24)
        Me.butBackup.TabIndex = 24
        Me.butBackup.Text = "資料備份"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "資料備份檔 (*.HDB)|*.HDB"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "資料備份檔 (*.HDB)|*.HDB"
        '
        'SqlDataAdapter1
        '
        Me.SqlDataAdapter1.DeleteCommand = Me.SqlDeleteCommand1
        Me.SqlDataAdapter1.InsertCommand = Me.SqlInsertCommand1
        Me.SqlDataAdapter1.SelectCommand = Me.SqlSelectCommand1
        Me.SqlDataAdapter1.UpdateCommand = Me.SqlUpdateCommand1
        '
        'DBBase
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(584, 383)
        Me.Controls.Add(Me.gbxBackup)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.gbxServer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "DBBase"
        Me.Text = "資料庫備份"
        Me.GroupBox3.ResumeLayout(False)
        Me.gbxServer.ResumeLayout(False)
        Me.gbxBackup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
