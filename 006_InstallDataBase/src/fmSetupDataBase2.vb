Option Explicit On 
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO

Public Class fmSetupDataBase2

	Public Sub New(ByVal ParamArray Args() As String)
		MyBase.New()

		' 此為 Windows Form 設計工具所需的程式碼。
		InitializeComponent()
		Dim CmdArgs As New Hashtable(Args.Length)
		Dim Index As Short
		Dim Key, Value As String
		For Each Temparg As String In Args
			' Look for the "=" character. 
			Index = Temparg.IndexOf("=")
			' Text after the first character up to "=" is the key (lowercased), the rest the value,
			' which keeps its case (a folder path): "/restore=yes" gives "restore" and "yes". An
			' argument with no "=" throws, and a repeated key throws in Add.
			Key = Temparg.Substring(1, Index - 1).ToLower()
			Value = Temparg.Substring(Index + 1)
			' add key/value pair to hash table. 
			CmdArgs.Add(Key, Value)
		Next

		If CmdArgs.ContainsKey("restore") Then
			If CmdArgs.Item("restore").ToString().ToLower() = "yes" Then
				isInstallDB = True
			Else
				isInstallDB = False
			End If
		End If

		If CmdArgs.ContainsKey("file") Then
			strTargetdir = CStr(CmdArgs.Item("file"))
		End If
	End Sub

	Public Sub New()
		MyBase.New()

		' 此為 Windows Form 設計工具所需的程式碼。
		InitializeComponent()

		'在 InitializeComponent() 呼叫之後加入任何初始化
	End Sub

	Private DATABASE As String = ConfigurationSettings.AppSettings.Get("DataBaseName")
	Private sourceData_Type As String = ConfigurationSettings.AppSettings("DataSourceType")
	Private sourceData_FILE As String = ConfigurationSettings.AppSettings.Get("DataSourceFileName")

	Private CONFIG_TAG As String = ConfigurationSettings.AppSettings.Get("ToChangeItemKey")
	Private config_OutputFile As String = ConfigurationSettings.AppSettings.Get("GeneratedConfigFileName")
	Public strTargetdir As String

	Private isInstallDB As Boolean = False
	Private isProcess As Boolean = False

	Private Sub SetupDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Dim isEdit As String = ConfigurationSettings.AppSettings("CanModifyServerName")

		' A missing key leaves the field disabled as the designer set it.
		If Not isEdit Is Nothing Then
			If isEdit.ToLower() = "true" Then
				txtServer.Enabled = True
			End If
		End If

		Dim isEditDBName As String = ConfigurationSettings.AppSettings("CanModifyDataBaseName")

		If Not isEditDBName Is Nothing Then
			If isEditDBName.ToLower = "true" Then
				txtDataBase.Enabled = True
			End If
		End If

		txtDataBase.Text = DATABASE

		txtPath.Enabled = isInstallDB
		Button1.Enabled = isInstallDB
		txtUser.Focus()

		Dim sqlFileReader As StreamReader
		Dim SqlFileWriter As StreamWriter
		Dim tmpFileName As String = Path.Combine(Application.StartupPath, sourceData_FILE)

		Try
			sqlFileReader = New StreamReader(tmpFileName)
			' 讀取 script 的內容，存至 sqlString
			sqlScript.sqlString = sqlFileReader.ReadToEnd()
			sqlFileReader.Close()
		Catch eSqlReader As Exception
			MessageBox.Show(eSqlReader.Message, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Error)
			butTest.Enabled = False
			Exit Sub
		End Try


		' 清空檔案
		Try
			' The script was read into sqlScript.sqlString just above, so it is truncated only
			' afterwards. A failed read is reported, leaves the file untouched and keeps the
			' connection test disabled.
			SqlFileWriter = New StreamWriter(tmpFileName)
			SqlFileWriter.Write("")
			SqlFileWriter.Close()
		Catch eSqlWriter As Exception
		End Try

	End Sub


	Private Sub rbtNTAuth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtNTAuth.CheckedChanged
		' CheckedChanged also fires on uncheck, so choosing SQL Server login re-enables these
		' fields.
		txtUser.Enabled = Not CType(sender, RadioButton).Checked
		txtPwd.Enabled = Not CType(sender, RadioButton).Checked
	End Sub

	Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
		'==================================================
		'首先建立並設定資料庫連線字串
		'==================================================
		Dim helper As New SQLHelper

		If rbtNTAuth.Checked Then
			helper.AuthMode = "1"
		Else
			helper.AuthMode = "2"
			helper.LoginUser = txtUser.Text
			helper.Password = txtPwd.Text
		End If

		helper.Server = txtServer.Text

		Dim result As New StringBuilder
		Dim success As Boolean
		Dim sPath As Object = txtPath.Text
		success = True

		'==================
		' 開始匯入資料庫資料
		'==================
		If success Then
			Select Case sourceData_Type
				Case "script"
					' Only "script" is accepted. Any other DataSourceType shows a message and
					' skips the import, and the configuration file is then not written.
					success = helper.AppendData(txtDataBase.Text, sourceData_FILE)
				Case Else
					MessageBox.Show("應用程式組態檔指定的DataSourceFileName錯誤," & vbNewLine & "請設定 dmp 或 script ", "訊息")
					success = False
			End Select
			If success Then
				result.Append("資料更新: " & txtDataBase.Text & " 成功" & vbNewLine)
			End If
		End If

		If Not success Then
			Log.Write("資料更新: " & txtDataBase.Text & " 失敗")
			MessageBox.Show("資料更新: " & txtDataBase.Text & " 失敗", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		' 清空 script 檔案內容
		If File.Exists(Path.Combine(Application.StartupPath, sourceData_FILE)) Then
			Dim sqlFileWriter As New StreamWriter(Path.Combine(Application.StartupPath, sourceData_FILE))
			sqlFileWriter.Write("")
			sqlFileWriter.Close()
		End If


		'==================
		' 更新各應用程式組態檔中必要的資料(key/value)
		'==================
		Dim config As New ConfigSetting
		Dim connStr As String
		Dim dbname As String = txtDataBase.Text

		' 取得資料庫連線字串
		connStr = helper.GetConnectionString(dbname)

		' 更新應用程式組態檔
		Try
			' strTargetdir is joined with no separator, so it must end in a path separator. Without
			' a file argument it is Nothing and the bare file name is used.
			If config.Generate(strTargetdir & config_OutputFile, CONFIG_TAG, connStr) Then
				result.Append("應用程式組態檔(" & config_OutputFile & ") 編輯 (" _
					& CONFIG_TAG & ") 成功" & vbNewLine)
			End If
		Catch ex As Exception
			result.Append(ex.Message)
		End Try

		Log.Write(result.ToString())

		' Set before Close so the Closing handler does not ask for confirmation again.
		isProcess = True
		MyBase.Close()
	End Sub

	Private Sub butTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTest.Click
		CheckConnection()
	End Sub

	Private Sub CheckConnection()
		Dim helper As New SQLHelper

		If rbtNTAuth.Checked Then
			helper.AuthMode = "1"
		Else
			helper.AuthMode = "2"
			helper.LoginUser = txtUser.Text
			helper.Password = txtPwd.Text
		End If
		helper.Server = txtServer.Text

		Dim _dbName As String = txtDataBase.Text
		Dim success As Boolean

		success = helper.TestConnection(_dbName)
		Dim msg As String = "測試連線: " & _dbName & " 成功"

		If success Then
			MessageBox.Show(msg, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
			' butOK starts disabled and is only enabled by a successful test. A failed test
			' disables it again.
			butOK.Enabled = True

		Else
			butOK.Enabled = False
		End If
	End Sub

	Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
		Log.Write("取消設定資料庫連線作業")
		Dim r As DialogResult = MessageBox.Show _
			("取消設定可能導致應用程式無法執行，您確定要取消嗎?", "Information", _
			MessageBoxButtons.YesNo, MessageBoxIcon.Stop, _
			MessageBoxDefaultButton.Button2)

		If r = Windows.Forms.DialogResult.Yes Then
			' Set before Close so the Closing handler does not ask a second time.
			isProcess = True
			Me.Close()
		End If
	End Sub

	Private Sub SetupDB_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

		' Closing any other way asks first; answering No cancels the close.
		If Not isProcess Then
			Dim r As DialogResult = MessageBox.Show _
					  ("取消設定可能導致應用程式無法執行，您確定要取消嗎?", "Information", _
					  MessageBoxButtons.YesNo, MessageBoxIcon.Stop, _
					  MessageBoxDefaultButton.Button2)

			If r = Windows.Forms.DialogResult.Yes Then
				e.Cancel = False
			Else
				e.Cancel = True
			End If

		Else
			e.Cancel = False
		End If
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		Dim folderDlg As New FolderBrowserDialog
		If folderDlg.ShowDialog() = DialogResult.OK Then
			txtPath.Text = folderDlg.SelectedPath
		End If
	End Sub
End Class
