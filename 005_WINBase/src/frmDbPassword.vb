''' <summary>
''' Asks for the backup file's password: for a backup it may be left off (EnablePassword
''' False); for a restore (New(True)) it is the one the backup was made with.
''' </summary>
Public Class frmDbPassword
    Inherits System.Windows.Forms.Form

    Private chkPassword As New System.Windows.Forms.CheckBox
    Private txtPassword As New System.Windows.Forms.TextBox
    Private WithEvents butOK As New System.Windows.Forms.Button
    Private butCancel As New System.Windows.Forms.Button

    Public Sub New()
        Me.New(False)
    End Sub

    ''' <summary>
    ''' isRestore changes only the check box caption and the title. The controls and the check on OK
    ''' are the same for backup and restore.
    ''' </summary>
    Public Sub New(ByVal isRestore As Boolean)
        MyBase.New()
        chkPassword.Text = If(isRestore, "備份檔有密碼", "備份檔設定密碼")
        chkPassword.Location = New Point(16, 16)
        chkPassword.Size = New Size(240, 20)
        txtPassword.PasswordChar = "*"c
        txtPassword.Location = New Point(16, 44)
        txtPassword.Size = New Size(240, 22)
        butOK.Text = "確定"
        butOK.Location = New Point(96, 80)
        butCancel.Text = "取消"
        butCancel.Location = New Point(180, 80)
        ' Cancel ends a modal dialog through its DialogResult alone. butOK has no DialogResult, so
        ' its Click handler decides whether the dialog ends.
        butCancel.DialogResult = DialogResult.Cancel
        ' The text box follows the check box. It starts disabled because the check box starts
        ' unchecked.
        AddHandler chkPassword.CheckedChanged, Sub() txtPassword.Enabled = chkPassword.Checked
        txtPassword.Enabled = False
        Me.Controls.AddRange(New Control() {chkPassword, txtPassword, butOK, butCancel})
        Me.Text = If(isRestore, "還原密碼", "備份密碼")
        Me.ClientSize = New Size(272, 116)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AcceptButton = butOK
        Me.CancelButton = butCancel
    End Sub

    Public ReadOnly Property EnablePassword() As Boolean
        Get
            Return chkPassword.Checked
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            ' Text typed before unchecking is ignored: an unchecked box yields "", which matches
            ' EnablePassword False.
            Return If(chkPassword.Checked, txtPassword.Text, "")
        End Get
    End Property

    Private Sub butOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' A checked box with no text keeps the dialog open, so an OK with EnablePassword True
        ' comes with a non-empty Password.
        If chkPassword.Checked AndAlso txtPassword.Text = "" Then
            MessageBox.Show("請輸入密碼", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
