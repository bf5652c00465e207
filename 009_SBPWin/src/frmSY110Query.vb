' Lets the user enter a begin ID, an end ID and a user name, and exposes those text box values to
' other code through read-only properties. Pressing either user ID combo box opens a selection
' dialog; a non-empty ID chosen there is written into the matching text box. Option Strict Off
' allows the late-bound sender.Name and sender.Location calls.
Option Strict Off
Option Explicit On 
Imports WINBase
Public Class frmSY110Query
    Inherits QueryFormBase

#Region "取得選取資料"
    ''' <summary>
    ''' Each property returns the text box content untrimmed.
    ''' </summary>
    Friend ReadOnly Property BegID() As String
        Get
            BegID = txBegID.Text
        End Get
    End Property
    Friend ReadOnly Property EndID() As String
        Get
            EndID = txEndID.Text
        End Get
    End Property
    Friend ReadOnly Property UserName() As String
        Get
            UserName = txUserName.Text
        End Get
    End Property

    Private Sub cboBegUserID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegUserID.MouseDown, cboEndUserID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim oSelect As frmSelectData
        Dim fx, fy As Integer
        Dim sName As String
        fx = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        ' The dialog's top edge goes under the pressed combo box: with form Y 100, group Y 10,
        ' combo Y 40 and height 21, fy is 23+100+10+40+21 = 194.
        fy = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 7 drops the six-character prefix, so both combo names pass "UserID".
        oSelect = New frmSelectData(fx, fy, Mid(sender.name, 7))
        oSelect.SetParentForm = Me
        sName = sender.name
        Select Case sName
            Case "cboBegUserID"
                oSelect.OriDataID = txBegID.Text
                ' The text box keeps its old value unless the dialog returns OK with a non-empty
                ' DataID.
                If oSelect.ShowDialog() = DialogResult.OK Then
                    If oSelect.DataID <> "" Then
                        txBegID.Text = oSelect.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndUserID"
                oSelect.OriDataID = txEndID.Text.Trim
                If oSelect.ShowDialog() = DialogResult.OK Then
                    If oSelect.DataID <> "" Then
                        txEndID.Text = oSelect.DataID
                        txEndID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        oSelect.Dispose()

    End Sub
#End Region

    Private Sub cboEndUserID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEndUserID.SelectedIndexChanged

    End Sub
End Class
