Partial Public Class ReportFormCS

#Region " Windows 窗體設計工具產生的程式碼 "

    '窗體覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗體設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows 窗體設計工具所需的程序
    '可以使用 Windows 窗體設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'CRV
        '
        Me.CRV.DisplayGroupTree = True
        Me.CRV.DisplayToolbar = True
        Me.CRV.Name = "CRV"
        Me.CRV.Size = New System.Drawing.Size(490, 335)
        '
        'ReportForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
        Me.ClientSize = New System.Drawing.Size(490, 335)
        Me.Name = "ReportForm"
        Me.Text = "ReportForm"

    End Sub

#End Region

End Class
