' Lets the user enter and edit receipts, each a master row with detail rows that allocate amounts
' to delivery numbers. RunLoadData builds the dataset, binds the group boxes' text boxes, the
' pickers, the combos and the detail grid to it, and sets up the binding managers and the table
' fields that every other handler relies on, so it must run first. As data is entered, the
' validating handlers look up the customer, generate or check the receipt number and save the
' master row. The column-change handlers keep the receipt and allocation totals current.
' BeforeUpdateToDataBase compares the two totals before a save.
Imports WINBase
Imports SBPDAL

Partial Public Class frmAccountReceivable
    Private objAccountReceive As New MidaTo.AccountReceiveable
    Private objGetData As New GetData
    Private dsAccountReceive As DataSet
    Private bmMaster As BindingManagerBase
    Private bmDetail As BindingManagerBase
    ''' <summary>
    ''' Declared WithEvents so the ColumnChanged and RowDeleted handlers follow whichever table is
    ''' assigned here; RunLoadData points them at the dataset's tables.
    ''' </summary>
    Private WithEvents dtAccountReceivableMaster As New DataTable
    Private WithEvents dtAccountReceivableDetail As New DataTable
    ''' <summary>
    ''' Re-entry guards for the two ColumnChanged handlers; a handler computes only while its flag
    ''' is True and resets it in Finally.
    ''' </summary>
    Private ReceiveMasterHasChange As Boolean
    Private ReceiveDetailHasChange As Boolean
    Private Const MasterTableName As String = "AccountReceivableMaster"
    Private Const DetailTableName As String = "AccountReceivableDetail"

    Private Sub frmAccountReceivable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetGridUIFormat(Me.gdDetail)
        Me.SetTextBoxSelectionLength(Me.GroupBox1)
        Me.SetTextBoxSelectionLength(Me.GroupBox3)
        Me.ControlDataCount()
        ' Both guards start True so the first column change recomputes the totals.
        Me.ReceiveMasterHasChange = True
        Me.ReceiveDetailHasChange = True
    End Sub
    ''' <summary>
    ''' One handler serves both pickers: the sender's name decides which text box receives the
    ''' picked date in yyyy/MM/dd form.
    ''' </summary>
    Private Sub dtReceiveDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtReceiveDate.ValueChanged, dtDueDate.ValueChanged
        Dim strName As Object
        strName = sender.name
        If strName = "dtReceiveDate" Then
            Me.txReceiveDate.Text = Format(Me.dtReceiveDate.Value, "yyyy/MM/dd")
            Me.txReceiveDate.Focus()
        ElseIf strName = "dtDueDate" Then
            Me.txDueDate.Text = Format(Me.dtDueDate.Value, "yyyy/MM/dd")
            Me.txDueDate.Focus()
        End If

    End Sub
    Private Sub txCustomerID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txReceiveDate.Validating, txCustomerID.Validating
        ' Validation applies only while data is being entered; query, edit-ready and view modes
        ' skip it, and so does None: the date pickers' bindings raise this while the data is first
        ' loaded.
        If Me.CurrActionMode = FormActionMode.None Or Me.CurrActionMode = FormActionMode.QueryData Or _
           Me.CurrActionMode = FormActionMode.EditReady Or _
           Me.CurrActionMode = FormActionMode.ViewData Then
            Exit Sub
        End If
        Dim CurRowPos As Integer
        Dim InputData As String = ""
        Dim strCustomerName As String
        Dim strCustomerID As String = ""
        CurRowPos = Me.bmMaster.Position
        InputData = CType(sender, TextBox).Text.Trim
        Dim strName As String = sender.name
        ' For the customer box, a lookup happens only when the trimmed input differs from the
        ' upper-cased ID already in the row, so re-validating an unchanged customer costs nothing.
        If strName = "txCustomerID" Then
            If Me.txCustomerID.Text <> "" Then
                If Not (CType(Me.bmMaster.Current, DataRowView).Item("CustomerID") Is DBNull.Value) Then
                    strCustomerID = UCase(CType(Me.bmMaster.Current, DataRowView).Item("CustomerID").ToString).Trim
                End If
                If InputData <> strCustomerID Then
                    strCustomerName = Me.objGetData.GetCustomerData(InputData, "CustomerAttribName")
                    If strCustomerName <> "" Then
                        Me.txCustomerID.Text = InputData
                        Me.lblCustomerName.Text = strCustomerName
                        ' Kept in the row too: the label is bound to it and refreshed from it.
                        CType(Me.bmMaster.Current, DataRowView)("CustomerAttribName") = strCustomerName
                    Else
                        ' An unknown ID clears both the box and the label and cancels validation,
                        ' which keeps focus in the box.
                        Me.ShowErrorMessage("無此客戶編號，請重新輸入！")
                        Me.txCustomerID.Text = ""
                        Me.lblCustomerName.Text = ""
                        e.Cancel = True
                    End If
                End If
            Else
                ' An empty customer box only clears the name label; BeforeUpdateToDataBase is what
                ' refuses the save.
                Me.lblCustomerName.Text = ""
            End If
        ElseIf strName = "txReceiveDate" Then
            ' A number is generated from the date only while the receipt number is still blank, so
            ' changing the date later never renumbers a receipt.
            If IsDate(Me.txReceiveDate.Text) AndAlso (Me.txReceiveID.Text.Trim = "") Then
                Me.txReceiveDate.Text = Format(CDate(Me.txReceiveDate.Text), "yyyy/MM/dd")
                If Me.txReceiveID.Text = "" Then
                    Me.txReceiveID.Text = Me.objAccountReceive.AddReceiveID(Me.txReceiveDate.Text)
                    ' Calls the number's validating handler directly so the new number is checked
                    ' and the master row saved at once, without waiting for focus to reach that
                    ' box.
                    Me.txReceiveID_Validating(Me.txReceiveID, New System.ComponentModel.CancelEventArgs())
                End If
            End If
        End If
    End Sub
    Private Sub txReceiveID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txReceiveID.Validating
        Dim InputData As String
        Dim CurRowPos As Integer
        If Me.CurrActionMode = FormActionMode.None Or Me.CurrActionMode = FormActionMode.QueryData Or _
           Me.CurrActionMode = FormActionMode.EditReady Or _
           Me.CurrActionMode = FormActionMode.ViewData Then
            Exit Sub
        End If
        Dim strReceiveID As String
        InputData = UCase(Me.txReceiveID.Text.Trim)
        If Me.txReceiveID.Text <> "" Then
            ' While modifying, keeping the row's own number returns early; otherwise the duplicate
            ' check would run against the record being edited.
            If Me.CurrActionMode <> FormActionMode.AddData Then
                CurRowPos = Me.bmMaster.Position
                If Not (Me.dsAccountReceive.Tables(MasterTableName).Rows(CurRowPos).Item("ReceiveID") Is DBNull.Value) Then
                    strReceiveID = UCase(Me.dsAccountReceive.Tables(MasterTableName).Rows(CurRowPos).Item("ReceiveID"))
                End If
                If InputData = strReceiveID Then Exit Sub
            End If
            ' CheckReceiveID returning False is treated as a duplicate: in modify mode the row
            ' edit is rolled back, in add mode the box is emptied, and validation is cancelled.
            If Not Me.objAccountReceive.CheckReceiveID(InputData) Then
                Me.ShowErrorMessage("收款單號輸入重覆")
                If Me.CurrActionMode <> FormActionMode.AddData Then
                    Me.bmMaster.CancelCurrentEdit()
                Else
                    Me.txReceiveID.Text = ""
                End If
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' A blank number is filled from the receive date the same way as in the date handler.
            Me.txReceiveID.Text = objAccountReceive.AddReceiveID(Me.txReceiveDate.Text)
        End If
        ' Push pending control values into the row before UpdateData reads the dataset. Mono's
        ' EndCurrentEdit does not take the boxes' text into the row, so it is written first.
        WriteBoundText()
        Me.bmMaster.EndCurrentEdit()
        ' The master is saved here, whenever a valid receipt number has been entered, rather than
        ' only by the form's save command.
        If Me.objAccountReceive.UpdateData(Me.dsAccountReceive) Then
            ' The detail lines are saved with the master, so they follow a changed number, and
            ' UpdateData marks the rows unchanged after a successful save. The detail grid is enabled
            ' only from this point, so allocations need a saved master row.
            Me.ChangeActionMode()
            Me.SetControlEnabled(Me.gdDetail)
        End If

    End Sub

    ''' <summary>
    ''' Translates the column ID into its display name through ErrorCatch before the base class
    ''' shows the not-null message.
    ''' </summary>
    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objError As New ErrorCatch
        Dim strColumnCHName As String
        strColumnCHName = objError.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(strColumnCHName)
    End Sub

    Private Sub txCustomerID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txCustomerID.KeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
                ShowSelectForm(Me.cboCustomerID)
        End Select
    End Sub

    ''' <summary>
    ''' Recomputes the receipt amount from the current row whenever any master column changes.
    ''' ReceiveType index 1 sets the sign to -1, and the multiplication applies to Advance only:
    ''' cash 100, check 50, discount 0, remittance 0 and advance 20 give 170 for type 0 and 130 for
    ''' type 1.
    ''' </summary>
    Private Sub dtAccountReceiveMaster_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtAccountReceivableMaster.ColumnChanged
        Dim intSign As Integer = 1
        If Me.cboReceiveType.SelectedIndex = 1 Then
            intSign = -1
        End If
        Try
            If Me.ReceiveMasterHasChange Then
                Me.ReceiveMasterHasChange = False
                Me.txReceiveAmount.Text = CStr(CDec(e.Row("ReceiveCash")) + CDec(e.Row("ReceiveCheck")) + CDec(e.Row("Discount")) _
                    + CDec(e.Row("Remittance")) + CDec(e.Row("Advance")) * intSign)
            End If
        Finally
            Me.ReceiveMasterHasChange = True
        End Try
    End Sub
    ''' <summary>
    ''' Any change in a detail column re-sums the allocation total; exceptions are swallowed, so a
    ''' failed sum leaves the previous total shown.
    ''' </summary>
    Private Sub dtAccountReceiveDetail_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtAccountReceivableDetail.ColumnChanged
        Try
            If Me.ReceiveDetailHasChange Then
                Me.ReceiveDetailHasChange = False
                Me.ComputeTotalBalance()
            End If
        Catch ex As Exception
        Finally
            Me.ReceiveDetailHasChange = True
        End Try
    End Sub
    ''' <summary>
    ''' Deleting a detail row needs the same re-sum, since no column change is raised for it.
    ''' </summary>
    Private Sub dtAccountReceivableDetail_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles dtAccountReceivableDetail.RowDeleted
        Me.ComputeTotalBalance()

    End Sub
    ''' <summary>
    ''' Sums Balance over the detail rows reached through the AccountReceive relation from the
    ''' master row at the binding position. Non-numeric values count as zero, so balances "100",
    ''' DBNull and "50" give 150.
    ''' </summary>
    Private Sub ComputeTotalBalance()
        Dim drDetail As DataRow
        Dim decTotalBalance As Decimal = 0
        Dim drMaster As DataRow = Me.dsAccountReceive.Tables(MasterTableName).Rows(Me.bmMaster.Position)
        For Each drDetail In drMaster.GetChildRows("AccountReceive")
            decTotalBalance += CDec(IIf(IsNumeric(drDetail.Item("Balance")), drDetail.Item("Balance"), 0))
        Next
        Me.txTotalBalance.Text = CStr(decTotalBalance)
    End Sub
    Private Sub gdDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gdDetail.DoubleClick
        If Me.gdDetail.CurrentRowIndex < 0 Then Exit Sub
        ' Commits any cell edit in progress so the grid and the row agree before the dialog
        ' changes the cells.
        Me.bmDetail.EndCurrentEdit()
        Dim frm As New frmSelectID(Me.Name)
        ' The selection dialog is given the master's customer, or an empty string when none is set
        ' yet.
        If Not (Me.dsAccountReceive.Tables(MasterTableName).Rows(Me.bmMaster.Position).Item("CustomerID") Is DBNull.Value) Then
            frm.CustomerID = Me.dsAccountReceive.Tables(MasterTableName).Rows(Me.bmMaster.Position).Item("CustomerID")
        Else
            frm.CustomerID = ""
        End If
        If frm.ShowDialog = DialogResult.OK Then
            ' Grid columns 0 and 1 take the chosen delivery number and its balance.
            Me.gdDetail(Me.gdDetail.CurrentRowIndex, 0) = frm.DeliveryID
            Me.gdDetail(Me.gdDetail.CurrentRowIndex, 1) = frm.BalanceAmount
        End If
        frm.Dispose()
    End Sub
    Protected Overrides Sub RunLoadData()
        Dim intIndex As Integer
        Dim mObject As Object
        Dim objControl As GroupBox
        Dim objTextBox As TextBox

        ' Each call rebuilds the dataset from the access object's current criteria, discarding the
        ' previous one.
        Me.dsAccountReceive = Me.objAccountReceive.CreateDataSet
        ' Mono cannot bind the grid through the relation while the master is empty, so an empty
        ' list gets a passing row, with what the pickers and the combo need, until the bindings exist.
        Dim drPass As DataRow = Nothing
        If Me.dsAccountReceive.Tables(MasterTableName).Rows.Count = 0 Then
            ' Only the second and seventh values are given, today's date as text; the other
            ' columns stay empty apart from ReceiveType below.
            drPass = Me.dsAccountReceive.Tables(MasterTableName).Rows.Add(New Object() {Nothing, Format(Today, "yyyy/MM/dd"), Nothing, Nothing, Nothing, Nothing, Format(Today, "yyyy/MM/dd")})
            drPass("ReceiveType") = 0
        End If
        For intIndex = 1 To 3
            If intIndex = 1 Then
                objControl = Me.GroupBox1
            End If
            If intIndex = 2 Then
                objControl = Me.GroupBox2
            End If
            If intIndex = 3 Then
                objControl = Me.GroupBox3
            End If
            ' Text boxes are bound by name: the first two characters are dropped, so txReceiveDate
            ' binds to AccountReceivableMaster.ReceiveDate. A text box whose remaining name is not
            ' a master column would fail here.
            For Each mObject In objControl.Controls
                If UCase(mObject.GetType.Name) = "TEXTBOX" Then
                    objTextBox = mObject
                    objTextBox.DataBindings.Clear()
                    objTextBox.DataBindings.Add(New Binding("Text", Me.dsAccountReceive, "AccountReceivableMaster." & Mid(objTextBox.Name, 3)))
                End If
            Next
        Next
        ' Mono's picker reads its Text in its own display format, so it shows the dates as stored.
        Me.dtReceiveDate.Format = DateTimePickerFormat.Custom : Me.dtReceiveDate.CustomFormat = "yyyy/MM/dd"
        Me.dtDueDate.Format = DateTimePickerFormat.Custom : Me.dtDueDate.CustomFormat = "yyyy/MM/dd"
        Me.dtReceiveDate.DataBindings.Clear()
        Me.dtReceiveDate.DataBindings.Add(New Binding("Text", Me.dsAccountReceive, "AccountReceivableMaster.ReceiveDate"))
        Me.dtDueDate.DataBindings.Clear()
        Me.dtDueDate.DataBindings.Add(New Binding("Text", Me.dsAccountReceive, "AccountReceivableMaster.DueDate"))
        Me.lblCustomerName.DataBindings.Clear()
        Me.lblCustomerName.DataBindings.Add(New Binding("Text", Me.dsAccountReceive, "AccountReceivableMaster.CustomerAttribName"))
        ' One call sets both: Mono's grid given a new source alone clears the column styles.
        Me.gdDetail.SetDataBinding(Me.dsAccountReceive, "AccountReceivableMaster.AccountReceive")
        Me.cboReceiveType.DataBindings.Clear()
        Me.cboReceiveType.DataBindings.Add(New Binding("SelectedIndex", Me.dsAccountReceive, "AccountReceivableMaster.ReceiveType"))
        ' The receipt combo lists the master rows through the same dataset path, so picking an
        ' entry moves the master position.
        Me.cboReceiveID.DataSource = Me.dsAccountReceive
        Me.cboReceiveID.DisplayMember = "AccountReceivableMaster.ReceiveID"
        Me.cboReceiveID.ValueMember = "AccountReceivableMaster.ReceiveID"
        With Me.dsAccountReceive.Tables(MasterTableName)
            ' Defaults are stored as formatted strings, so a new row shows today's date exactly as
            ' the pickers and text boxes format it.
            .Columns("ReceiveDate").DefaultValue = Format(Date.Today.Date(), "yyyy/MM/dd")
            .Columns("DueDate").DefaultValue = Format(Date.Today.Date(), "yyyy/MM/dd")
            .Columns("ReceiveCash").DefaultValue = 0
            .Columns("ReceiveCheck").DefaultValue = 0
            .Columns("Discount").DefaultValue = 0
            .Columns("Remittance").DefaultValue = 0
            .Columns("Advance").DefaultValue = 0
            .Columns("Others").DefaultValue = 0
            .Columns("ReceiveAmount").DefaultValue = 0
            .Columns("TotalBalance").DefaultValue = 0
            .Columns("ReceiveType").DefaultValue = 0
        End With
        With Me.dsAccountReceive.Tables(DetailTableName)
            .Columns("DeliveryID").DefaultValue = ""
            ' Balance defaults to the string "0", which ComputeTotalBalance accepts as numeric.
            .Columns("Balance").DefaultValue = "0"
        End With
        Me.bmMaster = Me.BindingContext(Me.dsAccountReceive, MasterTableName)
        ' The detail manager uses the relation path, so it follows whichever master row is
        ' current.
        Me.bmDetail = Me.BindingContext(Me.dsAccountReceive, "AccountReceivableMaster.AccountReceive")
        ' Deleting a row that was only added removes it from the table, so an empty result stays
        ' empty and leaves no insert pending.
        If drPass IsNot Nothing Then drPass.Delete()

        ' Assigning the WithEvents fields attaches the column and row handlers to the newly loaded
        ' tables.
        Me.dtAccountReceivableMaster = Me.dsAccountReceive.Tables(MasterTableName)
        Me.dtAccountReceivableDetail = Me.dsAccountReceive.Tables(DetailTableName)

        Me.InitDataAccessObject(Me.dsAccountReceive, _
                                MasterTableName, _
                                DetailTableName, _
                                Me.objAccountReceive)
    End Sub

    Protected Overrides Sub RunAfterAdd()
        Me.txReceiveDate.Focus()
    End Sub

    ''' <summary>
    ''' The query dialog's values become the access object's criteria only on OK, but the data is
    ''' reloaded either way, so Cancel reloads with the criteria already set.
    ''' </summary>
    Protected Overrides Sub RunLookupData()
        Dim res As DialogResult
        Dim frm As New frmAccReceivableQuery

        res = frm.ShowDialog()
        If res = DialogResult.OK Then
            With Me.objAccountReceive
                .BegID = frm.BegID
                .EndID = frm.EndID
                .BegDate = frm.BegDate
                .EndDate = frm.EndDate
                .CustomerName = frm.CustomerName
                .BankID = frm.BankID
                .BegDueDate = frm.BegDueDate
                .EndDueDate = frm.EndDueDate
                .BegNo = frm.BegCheckNo
                .EndNo = frm.EndCheckNo
            End With
        End If
        frm.Dispose()
        Me.RunLoadData()
    End Sub

    Protected Overrides Sub RunPrintReport()
        Dim frm As Form
        frm = New GalbeFen.frmAR210Dlg()
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' In add mode the receipt combo is disabled and the customer box and picker are usable; in
    ''' every other mode this is reversed. The two totals are always read-only because they are
    ''' computed.
    ''' </summary>
    Protected Overrides Sub RunControlEnabled()
        Me.SetControlEnabled(Me.GroupBox1)
        Me.SetControlEnabled(Me.GroupBox3)
        Me.SetControlEnabled(Me.gdDetail)
        Me.txReceiveAmount.ReadOnly = True
        Me.txTotalBalance.ReadOnly = True
        Me.cboReceiveID.Enabled = Not (Me.CurrActionMode = FormActionMode.AddData)
        Me.txCustomerID.ReadOnly = Not (Me.CurrActionMode = FormActionMode.AddData)
        Me.cboCustomerID.Enabled = Me.CurrActionMode = FormActionMode.AddData

    End Sub
    Protected Overrides Sub RunBeforeModify()
    End Sub
    ''' <summary>
    ''' Returns False to stop the save. A customer is required, and the allocation total is
    ''' recomputed first so it is current when compared with the receipt amount.
    ''' </summary>
    Protected Overrides Function BeforeUpdateToDataBase() As Boolean
        If Me.txCustomerID.Text = "" Then
            Me.txCustomerID.Focus()
            MessageBox.Show("請選擇客戶", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Me.ComputeTotalBalance()

        Dim decReceiveAmount As Decimal = CDec(Me.txReceiveAmount.Text)
        Dim decTotalBalance As Decimal = CDec(Me.txTotalBalance.Text)
        Dim intRes As Integer
        Dim blnIsAllowUpdateState As Boolean = False
        ' A mismatch lets the user save anyway; the dialog defaults to No, and 6 is
        ' DialogResult.Yes.
        If (Not decReceiveAmount = decTotalBalance) Then
            intRes = MessageBox.Show("您的【收款總計】與 【沖款總計】金額不符，是否仍要儲存？", "訊息", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If intRes = 6 Then
                blnIsAllowUpdateState = True
            Else
                Return False
            End If
        Else
            blnIsAllowUpdateState = True
        End If

        Return blnIsAllowUpdateState

    End Function

    Private Sub cboCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerID.MouseDown, cboBankID.MouseDown
        Call ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' Opens the lookup list below the control that was clicked, adding GroupBox1's offset for the
    ''' bank combo. The control name minus its first three characters names the lookup, so
    ''' cboCustomerID asks for CustomerID.
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim ctlfrmSelectData As frmSelectData
        Dim intStartX, intStartY As Integer
        Dim strName As String
        intStartX = 3 + Me.Location.X + GroupBox3.Location.X + Me.txCustomerID.Location.X
        intStartY = 23 + Me.Location.Y + GroupBox3.Location.Y + sender.Location.Y + sender.Height
        If sender.name = "cboBankID" Then
            intStartY += Me.GroupBox1.Location.Y
        End If
        ctlfrmSelectData = New frmSelectData(intStartX, intStartY, Mid(sender.name, 4))
        ctlfrmSelectData.SetParentForm = Me
        strName = sender.name
        If strName = "cboCustomerID" Then
            ctlfrmSelectData.OriDataID = Me.txCustomerID.Text.Trim
            If ctlfrmSelectData.ShowDialog() = DialogResult.OK Then
                ' An empty DataID is ignored even on OK, so the existing value stays.
                If ctlfrmSelectData.DataID <> "" Then
                    ' Only the boxes are set; the customer validating handler then runs when focus
                    ' leaves the box and stores the name in the row.
                    Me.txCustomerID.Text = ctlfrmSelectData.DataID
                    Me.lblCustomerName.Text = ctlfrmSelectData.DataName
                    Me.txCustomerID.Focus()
                End If
            End If
        ElseIf strName = "cboBankID" Then
            ctlfrmSelectData.OriDataID = Me.txBankID.Text.Trim
            If ctlfrmSelectData.ShowDialog() = DialogResult.OK Then
                If ctlfrmSelectData.DataID <> "" Then
                    Me.txBankID.Text = ctlfrmSelectData.DataID
                    Me.txBankID.Focus()
                End If
            End If
        End If
        ctlfrmSelectData.Dispose()
    End Sub

End Class
