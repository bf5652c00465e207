' 設定作業的紀錄: 附加到程式目錄下的 InstallDataBase.log。
Public Class Log
	Public Shared Sub Write(ByVal text As String)
		' Any failure to open or write the log is swallowed, so the caller sees no exception.
		Try
			Dim sw As New StreamWriter(Path.Combine(Application.StartupPath, "InstallDataBase.log"), True)
			sw.WriteLine(Now.ToString("yyyy/MM/dd HH:mm:ss") & " " & text)
			sw.Close()
		Catch ex As Exception
		End Try
	End Sub
End Class
