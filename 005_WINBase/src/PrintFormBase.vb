''' <summary>
''' Base of the report-criteria dialogs: GroupBox1 holds the criteria; bnOK raises PrintOK_Click
''' and leaves the dialog open, bnCancel closes it.
''' </summary>
Public Class PrintFormBase
    Inherits FormBase

    Public Event PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    Protected WithEvents bnOK As MyXPButton.MyXPButton
    Protected WithEvents bnCancel As MyXPButton.MyXPButton
    Protected WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.bnOK = New MyXPButton.MyXPButton
        Me.bnCancel = New MyXPButton.MyXPButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(400, 136)
        Me.bnOK.Location = New System.Drawing.Point(248, 160)
        Me.bnOK.Size = New System.Drawing.Size(72, 26)
        Me.bnOK.Text = "確定"
        Me.bnCancel.Location = New System.Drawing.Point(336, 160)
        Me.bnCancel.Size = New System.Drawing.Size(72, 26)
        Me.bnCancel.Text = "取消"
        Me.ClientSize = New System.Drawing.Size(434, 195)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.bnCancel)
    End Sub

    Private Sub PrintFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A dialog whose designer sets a smaller ClientSize but not the buttons (frmSY110Dlg) gets
        ' them back inside, at the bottom.
        If bnOK.Bottom > ClientSize.Height Then
            bnOK.Top = ClientSize.Height - bnOK.Height - 8
            bnCancel.Top = bnOK.Top
        End If
    End Sub

    Private Sub bnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnOK.Click
        RaiseEvent PrintOK_Click(Me, e)
    End Sub

    Private Sub bnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        Me.Close()
    End Sub
End Class
