' 資料庫 script 的內容: fmSetupDataBase2 載入時讀入後即清空檔案, SQLHelper.AppendData 執行它。
Public Class sqlScript
	Public Shared sqlString As String
End Class
