Partial Class ReportForm
    '提供所有表單覆寫處置方法，以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        '不要移除這個程序
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer
    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具來修改這個程序。
    '請不要使用程式碼編輯器來修改這個程序。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CRV
        '
        Me.CRV.DisplayGroupTree = True
        Me.CRV.DisplayToolbar = True
        Me.CRV.Name = "CRV"
        Me.CRV.Size = New System.Drawing.Size(520, 297)
        '
        'ReportForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(520, 297)
        Me.Name = "ReportForm"
        Me.Text = "ReportForm"
        Me.ResumeLayout(False)

    End Sub
End Class
