' Maintains accounts-payable payments, each a master row with a grid of detail lines that hold a
' purchase ID and a balance, linked through a relation named "AccountPayable". RunLoadData builds
' the DataSet from the data object and binds the text boxes, pickers, label, grid and combos to
' it. It then hands the tables to InitDataAccessObject, with the Run* overrides serving as the
' base form's hooks. Validating handlers check or generate the payment ID and write the master row
' at once, which unlocks the detail grid. ColumnChanged handlers keep the payment total and the
' balance sum current, and BeforeUpdateToDataBase compares the two before a save.
Imports MidaTo
Imports SBPDAL
Imports WINBase
Imports SBPIDAL

Public Class frmAccountPayable
    ''' <summary>
    ''' Data object that supplies the DataSet, checks and generates payment IDs, writes master rows
    ''' and carries the query filters set in RunLookupData.
    ''' </summary>
    Private objAccountPayable As New AccountPayable
    Private objGetData As New GetData
    Private dsAccountPayable As DataSet
    ''' <summary>
    ''' The handlers for these tables fire only once RunLoadData replaces these placeholder tables
    ''' with the DataSet's own tables.
    ''' </summary>
    Private WithEvents dtAccountPayableMaster As New DataTable
    Private WithEvents dtAccountPayableDetail As New DataTable
    Private bmMaster As BindingManagerBase
    Private bmDetail As BindingManagerBase

    ''' <summary>
    ''' The relation between these tables is named "AccountPayable"; the grid and bmDetail bind
    ''' through the path "AccountPayableMaster.AccountPayable".
    ''' </summary>
    Private Const MasterTableName As String = "AccountPayableMaster"
    Private Const DetailTableName As String = "AccountPayableDetail"
    ''' <summary>
    ''' Re-entry guards for the ColumnChanged handlers: True lets a handler recompute, and each
    ''' handler clears its flag while it works and restores it in Finally.
    ''' </summary>
    Private PayableMasterHasChange As Boolean
    Private PayableDetailHasChange As Boolean

    Private Sub frmAccountPayable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGridUIFormat(gdDetail)
        SetTextBoxSelectionLength(GroupBox1)
        SetTextBoxSelectionLength(GroupBox2)
        SetTextBoxSelectionLength(GroupBox3)
        ControlDataCount()

        PayableMasterHasChange = True
        PayableDetailHasChange = True
    End Sub

    Private Sub txPaymentID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txPaymentID.Validating
        ' Only editing modes check or save the ID; browsing, deleting and inquiry leave focus
        ' free.
        Select Case CurrActionMode
            Case FormActionMode.None, FormActionMode.Delete, FormActionMode.Inquiry
                Exit Sub
            Case Else
        End Select

        '先檢查檔頭檔中的付款單號是否已有重覆
        Dim strTxPaymentID As String = UCase(txPaymentID.Text.Trim)
        Dim strMasterPaymentID As String
        Dim intPosition As Integer
        If txPaymentID.Text <> "" Then
            ' When editing an existing row, an ID unchanged apart from case and padding (row
            ' "p001", box "P001 ", both become "P001") needs neither the duplicate check nor a new
            ' save.
            If CurrActionMode <> FormActionMode.Add Then
                intPosition = bmMaster.Position
                If Not dsAccountPayable.Tables(MasterTableName).Rows(intPosition)("PaymentID") Is System.DBNull.Value Then
                    strMasterPaymentID = UCase(dsAccountPayable.Tables(MasterTableName).Rows(intPosition)("PaymentID").ToString.Trim)
                End If
                If strTxPaymentID = strMasterPaymentID Then
                    Exit Sub
                End If
            End If

            ' A False result means the ID is already taken. Editing restores the row's bound
            ' values, adding clears the box, and e.Cancel keeps focus in the box.
            If Not objAccountPayable.CheckPaymentID(strTxPaymentID) Then
                ShowErrorMessage("付款單號輸入重覆")
                If CurrActionMode <> FormActionMode.Add Then
                    bmMaster.CancelCurrentEdit()
                Else
                    txPaymentID.Text = ""
                End If

                e.Cancel = True
                Exit Sub
            End If
        Else
            ' A blank ID is generated from the pay date text and then saved like a typed one.
            txPaymentID.Text = objAccountPayable.AddPaymentID(txPayDate.Text)
        End If
        ' The master row is saved as soon as its ID is accepted. The detail grid is enabled only
        ' after that write succeeds. Mono's EndCurrentEdit does not take the boxes' text into the
        ' row, so it is written first.
        WriteBoundText()
        bmMaster.EndCurrentEdit()
        ' Only a successful write accepts the changes and enables the grid; on failure the row
        ' keeps its pending edit and the grid stays as it was.
        If objAccountPayable.UpdateMaster(dsAccountPayable) Then
            dsAccountPayable.Tables(MasterTableName).AcceptChanges()
            ChangeActionMode()
            SetControlEnabled(gdDetail)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the supplier and pay-date boxes; the sender's name chooses the branch.
    ''' </summary>
    Private Sub txSupplierID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txSupplierID.Validating, txPayDate.Validating
        Select Case CurrActionMode
            Case FormActionMode.None, FormActionMode.Delete, FormActionMode.Inquiry
                Exit Sub
            Case Else
        End Select

        Dim intPosition As Integer = bmMaster.Position
        Dim strTextBoxValue As String = ""
        Dim strMasterValue As String = ""
        Dim strResult As String
        strTextBoxValue = DirectCast(sender, TextBox).Text
        Select Case DirectCast(sender, TextBox).Name
            Case "txSupplierID"
                If txSupplierID.Text <> "" Then
                    If Not dsAccountPayable.Tables(MasterTableName).Rows(intPosition)("SupplierID") Is System.DBNull.Value Then
                        strMasterValue = UCase(dsAccountPayable.Tables(MasterTableName).Rows(intPosition)("SupplierID"))
                    End If
                    ' The stored ID is upper-cased but the typed text is not, so "s01" against
                    ' stored "S01" still triggers a lookup. An empty lookup result means the
                    ' supplier is unknown.
                    If strTextBoxValue <> strMasterValue Then
                        strResult = objGetData.GetSupplierData(strTextBoxValue, "SupplierAttribName")
                        If strResult <> "" Then
                            txSupplierID.Text = strTextBoxValue
                            lblSupplierName.Text = strResult
                            ' Kept in the row too: the label is bound to it and refreshed from it.
                            CType(bmMaster.Current, DataRowView)("SupplierAttribName") = strResult
                        Else
                            ShowErrorMessage("無此廠商編號，請重新輸入！")
                            txSupplierID.Text = ""
                            e.Cancel = True
                        End If
                    End If
                Else
                    ' An empty supplier only clears the name here; BeforeUpdateToDataBase refuses
                    ' to save it.
                    lblSupplierName.Text = ""
                End If
            Case "txPayDate"
                If IsDate(txPayDate.Text) Then
                    If txPaymentID.Text.Trim = "" Then
                        ' A valid date typed while the payment ID is blank is normalised to
                        ' yyyy/MM/dd and used to number the payment.
                        txPayDate.Text = Format(CDate(txPayDate.Text), "yyyy/MM/dd")

                        If txPaymentID.Text = "" Then
                            txPaymentID.Text = objAccountPayable.AddPaymentID(txPayDate.Text)
                            ' Calling the ID validation directly also saves the master row; the
                            ' Cancel flag it may set on this throwaway argument is ignored.
                            txPaymentID_Validating(txPaymentID, New System.ComponentModel.CancelEventArgs())
                        End If
                    End If
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Copies the picked date into the matching text box as yyyy/MM/dd and focuses it, so leaving
    ''' the pay-date box runs its validation on the new text.
    ''' </summary>
    Private Sub dtPayDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPayDate.ValueChanged, dtDueDate.ValueChanged
        Select Case sender.name
            Case "dtPayDate"
                txPayDate.Text = Format(dtPayDate.Value, "yyyy/MM/dd")
                txPayDate.Focus()
            Case "dtDueDate"
                txDueDate.Text = Format(dtDueDate.Value, "yyyy/MM/dd")
                txDueDate.Focus()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' The ID box sits over the combo, so it is hidden while the list is open and shown again after
    ''' a choice.
    ''' </summary>
    Private Sub cboPaymentID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentID.DropDown
        txPaymentID.Visible = False
    End Sub

    ''' <summary>
    ''' The combo shares the master's binding path, so committing a choice moves the master position
    ''' that the bound boxes show.
    ''' </summary>
    Private Sub cboPaymentID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentID.SelectionChangeCommitted
        txPaymentID.Visible = True
        txPaymentID.Focus()
    End Sub


    Private Sub txSupplierID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txSupplierID.KeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
                ShowSelectForm(sender)
        End Select
    End Sub

    ''' <summary>
    ''' Fills the current detail line from a pick list limited to the master's supplier. Pending
    ''' grid edits are committed first, and nothing happens when the grid has no current row.
    ''' </summary>
    Private Sub gdDetail_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gdDetail.DoubleClick
        If gdDetail.CurrentRowIndex < 0 Then
            Exit Sub
        End If
        bmDetail.EndCurrentEdit()

        Dim dlgSelect As New frmSelectID(Me.Name)

        ' A null supplier is passed as an empty string.
        If IsDBNull(dsAccountPayable.Tables(MasterTableName).Rows(bmMaster.Position)("SupplierID")) Then
            dlgSelect.SupplierID = ""
        Else
            dlgSelect.SupplierID = dsAccountPayable.Tables(MasterTableName).Rows(bmMaster.Position)("SupplierID")
        End If

        If dlgSelect.ShowDialog() = DialogResult.OK Then
            ' Columns 0 and 1 of the grid receive the purchase ID and the amount still owed on it.
            gdDetail.Item(gdDetail.CurrentRowIndex, 0) = dlgSelect.PurchaseID
            gdDetail.Item(gdDetail.CurrentRowIndex, 1) = dlgSelect.BalanceAmount
        End If
        dlgSelect.Dispose()

    End Sub

    ''' <summary>
    ''' Pay total = PayCash + PayCheck + Discount + Remittance, with Prepaid added, or subtracted
    ''' when the prepaid-type combo (bound to PrepaidType) is at index 1. Example: 100, 50, 0, 0 and
    ''' prepaid 20 give 170, or 130 at index 1.
    ''' </summary>
    Private Sub dtAccountPayableMaster_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtAccountPayableMaster.ColumnChanged
        Dim Sign As Integer = 1
        If cboPrepaidType.SelectedIndex = 1 Then Sign = -1
        Try
            ' The flag stops nested ColumnChanged events raised during this recalculation from
            ' recursing.
            If PayableMasterHasChange Then
                PayableMasterHasChange = False

                txPayAmount.Text = CDec(e.Row.Item("PayCash")) + CDec(e.Row.Item("PayCheck")) + CDec(e.Row.Item("Discount")) + _
                                                 CDec(e.Row.Item("Remittance")) + CDec(e.Row.Item("Prepaid")) * Sign

            End If
        Finally
            PayableMasterHasChange = True
        End Try
    End Sub
    ''' <summary>
    ''' Any column change in a detail line re-sums the balances; errors during the sum are discarded
    ''' so the edit goes through.
    ''' </summary>
    Private Sub dtAccountPayableDetail_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtAccountPayableDetail.ColumnChanged
        Try
            If PayableDetailHasChange Then
                PayableDetailHasChange = False

                Call ComputeTotalBalance()
            End If
        Catch ex As Exception
        Finally
            PayableDetailHasChange = True
        End Try
    End Sub

    Private Sub dtAccountPayableDetail_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles dtAccountPayableDetail.RowDeleted
        Call ComputeTotalBalance()
    End Sub

    ''' <summary>
    ''' Sums Balance over the child rows of the master row at the current position, counting
    ''' non-numeric values such as DBNull or blank as 0. Example: balances 100, blank and 25.5 give
    ''' 125.5.
    ''' </summary>
    Private Sub ComputeTotalBalance()
        Dim dr As DataRow
        Dim drcChild() As DataRow
        Dim curSum As Decimal = 0
        dr = dsAccountPayable.Tables(MasterTableName).Rows(bmMaster.Position)
        drcChild = dr.GetChildRows("AccountPayable")

        For Each dr In drcChild
            curSum += CDec(IIf(IsNumeric(dr("Balance")), dr("Balance"), 0))
        Next

        Me.txTotalBalance.Text = CDec(curSum)
    End Sub

    '建立dataset之後初始化各個TABLE，進行資料連接
    Protected Overrides Sub RunLoadData()
        dsAccountPayable = objAccountPayable.CreateDataSet()
        ' Mono cannot bind the grid through the relation while the master is empty, so an empty
        ' list gets a passing row, with what the pickers and the combo need, until the bindings exist.
        Dim drPass As DataRow = Nothing
        If dsAccountPayable.Tables(MasterTableName).Rows.Count = 0 Then
            drPass = dsAccountPayable.Tables(MasterTableName).Rows.Add(New Object() {Nothing, Format(Today, "yyyy/MM/dd"), Nothing, Nothing, Nothing, Nothing, Format(Today, "yyyy/MM/dd")})
            drPass("PrepaidType") = 0
        End If

        '進行檔頭的資料連接
        Dim I As Integer = 1
        Dim gbTemp As GroupBox
        ' Each TextBox in the three group boxes is bound to the master column named by its control
        ' name minus the first two characters ("txPayCash" becomes "PayCash"), so every such box
        ' needs a matching column.
        For I = 1 To 3
            If I = 1 Then
                gbTemp = GroupBox1
            End If
            If I = 2 Then
                gbTemp = GroupBox2
            End If
            If I = 3 Then
                gbTemp = GroupBox3
            End If
            For Each ctl As Object In gbTemp.Controls
                ' The type-name test matches plain TextBox controls only, not derived types.
                If UCase(ctl.GetType.Name) = "TEXTBOX" Then
                    With DirectCast(ctl, TextBox)
                        .DataBindings.Clear()
                        .DataBindings.Add(New System.Windows.Forms.Binding _
                                    ("Text", dsAccountPayable, "AccountPayableMaster." & Mid(.Name, 3)))
                    End With
                End If
            Next
        Next
        ' Mono's picker reads its Text in its own display format, so it shows the dates as stored.
        dtPayDate.Format = DateTimePickerFormat.Custom : dtPayDate.CustomFormat = "yyyy/MM/dd"
        dtDueDate.Format = DateTimePickerFormat.Custom : dtDueDate.CustomFormat = "yyyy/MM/dd"
        dtPayDate.DataBindings.Clear()
        dtPayDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", dsAccountPayable, "AccountPayableMaster.PayDate"))
        dtDueDate.DataBindings.Clear()
        dtDueDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", dsAccountPayable, "AccountPayableMaster.DueDate"))

        lblSupplierName.DataBindings.Clear()
        lblSupplierName.DataBindings.Add(New System.Windows.Forms.Binding("Text", dsAccountPayable, "AccountPayableMaster.SupplierAttribName"))

        '進行DataGrid的資料連接
        ' One call sets both: Mono's grid given a new source alone clears the column styles.
        With gdDetail
            .SetDataBinding(dsAccountPayable, "AccountPayableMaster.AccountPayable")
        End With

        cboPrepaidType.DataBindings.Clear()
        cboPrepaidType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", dsAccountPayable, "AccountPayableMaster.PrepaidType"))

        cboPaymentID.DataSource = dsAccountPayable
        cboPaymentID.DisplayMember = "AccountPayableMaster.PaymentID"
        cboPaymentID.ValueMember = "AccountPayableMaster.PaymentID"

        With dsAccountPayable.Tables(MasterTableName)
            ' Zero defaults keep the payment sum free of DBNull on new rows, and both dates
            ' default to today in the same text format the pickers use.
            .Columns("PayCash").DefaultValue = 0
            .Columns("PayCheck").DefaultValue = 0
            .Columns("Discount").DefaultValue = 0
            .Columns("Remittance").DefaultValue = 0
            .Columns("Prepaid").DefaultValue = 0
            .Columns("Others").DefaultValue = 0
            .Columns("PayAmount").DefaultValue = 0
            .Columns("TotalBalance").DefaultValue = 0
            .Columns("PayDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("DueDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("PrepaidType").DefaultValue = 0
            .Columns("Notes").DefaultValue = ""
        End With

        With dsAccountPayable.Tables(DetailTableName)
            .Columns("PurchaseID").DefaultValue = ""
            ' Balance defaults to the text "0", which the IsNumeric test in ComputeTotalBalance
            ' accepts.
            .Columns("Balance").DefaultValue = "0"
        End With

        ' These come from the same BindingContext, source and paths as the control bindings, so
        ' their Position values match what the controls show.
        bmMaster = Me.BindingContext(dsAccountPayable, MasterTableName)
        bmDetail = Me.BindingContext(dsAccountPayable, "AccountPayableMaster.AccountPayable")
        ' The passing row was only added, never accepted, so Delete removes it from the table
        ' outright.
        If drPass IsNot Nothing Then drPass.Delete()
        ' Events are wired only after the passing row is added and removed, so that setup reaches
        ' none of the handlers.
        dtAccountPayableMaster = dsAccountPayable.Tables(MasterTableName)
        dtAccountPayableDetail = dsAccountPayable.Tables(DetailTableName)

        '初始化Data Access物件
        InitDataAccessObject(dsAccountPayable, MasterTableName, DetailTableName, CType(objAccountPayable, IDAL))
    End Sub

    ''' <summary>
    ''' Starting on the pay date means leaving it generates the payment ID and saves the new master
    ''' row.
    ''' </summary>
    Protected Overrides Sub RunAfterAdd()
        txPayDate.Focus()
    End Sub

    '期初開啟查詢功能的表單後
    '表單傳回值的過濾條件與查詢的參考欄位連接
    Protected Overrides Sub RunLookupData()
        ' On OK the dialog's ranges become the data object's filters; on cancel the earlier
        ' filters stay, and the data is reloaded either way.
        Dim dlgQuery As frmAccPayableQuery
        Dim drResult As DialogResult

        dlgQuery = New frmAccPayableQuery
        drResult = dlgQuery.ShowDialog

        If drResult = DialogResult.OK Then
            objAccountPayable.BegID = dlgQuery.BegID
            objAccountPayable.EndID = dlgQuery.EndID

            objAccountPayable.BegDate = dlgQuery.BegDate
            objAccountPayable.EndDate = dlgQuery.EndDate

            objAccountPayable.SupplierName = dlgQuery.SupplierName
            objAccountPayable.BankID = dlgQuery.BankID

            objAccountPayable.BegDueDate = dlgQuery.BegDueDate
            objAccountPayable.EndDueDate = dlgQuery.EndDueDate

            objAccountPayable.BegNo = dlgQuery.BegCheckNo
            objAccountPayable.EndNo = dlgQuery.EndCheckNo
        End If

        '進行資料的Retrieve
        RunLoadData()
    End Sub

    ''' <summary>
    ''' The group-wide settings come first so the lines after them can override them. The totals are
    ''' always read-only. Adding enables the supplier box and picker and disables the ID combo, and
    ''' other modes reverse all three.
    ''' </summary>
    Protected Overrides Sub RunControlEnabled()
        '將各控制項根據ActionMode設定是否可編輯
        SetControlEnabled(GroupBox1)
        SetControlEnabled(GroupBox2)
        SetControlEnabled(GroupBox3)
        SetControlEnabled(gdDetail)


        txPayAmount.ReadOnly = True
        txTotalBalance.ReadOnly = True
        cboPaymentID.Enabled = IIf(CurrActionMode = FormActionMode.Add, False, True)
        txSupplierID.ReadOnly = IIf(CurrActionMode = FormActionMode.Add, False, True)
        cboSupplierID.Enabled = IIf(CurrActionMode = FormActionMode.Add, True, False)

    End Sub

    Protected Overrides Sub RunPrintReport()
        Dim fmReport As Form = New GalbeFen.frmAP210Dlg
        fmReport.ShowDialog()
    End Sub
    ''' <summary>
    ''' Intentionally empty hook; nothing needs preparing before a modify.
    ''' </summary>
    Protected Overrides Sub RunBeforeModify()

    End Sub

    ''' <summary>
    ''' False stops the save. A supplier is required, then the balance sum is recomputed and
    ''' compared with the pay total; for example 170 against 150 asks for confirmation, and No is
    ''' the default button.
    ''' </summary>
    Protected Overrides Function BeforeUpdateToDataBase() As Boolean
        If txSupplierID.Text = "" Then
            txSupplierID.Focus()
            MessageBox.Show("請選擇廠商", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '檢查「付款總計 = 沖款總額」
        Call ComputeTotalBalance()
        Dim decPayAmount As Decimal = CDec(txPayAmount.Text)
        Dim decTotalBalance As Decimal = CDec(txTotalBalance.Text)
        Dim blnResult As Boolean = False

        If decPayAmount <> decTotalBalance Then
            If MessageBox.Show("您的【付款總計】與 【沖款總計】金額不符，是否仍要儲存？", _
            "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
            MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                blnResult = True
            End If
            Return blnResult
        End If

        Return True
    End Function

    ''' <summary>
    ''' Clicking either combo opens the pick list form in place of the combo's own list.
    ''' </summary>
    Private Sub cboSupplierID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierID.MouseDown, cboBankID.MouseDown
        ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' The pop-up is placed below the clicked control in screen coordinates by adding the form,
    ''' group box and control offsets. X always lines up with txSupplierID, and the bank combo adds
    ''' GroupBox1's offset. The name after its first three characters ("SupplierID" or "BankID")
    ''' selects the data to list.
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim frmTemp As frmSelectData
        Dim intX As Integer = 3 + Me.Location.X + GroupBox3.Location.X + txSupplierID.Location.X
        Dim intY As Integer = 23 + Me.Location.Y + GroupBox3.Location.Y + sender.Location.Y + sender.Height

        If sender.name = "cboBankID" Then intY += GroupBox1.Location.Y

        frmTemp = New frmSelectData(intX, intY, Mid(sender.name, 4))
        frmTemp.SetParentForm = Me
        Select Case sender.name
            Case "cboSupplierID"
                frmTemp.OriDataID = txSupplierID.Text.Trim
                ' Only a non-empty pick confirmed with OK is taken; focusing the box then runs its
                ' own validation on the new ID.
                If frmTemp.ShowDialog() = DialogResult.OK AndAlso frmTemp.DataID <> "" Then
                    txSupplierID.Text = frmTemp.DataID
                    lblSupplierName.Text = frmTemp.DataName
                    txSupplierID.Focus()
                End If
            Case "cboBankID"
                frmTemp.OriDataID = txBankID.Text.Trim
                If frmTemp.ShowDialog() = DialogResult.OK AndAlso frmTemp.DataID <> "" Then
                    txBankID.Text = frmTemp.DataID
                    txBankID.Focus()
                End If
        End Select
        frmTemp.Dispose()
    End Sub
End Class
