<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTL301
    Inherits WINBase.DBBase

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Form 的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序; the controls come from DBBase.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbxBackup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Text = "還原將以備份檔的資料取代目前所有的系統資料，執行前請先備份目前的資料，並請所有使用者離開系統。"
        '
        'gbxBackup
        '
        Me.gbxBackup.Text = "系統資料還原"
        '
        'Label5
        '
        Me.Label5.Text = "請選擇欲還原的備份檔案："
        '
        'butBackup
        '
        Me.butBackup.Text = "資料還原"
        '
        'frmTL301
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(584, 383)
        Me.Name = "frmTL301"
        Me.Text = "資料庫還原"
        Me.gbxBackup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
