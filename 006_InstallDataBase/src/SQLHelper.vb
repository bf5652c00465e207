Imports System.Text.RegularExpressions

' 資料庫連線: 測試連線、建立資料庫並執行 script、產生連線字串。
' AuthMode "1" = Windows 帳戶驗證, "2" = SQL Server 帳戶驗證 (LoginUser/Password)。
Public Class SQLHelper
	Public AuthMode As String = "2"
	Public LoginUser As String = ""
	Public Password As String = ""
	Public Server As String = "(local)"

	' 連線字串的格式由 WINBase.DBBase 與 DataObject.ServerName 解析 (以 ";" 分隔)。
	Public Function GetConnectionString(ByVal dbName As String) As String
		If AuthMode = "1" Then
			Return "Server=" & Server & ";Database=" & dbName & ";Integrated Security=SSPI"
		End If
		Return "Server=" & Server & ";Database=" & dbName & ";uid=" & LoginUser & ";pwd=" & Password
	End Function

	' 資料庫尚未建立時也要能測試, 所以連到 master。
	Public Function TestConnection(ByVal dbName As String) As Boolean
		Try
			Dim cn As New SqlConnection(GetConnectionString("master") & ";Connect Timeout=10")
			cn.Open()
			cn.Close()
			Return True
		Catch ex As Exception
			Log.Write("測試連線: " & dbName & " 失敗 " & ex.Message)
			MessageBox.Show("測試連線: " & dbName & " 失敗" & vbNewLine & ex.Message, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Return False
		End Try
	End Function

	' 執行 sqlScript.sqlString (沒有內容時讀 file), 以 GO 分批; 資料庫不存在時先建立。
	Public Function AppendData(ByVal db As String, ByVal file As String) As Boolean
		Dim script As String = sqlScript.sqlString
		Dim fileName As String = Path.Combine(Application.StartupPath, file)
		If (script Is Nothing OrElse script.Trim() = "") AndAlso IO.File.Exists(fileName) Then
			script = IO.File.ReadAllText(fileName)
		End If
		Try
			Dim cn As New SqlConnection(GetConnectionString(db))
			Try
				cn.Open()
			Catch exOpen As SqlException
				' The pool would repeat the failed login; the database is made from master.
				SqlConnection.ClearPool(cn)
				Dim cnMaster As New SqlConnection(GetConnectionString("master"))
				cnMaster.Open()
				Dim cmdCreate As New SqlCommand("CREATE DATABASE [" & db & "]", cnMaster)
				cmdCreate.ExecuteNonQuery()
				cnMaster.Close()
				' The pool keeps the failed open for a while; it is cleared so the new database is reached.
				SqlConnection.ClearPool(cn)
				cn.Open()
			End Try
			For Each batch As String In Regex.Split(script & "", "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
				If batch.Trim() <> "" Then
					Dim cmd As New SqlCommand(batch, cn)
					cmd.CommandTimeout = 0
					cmd.ExecuteNonQuery()
				End If
			Next
			cn.Close()
			Return True
		Catch ex As Exception
			Log.Write("資料更新: " & db & " 失敗 " & ex.Message)
			Return False
		End Try
	End Function
End Class
