' Dialog for running the year-end closing, which is only allowed on the database host machine. The
' user must tick all six checkboxes before the options panel and OK button unlock. Side buttons
' open related dialogs modally. OK asks for confirmation, copies the cost type, account type and
' end date into a CSAccounting object, and reports its result.
Option Strict Off
Public Class frmCS300Dlg
    Inherits WINBase.PrintFormBase

#Region "表單事件"
    Private Sub frmCS300Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        If MessageBox.Show("是否確定要執行年底結作業？", "訊息", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
            Return
        End If

        Dim ErrStr As String = ""
        Dim Cst As New MidaTo.CSAccounting

        With Cst
            .AvgCostType = cboCostType.SelectedIndex
            ' The account type value is one-based: the first list item is sent as 1.
            .AccountType = cboAccountType.SelectedIndex + 1
            .EndDate = txEndDate.Text
            Try
                ' CreateDataset reports failure by returning a message, and an empty string means
                ' success; a thrown exception's message goes into the same variable, so both
                ' failure paths show the same box.
                ErrStr = .CreateDataset()
            Catch ex As Exception
                ErrStr = ex.Message
            End Try
        End With

        If ErrStr = "" Then
            MessageBox.Show("結轉作業完成！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("結轉作業失敗！" & Chr(13) & ErrStr, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub chk1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk1.CheckedChanged, chk2.CheckedChanged, chk3.CheckedChanged, chk4.CheckedChanged, chk5.CheckedChanged, chk6.CheckedChanged
        ' This handler is shared by all six checkboxes, so any single uncheck disables both the
        ' panel and OK again.
        Panel3.Enabled = chk1.Checked And chk2.Checked And chk3.Checked And chk4.Checked And chk5.Checked And chk6.Checked
        bnOK.Enabled = chk1.Checked And chk2.Checked And chk3.Checked And chk4.Checked And chk5.Checked And chk6.Checked
    End Sub

    Private Sub bnTL200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnTL200.Click
        Using dlg As New frmTL200()
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub bnAvgCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAvgCost.Click
        Using dlg As New AvgCost.frmCostProcess
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub bnTL300_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnTL300.Click
        Using dlg As New frmTL300()
            dlg.ShowDialog(Me)
        End Using
    End Sub
#End Region

    Private Sub frmCS300Dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the Date for December 31 of the current year and assigns it to Text, so it is
        ' shown in the machine's date format.
        txEndDate.Text = CDate(CStr(Year(Today)) & "/12/31")
        cboAccountType.SelectedIndex = 0

        Dim Str As String
        Dim prm As New SBPDAL.SetParameter
        Str = prm.GetCompanyData("comCostType")
        ' An empty company setting falls back to the first cost-type entry.
        Str = IIf(Str = "", 0, Str)
        Me.cboCostType.SelectedIndex = CInt(Str)
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        ' Keeps the text box in step with the date picker, in short-date form.
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub frmCS300Dlg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub frmCS300Dlg_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles MyBase.Invalidated
        ' Invalidated fires on every repaint, the message box's own included, so the check runs
        ' once; otherwise each answered box raised the next one and the form never closed.
        Static blnChecked As Boolean
        If blnChecked Then Return
        blnChecked = True
        Dim da As New SBPDAL.DataObject
        Dim svr As String = da.ServerName()

        ' Only "(local)" or "." pass.
        If svr <> "(local)" And svr <> "." Then
            MessageBox.Show("年底結轉作業，必須在主機才能執行，請至主機執行年底結轉！！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub
End Class
