Partial Class ReportForm
    Inherits WINBase.ReportFormBase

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

End Class
