' Maintains the bank table on a SingleFormBase form. RunLoadData builds the dataset from objBank
' and binds the text boxes, the code list and the grid to it. It then hands the dataset to the
' base class through InitDataAccessObject. bmMaster, taken from the same binding context, gives
' the current row that txBankID_Validating compares against, so loading must run before any edit.
' RunLookupData stores the query dialog's filters on objBank and then reloads.
Imports MidaTo
Imports SBPIDAL
Imports SBPDAL
Imports WINBase
Imports WINBase.FunctionControl
Public Class frmBank
    Inherits WINBase.SingleFormBase
    Private objBank As New Bank
    Private objUti As New SBPDAL.Utility
    Private dsBank As DataSet
    ''' <summary>
    ''' Set only in RunLoadData; it shares one position with every control bound to the Bank table.
    ''' </summary>
    Private bmMaster As BindingManagerBase

    Private Sub frmBank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGridUIFormat(DataGrid1)
        SetTextBoxSelectionLength(GroupBox1)
    End Sub
    Private Sub cboID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Setting SelectedValue to the typed code moves the shared position to the row
                ' with that BankID, if one exists.
                cboID.SelectedValue = cboID.Text
                txBankID.Visible = True
                txBankID.Focus()
        End Select
    End Sub
    Private Sub cboID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.DropDown
        txBankID.Visible = False
    End Sub
    Private Sub cboID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted
        txBankID.Visible = True
        txBankID.Focus()
    End Sub
    Private Sub txBankID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txBankID.Validating
        Dim tmp As String
        Select Case CurrActionMode
            Case FormActionMode.Browse, FormActionMode.View, FormActionMode.Delete
                Exit Sub
        End Select
        Select Case True
            Case Else
                ' The code is trimmed and uppercased, so " ab1 " is checked as "AB1".
                tmp = UCase(txBankID.Text.Trim)
                If tmp = "" Then

                    ' An empty code skips the duplicate check.
                    Exit Sub
                Else
                    If Not CurrActionMode = FormActionMode.Add Then
                        ' The current row is taken from the binding, which follows the grid's
                        ' sort order.
                        Dim OldData As String
                        ' OldData stays Nothing when the stored BankID is null, so the comparison
                        ' below fails and the check goes on.
                        Dim drCur As DataRow = CType(bmMaster.Current, DataRowView).Row
                        If Not TypeOf drCur("BankID") Is DBNull Then
                            OldData = UCase(drCur("BankID")).ToString.Trim
                        End If

                        ' When a row's code is left unchanged, CheckBankID is not called.
                        If tmp = OldData Then Exit Sub
                    End If
                    If objBank.CheckBankID(tmp) = False Then
                        ShowErrorMessage("銀行編號輸入重覆")
                        If CurrActionMode = FormActionMode.Add Then
                            txBankID.Text = ""
                        Else
                            ' This reverts every pending field of the current row, not just the
                            ' code.
                            bmMaster.CancelCurrentEdit()
                        End If
                        ' Cancelling keeps the focus in the code box until the code is accepted.
                        e.Cancel = True
                    End If
                    Exit Sub
                End If
        End Select
    End Sub

    Protected Overrides Sub RunLoadData()
        ' The cast throws if CreateDataSet returns a different DataSet type.
        dsBank = CType(objBank.CreateDataSet, MidaTo.dsBank)
        Dim textbox As TextBox
        Dim ctl As Object
        For Each ctl In GroupBox1.Controls
            If UCase(ctl.GetType.Name) = "TEXTBOX" Then
                textbox = ctl
                textbox.DataBindings.Clear()
                ' The column is the control name without its first two characters, so txBankName
                ' binds to Bank.BankName.
                textbox.DataBindings.Add(New Binding("Text", dsBank, "Bank." & Mid(textbox.Name, 3)))
            End If
        Next
        cboID.DataSource = dsBank
        cboID.DisplayMember = "Bank.BankID"
        cboID.ValueMember = "Bank.BankID"
        ' Mono's DataGrid drops the designer's columns when a new DataSource comes while it is bound.
        DataGrid1.SetDataBinding(Nothing, DataGrid1.DataMember)
        DataGrid1.DataSource = dsBank
        DataGrid1.DataMember = "Bank"
        ' New rows get empty strings in these columns instead of DBNull.
        With dsBank.Tables("Bank")
            .Columns("BankAttribName").DefaultValue = ""
            .Columns("BankName").DefaultValue = ""
            .Columns("AccItemID").DefaultValue = ""
        End With
        ' Bank is the same list the bindings above use, so this manager follows the text boxes,
        ' the list and the grid.
        bmMaster = Me.BindingContext(dsBank, "Bank")
        InitDataAccessObject(dsBank, "Bank", objBank)
        txBankID.Focus()
    End Sub
    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)

        Dim objData As New ErrorCatch
        Dim chColumnName As String
        ' The column ID is turned into its display name before the base class shows the message.
        chColumnName = objData.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(chColumnName)
    End Sub
    Protected Overrides Sub RunAfterAdd()
        txBankID.Focus()
    End Sub
    Protected Overrides Sub RunLookupData()
        Dim objfrm As New frmBankQuery
        Dim rtn As DialogResult
        rtn = objfrm.ShowDialog
        If rtn = DialogResult.OK Then
            With objBank
                .BegID = objfrm.BegID
                .EndID = objfrm.EndID
                .BankAttribName = objfrm.BankAttribName
            End With
        End If
        ' The reload runs even when the dialog is cancelled, with any filters set before still on
        ' objBank.
        RunLoadData()
    End Sub
    Protected Overrides Sub RunPrintReport()
        Dim objfrm As New frmBankDlg
        Dim rtn As DialogResult
        rtn = objfrm.ShowDialog
        ' The dialog's result is not used; the dialog is disposed after it closes.
        objfrm.Dispose()
    End Sub

    Protected Overrides Sub RunControlEnabled()
        SetControlEnabled(GroupBox1)
        ' In Add the code is typed, not picked from the list, and the bank list is off: Mono's
        ' DataGrid fails when the focus enters it on the row being added and commits that row,
        ' half-filled, when the focus leaves it.
        cboID.Enabled = (CurrActionMode <> FormActionMode.Add)
        DataGrid1.Enabled = cboID.Enabled
    End Sub

End Class
