''' <summary>
''' Adds no logic; all behaviour comes from the frmTestConnection base.
''' </summary>
Public Class frmTestHyperWeb

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

End Class
