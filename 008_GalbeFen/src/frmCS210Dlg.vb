' A print-options dialog that collects an end date, a product ID range, a cost-type index and a
' zero-print flag, and exposes them as read-only properties. Clicking either product combo opens a
' selection dialog placed under that combo, which fills the matching text box. Confirming print
' opens a report form and hands it this dialog. On load, the cost type defaults from company setup
' data.
Imports SBPDAL

Public Class frmCS210Dlg
    Inherits WINBase.PrintFormBase

    Public ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property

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

    Public ReadOnly Property CostType() As String
        Get
            ' Returns the selected index converted to text, so the second entry gives "1".
            Return cboCostType.SelectedIndex
        End Get
    End Property

    Public ReadOnly Property ZeroPrint() As Boolean
        Get
            Return chkBox.Checked
        End Get
    End Property

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        ' Keeps the text box that EndDate reads in step with the picker, formatted as a short
        ' date.
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegProductID.MouseDown, cboEndProductID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim X, Y As Integer
        ' Both combos use txBegProductID's horizontal offset; Y places the dialog just below
        ' whichever combo was clicked.
        X = 3 + Me.Location.X + GroupBox1.Location.X + txBegProductID.Location.X
        Y = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 7 drops the six-character prefix, so both "cboBegProductID" and
        ' "cboEndProductID" pass "ProductID".
        Dim selectDialog As New WINBase.frmSelectData(X, Y, Mid(sender.name, 7))
        selectDialog.SetParentForm = Me
        Select Case sender.name
            Case "cboBegProductID"
                selectDialog.OriDataID = txBegProductID.Text
                If selectDialog.ShowDialog() = DialogResult.OK Then
                    ' An empty selection leaves the current ID unchanged.
                    If selectDialog.DataID <> "" Then
                        txBegProductID.Text = selectDialog.DataID
                        txBegProductID.Focus()
                    End If
                End If
            Case "cboEndProductID"
                selectDialog.OriDataID = txEndProductID.Text.Trim
                If selectDialog.ShowDialog() = DialogResult.OK Then
                    If selectDialog.DataID <> "" Then
                        txEndProductID.Text = selectDialog.DataID
                        txEndProductID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        selectDialog.Dispose()
    End Sub

    Private Sub frmCS210Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim ReportDlg As New ReportFormCS(Me)
        ReportDlg.Show()
    End Sub

    Private Sub frmCS210Dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim setup As New SetParameter
        Dim comCostType As String

        comCostType = setup.GetCompanyData("comCostType")
        ' An empty setting falls back to index 0; otherwise the text converts implicitly, so "2"
        ' selects the third entry.
        comCostType = IIf(comCostType = "", 0, comCostType)
        cboCostType.SelectedIndex = comCostType
    End Sub

End Class
