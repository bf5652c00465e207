' 資料庫設定程式的進入點: 命令列參數 (/restore=yes, /file=<資料夾>) 交給 fmSetupDataBase2。
Module StartUp

	<STAThread()> _
	Public Sub Main(ByVal Args() As String)
		Application.EnableVisualStyles()
		Application.Run(New fmSetupDataBase2(Args))
	End Sub

End Module
