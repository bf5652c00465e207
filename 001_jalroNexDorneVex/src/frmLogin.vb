''' <summary>
''' Log-in dialog: the user ID and password are checked against the Users table, and the user
''' becomes the thread principal that MainForm and SecUser read.
''' </summary>
Public Class frmLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bnOK_Click reads the user ID and the password from these two text boxes, so changing their
    ''' contents changes what the Users check receives.
    ''' </summary>
    Friend WithEvents txtUserID As New TextBox
    Friend WithEvents txtPassword As New TextBox
    Friend WithEvents bnOK As New Button
    Friend WithEvents bnCancel As New Button

    Public Sub New()
        Text = "DorneVex 登入"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(280, 130)
        Dim lblUserID As New Label With {.Text = "使用者代號", .Location = New Point(16, 20), .AutoSize = True}
        Dim lblPassword As New Label With {.Text = "密碼", .Location = New Point(16, 52), .AutoSize = True}
        txtUserID.SetBounds(100, 16, 160, 22)
        txtPassword.SetBounds(100, 48, 160, 22)
        txtPassword.PasswordChar = "*"c
        bnOK.Text = "登入"
        bnOK.SetBounds(100, 88, 75, 26)
        bnCancel.Text = "取消"
        bnCancel.SetBounds(185, 88, 75, 26)
        ' Cancel closes the dialog by itself with DialogResult.Cancel, and Main then stops. bnOK
        ' has no DialogResult of its own, so a failed check can keep the dialog open.
        bnCancel.DialogResult = DialogResult.Cancel
        ' Enter runs the bnOK_Click check, and Esc acts like Cancel.
        AcceptButton = bnOK
        CancelButton = bnCancel
        Controls.AddRange(New Control() {lblUserID, txtUserID, lblPassword, txtPassword, bnOK, bnCancel})
    End Sub

    Private Sub bnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bnOK.Click
        Dim objSY140 As New SBPDAL.SY140
        objSY140.UserID = txtUserID.Text
        objSY140.OldPassword = txtPassword.Text
        ' On a wrong ID or password the dialog stays open and focus goes back to the password box.
        If Not objSY140.CheckUserPassword() Then
            MessageBox.Show("使用者代號或密碼錯誤!!", "登入", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
            Return
        End If
        ' The principal is set before DialogResult = OK closes the dialog, so the main window that
        ' Main opens next already sees the logged-in user.
        Dim helper As New jalroNex.Common.WinAppHelper
        helper.SetPrincipal(txtUserID.Text)
        DialogResult = DialogResult.OK
    End Sub

End Class
