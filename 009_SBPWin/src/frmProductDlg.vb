''' <summary>
''' Dialog that collects a product ID range and a safe-stock checkbox for a report. Pressing the
''' mouse on either combo opens a selection popup whose choice fills the matching text box. Print
''' opens ReportForm with this dialog as its argument, and the read-only properties expose the range
''' and flag.
''' </summary>
Public Class frmProductDlg
    Inherits WINBase.PrintFormBase

    Public ReadOnly Property BegID() As String
        Get
            Return txBegProductID.Text
        End Get
    End Property

    Public ReadOnly Property EndID() As String
        Get
            Return txEndProductID.Text
        End Get
    End Property

    Public ReadOnly Property LessSafeStock() As Boolean
        Get
            Return chkBox.Checked
        End Get
    End Property

    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboEndProductID.MouseDown, cboBegProductID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)

        Dim X, Y As Integer
        X = 3 + Me.Location.X + GroupBox1.Location.X + txBegProductID.Location.X
        ' Adding the sender's Y and height places the popup just below whichever combo was
        ' clicked; X uses the begin text box for both.
        Y = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 7 drops the six-character "cboBeg" or "cboEnd" prefix, leaving
        ' "ProductID".
        Dim frmSS As WINBase.frmSelectData = New WINBase.frmSelectData(X, Y, Mid(sender.name, 7))
        frmSS.SetParentForm = Me
        Select Case sender.name
            Case "cboBegProductID"
                frmSS.OriDataID = txBegProductID.Text
                If frmSS.ShowDialog = DialogResult.OK Then
                    ' On OK with an empty DataID, the text box keeps its old value.
                    If frmSS.DataID <> "" Then
                        txBegProductID.Text = frmSS.DataID
                        txBegProductID.Focus()
                    End If
                End If
            Case "cboEndProductID"
                frmSS.OriDataID = txEndProductID.Text.Trim
                If frmSS.ShowDialog = DialogResult.OK Then
                    If frmSS.DataID <> "" Then
                        txEndProductID.Text = frmSS.DataID
                        txEndProductID.Focus()
                    End If
                End If

        End Select
        ' Forms shown with ShowDialog are not disposed when they close, so they are disposed here.
        frmSS.Dispose()
    End Sub

    Private Sub frmProductDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim frm As New ReportForm(Me)
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub
End Class
