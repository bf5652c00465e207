' A password-change dialog: each box is checked as focus leaves it, and OK runs all three checks
' again in order before writing the new password through the shared objSY140. CheckOldPassword
' fills objSY140's user ID and old password, and the update call on that same object comes after
' it. Success closes the form without further checks, while failure leaves it open.
Imports SBPDAL.SY140
Imports SBPDAL.SecUser
Public Class frmSY140
    Inherits WINBase.QueryFormBase

    ''' <summary>
    ''' Carries state from checking to updating: UserID and OldPassword are set by the check, and
    ''' NewPassword is set just before the update.
    ''' </summary>
    Dim objSY140 As SBPDAL.SY140 = New SBPDAL.SY140
    Dim objSecUser As SBPDAL.SecUser = New SBPDAL.SecUser

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具的必要項。
        InitializeComponent()
        ' Cancel leaves even from an empty box, whose check would otherwise hold the focus.
        bnCancel.CausesValidation = False
    End Sub

#End Region

    Private Sub frmSY140_QueryOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.QueryOK_Click
        ' A failed check shows its own message first, so that path shows two message boxes.
        If UpdatePassword() = False Then
            MessageBox.Show("密碼更新失敗!", "密碼變更", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("密碼變更完成!", "密碼變更", MessageBoxButtons.OK, MessageBoxIcon.Information)
            CloseUnchecked()
        End If
    End Sub

    Private Sub txPrevPasswordCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txPrevPasswordCode.Validating
        ' A blank old password is skipped here so focus can move on, but the OK path still checks
        ' it.
        If txPrevPasswordCode.Text.Trim <> "" Then
            If Not CheckOldPassword() Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub txNewPasswordCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txNewPasswordCode.Validating
        If txNewPasswordCode.Text.Trim <> "" Then
            If Not CheckNewPasswordNonNull() Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub txConfirmPasswordCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txConfirmPasswordCode.Validating
        ' This check runs even when the box is blank, so an empty confirm box passes only while
        ' the new box is also empty.
        If Not CheckConfirmPassword() Then
            e.Cancel = True
        End If
    End Sub

    Private Function CheckOldPassword() As Boolean
        objSY140.UserID = SBPDAL.SecUser.GetUserName
        objSY140.OldPassword = txPrevPasswordCode.Text.Trim
        If objSY140.CheckUserPassword() = False Then
            MessageBox.Show("原使用者密碼錯誤!", "密碼格式錯誤", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            Return True
        End If
    End Function

    Private Function CheckNewPasswordNonNull() As Boolean
        If Trim(Me.txNewPasswordCode.Text) = "" Then
            MessageBox.Show("密碼不可空白!", "密碼格式錯誤", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            Return True
        End If
    End Function

    Private Function CheckConfirmPassword() As Boolean
        ' The texts are compared untrimmed, so "abc " against "abc" fails, while the value stored
        ' is the trimmed confirm text.
        If Me.txNewPasswordCode.Text <> Me.txConfirmPasswordCode.Text Then
            MessageBox.Show("新密碼與確認密碼不一致, 請重新輸入!", "密碼格式錯誤", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            Return True
        End If
    End Function

    Private Function UpdatePassword() As Boolean
        'Check user Old password
        If CheckOldPassword() = False Then Return False
        'Check user new password is not blank
        If CheckNewPasswordNonNull() = False Then Return False
        'Check user input new password equals to confirm new password
        If CheckConfirmPassword() = False Then Return False

        'Update new password
        objSY140.NewPassword = txConfirmPasswordCode.Text.Trim
        If objSY140.UpdatePassword() = False Then Return False

        Return True
    End Function

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        CloseUnchecked()
    End Sub

    ''' <summary>
    ''' Closes without the checks above: Mono validates every box when a form closes, and the old
    ''' password no longer matches once it is changed.
    ''' </summary>
    Private Sub CloseUnchecked()
        ' With CausesValidation cleared on these three boxes, their Validating handlers do not run
        ' during Close.
        For Each tb As Control In New Control() {txPrevPasswordCode, txNewPasswordCode, txConfirmPasswordCode}
            tb.CausesValidation = False
        Next
        Me.Close()
    End Sub

End Class
