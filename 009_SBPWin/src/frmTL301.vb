''' <summary>
''' TL301 資料庫還原: DBBase's screen turned to restore; the backup group's captions say so.
''' </summary>
Public Class frmTL301
    Inherits WINBase.DBBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmTL301_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetConnString = New SBPDAL.DataObject().ConnectionString
        Me.LoadEvent()
    End Sub

    Private Sub butBrower1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBrower1.Click
        Me.BrowerRestore()
    End Sub

    Private Sub butBackup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBackup.Click
        Me.RestoreDatabase()
    End Sub
End Class
