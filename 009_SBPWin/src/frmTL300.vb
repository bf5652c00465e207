''' <summary>
''' TL300 資料庫備份: DBBase's backup screen on the program's own database. MainForm may fill
''' txtFilePath1 before showing it; Load keeps that path.
''' </summary>
Public Class frmTL300
    Inherits WINBase.DBBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmTL300_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetConnString = New SBPDAL.DataObject().ConnectionString
        Me.LoadEvent()
    End Sub

    Private Sub butBrower1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBrower1.Click
        Me.BrowerBack()
    End Sub

    Private Sub butBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBackup.Click
        Me.BackupDatabase()
    End Sub
End Class
