''' <summary>
''' The "please wait" window shown on its own thread during a database backup or restore. It
''' has no buttons; DBBase hides it from its own thread when the work ends.
''' </summary>
Public Class frmWait2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.New(False)
    End Sub

    Public Sub New(ByVal isRestore As Boolean)
        MyBase.New()
        Dim lblWait As New System.Windows.Forms.Label
        lblWait.Dock = DockStyle.Fill
        lblWait.TextAlign = ContentAlignment.MiddleCenter
        lblWait.Text = If(isRestore, "資料還原中，請稍候...", "資料備份中，請稍候...")
        Me.Controls.Add(lblWait)
        Me.Text = "訊息"
        Me.ClientSize = New System.Drawing.Size(280, 80)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.TopMost = True
    End Sub
End Class
