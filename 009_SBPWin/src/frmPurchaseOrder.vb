' Edits purchase orders, each a master record of header fields with a grid of detail lines reached
' through the "PurchaseOrder" relation. RunLoadData builds the dataset, binds the text boxes,
' labels, date pickers, grid and ID combo to it, and takes the two binding managers that every
' other handler reads the current row from, so it must run before them. The header's Validating
' handlers check codes against lookups and save the master row as soon as an ID or purchase date
' is settled. Detail ColumnChanged events keep quantity, unit price, discount and amount
' consistent and refresh the subtotal, tax and total boxes. The inherited form drives the
' overridden Run methods and sets CurrActionMode, which most handlers test first.
Option Strict Off
Option Explicit On 
Imports WINBase
Imports MidaTo
Imports SBPDAL

Public Class frmPurchaseOrder

    ''' <summary>
    ''' Business object that loads and saves the dataset, checks and generates purchase IDs, and
    ''' holds the query filters set in RunLookupData.
    ''' </summary>
    Dim objPurchaseOrder As New MidaTo.PurchaseOrder
    Dim objUti As New SBPDAL.Utility
    Dim objGetData As New SBPDAL.GetData
    Dim dsPurchaseOrder As DataSet
    Dim strCurrentLoginUser As String = SBPDAL.SecUser.GetUserName
    ''' <summary>
    ''' Tracks the current PurchaseMaster row; its Position indexes the Rows collection throughout,
    ''' and PositionChanged resets the tax buttons.
    ''' </summary>
    Dim WithEvents bmMaster As BindingManagerBase
    ''' <summary>
    ''' Tracks the detail rows of the current master; EndCurrentEdit on it commits a pending grid
    ''' edit into its row.
    ''' </summary>
    Dim WithEvents bmDetail As BindingManagerBase
    ''' <summary>
    ''' WithEvents, so reassigning it in RunLoadData moves the ColumnChanged and RowDeleted handlers
    ''' onto the newly created table.
    ''' </summary>
    Dim WithEvents dtPurchaseDetail As New DataTable
    Dim WithEvents dtPurchaseMaster As New DataTable

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Reentrancy guard for dtPurchaseDetail_ColumnChanged: False while that handler writes into
    ''' the row, so the nested ColumnChanged events it raises do nothing.
    ''' </summary>
    Dim DetailHasChange As Boolean
    Dim MasterHasChange As Boolean
    ''' <summary>
    ''' Today as "yyyy/MM/dd"; used for the placeholder row and new records, and replaced by the
    ''' purchase date in RunBeforeModify.
    ''' </summary>
    Private CurrDate As String = Format(Date.Today.Date, "yyyy/MM/dd")

#Region "Form Event"

    Private Sub frmPurchaseOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGridUIFormat(DataGrid1)
        SetTextBoxSelectionLength(GroupBox1)
        ControlDataCount()
        ' Must start True, or the detail ColumnChanged handler would skip every change.
        DetailHasChange = True
        MasterHasChange = True
        txPurchaseDate.Focus()
    End Sub

    ''' <summary>
    ''' Checks a typed purchase ID, or generates one when the box is empty, and then saves the
    ''' master row at once.
    ''' </summary>
    Private Sub txPurchaseID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txPurchaseID.Validating
        Select Case CurrActionMode
            Case FormActionMode.View, FormActionMode.Back, FormActionMode.Query
            Case Else
                Dim strNewID As String = UCase(txPurchaseID.Text.Trim)
                Dim strOldID As String
                Dim IntCurrRow As Integer

                If txPurchaseID.Text <> "" Then
                    ' Outside Add mode an ID equal to the stored one, ignoring case, needs no
                    ' check and no save.
                    If CurrActionMode <> FormActionMode.Add Then
                        IntCurrRow = bmMaster.Position
                        If Not IsDBNull(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("PurchaseID")) Then
                            strOldID = UCase(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("PurchaseID"))
                        End If
                        If strNewID = strOldID Then Exit Sub
                    End If

                    ' A False result is handled as the ID already being in use.
                    Dim blnDuplicateID As Boolean = objPurchaseOrder.CheckPurchaseID(strNewID)

                    If Not blnDuplicateID Then
                        ShowErrorMessage("單號輸入重覆！請注意盤點單號與進貨單號並不能重覆輸入！")
                        If CurrActionMode <> FormActionMode.Add Then
                            ' Outside Add mode, reverts the bound row to its stored values instead
                            ' of just clearing the box.
                            bmMaster.CancelCurrentEdit()
                        Else
                            txPurchaseID.Text = ""
                        End If
                        ' Cancelling keeps focus in the ID box until a usable ID is given.
                        e.Cancel = True
                        Exit Sub
                    End If
                Else
                    ' An empty ID is generated from the purchase date's text.
                    txPurchaseID.Text = objPurchaseOrder.AddPurchaseID(txPurchaseDate.Text)
                End If

                SaveMasterData()
        End Select
    End Sub

    ''' <summary>
    ''' Shared Validating handler for the header boxes; sender's Name picks the branch, and Text and
    ''' Name are read late-bound under Option Strict Off.
    ''' </summary>
    Private Sub txSupplierID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txSupplierID.Validating, txPurchaseProperty.Validating, txTaxType.Validating, txInvoiceNo.Validating, txPurchaseDate.Validating, txInvoiceDate.Validating, txEmployeeID.Validating
        ' None: the date pickers' bindings raise this while the data is first loaded.
        Select Case CurrActionMode
            Case FormActionMode.View, FormActionMode.Back, FormActionMode.Query, FormActionMode.None
            Case Else
                Dim strNewData As String = ""
                Dim strOldData As String = ""
                Dim strObjData As String
                ' Old values come from the current master row, which still holds the stored value
                ' because the box's text has not yet been written back.
                Dim IntCurrRow As Integer = bmMaster.Position

                ' Any exception in a branch is caught and ignored, so validation then passes.
                Try
                    strNewData = sender.text
                    Select Case sender.name
                        Case "txSupplierID"
                            If txSupplierID.Text <> "" Then
                                If Not IsDBNull(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("SupplierID")) Then
                                    strOldData = UCase(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("SupplierID"))
                                End If

                                ' The typed code is compared with the upper-cased stored code, so
                                ' the lookup is skipped only when they match exactly.
                                If strNewData = strOldData Then Exit Sub

                                ' An empty result means no supplier with that code; otherwise the
                                ' result is shown as the supplier's name.
                                strObjData = objGetData.GetSupplierData(strNewData, "SupplierAttribName")
                                If strObjData <> "" Then
                                    txSupplierID.Text = strNewData
                                    lblSupplierName.Text = strObjData
                                Else
                                    MessageBox.Show("無此廠商代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    txSupplierID.Text = ""
                                    e.Cancel = True
                                End If
                            Else
                                lblSupplierName.Text = ""
                            End If
                        Case "txEmployeeID"
                            If txEmployeeID.Text <> "" Then
                                If Not IsDBNull(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("EmployeeID")) Then
                                    strOldData = UCase(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("EmployeeID"))
                                End If

                                ' Same early exit and lookup as the supplier branch, here for the
                                ' employee's name.
                                If strNewData = strOldData Then Exit Sub

                                strObjData = objGetData.GetSalesManData(strNewData, "ChineseName")
                                If strObjData <> "" Then
                                    txEmployeeID.Text = strNewData
                                    lblEmployeeName.Text = strObjData
                                Else
                                    MessageBox.Show("無此員工代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    txEmployeeID.Text = ""
                                    e.Cancel = True
                                End If
                            Else : lblEmployeeName.Text = ""
                            End If
                        Case "txPurchaseDate"
                            ' Text that is not a date is left unchanged and does not stop focus
                            ' from leaving.
                            If Not IsDate(txPurchaseDate.Text) Then Exit Sub
                            ' An empty invoice date takes the purchase date's text before that
                            ' text is reformatted.
                            If txInvoiceDate.Text = "" Then txInvoiceDate.Text = txPurchaseDate.Text
                            txPurchaseDate.Text = objUti.FormatDateString(txPurchaseDate.Text)
                            ' When no ID exists yet, one is generated from this date and the
                            ' master row is saved.
                            If txPurchaseID.Text = "" Then
                                txPurchaseID.Text = objPurchaseOrder.AddPurchaseID(txPurchaseDate.Text)
                                SaveMasterData()
                            End If
                        Case "txInvoiceDate"
                            If Not IsDate(txInvoiceDate.Text) Then Exit Sub
                            ' Normalises any parseable date to "yyyy/MM/dd", e.g. "2024-3-5"
                            ' becomes "2024/03/05".
                            txInvoiceDate.Text = Format(CDate(txInvoiceDate.Text), "yyyy/MM/dd")
                        Case "txPurchaseProperty"
                            Dim ObjData As Object = sender.text
                            ' Only "1" and "2" are kept; any other text becomes "1".
                            Select Case ObjData
                                Case "1"
                                Case "2"
                                Case Else : sender.text = "1"
                            End Select
                        Case "txTaxType"
                            Dim ObjData As Object = sender.text
                            ' Codes 1, 2, 3 and 9 are kept and anything else becomes "1";
                            ' ComputeSubTotal adds tax only for "1".
                            Select Case ObjData
                                Case "1"
                                Case "2"
                                Case "3"
                                Case "9"
                                Case Else : sender.text = "1"
                            End Select

                            If Not IsDBNull(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("TaxType")) Then
                                strOldData = UCase(dsPurchaseOrder.Tables("PurchaseMaster").Rows(IntCurrRow).Item("TaxType"))
                            End If

                            ' strNewData holds the text before any reset to "1", so a typed "7"
                            ' over a stored "1" still counts as a change and refreshes the totals.
                            If strNewData = strOldData Then Exit Sub

                            ' Recomputes tax and total from the shown subtotal; with a subtotal of
                            ' 1,000.00, type "1" gives 50.00 tax and 1,050.00 total, type "2"
                            ' gives 0.00 and 1,000.00.
                            ComputeSubTotal(CSng(txSubTotal.Text))
                        Case "txInvoiceNo"
                            ' The invoice number is upper-cased only in Add, Update and Cancel
                            ' modes.
                            Select Case CurrActionMode
                                Case FormActionMode.Add, FormActionMode.Update, FormActionMode.Cancel
                                    sender.text = UCase(sender.text)
                            End Select

                    End Select
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub txSupplierID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txSupplierID.KeyDown, txEmployeeID.KeyDown
        Select Case e.KeyCode
            ' The Boolean e.Control converts to -1 when Ctrl is down and to 0 otherwise, so And
            ' keeps the key code only with Ctrl held; Ctrl+1 on either keyboard opens the picker,
            ' while a plain key compares against Keys.None.
            Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
                Dim ControlName As String = CType(sender, TextBox).Name
                Select Case ControlName
                    Case "txSupplierID" : ShowSelectForm(cboSupplierID)
                    Case "txEmployeeID" : ShowSelectForm(cboSalesManID)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Keeps each combo's selection in step with its code box, for valid codes only.
    ''' </summary>
    Private Sub txPurchaseProperty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txPurchaseProperty.TextChanged, txTaxType.TextChanged
        Dim IntData As String

        Select Case sender.name
            Case "txPurchaseProperty"
                IntData = txPurchaseProperty.Text
                If IntData = "1" OrElse IntData = "2" Then
                    SetComBox(cboPurchaseProperty, txPurchaseProperty.Text)
                End If
            Case "txTaxType"
                IntData = txTaxType.Text
                If IntData = "1" OrElse IntData = "2" OrElse IntData = "3" OrElse IntData = "9" Then
                    SetComBox(cboTaxType, txTaxType.Text)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies a picked date into its text box, which is the bound field for that date.
    ''' </summary>
    Private Sub dtPurchaseDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPurchaseDate.ValueChanged, dtInvoiceDate.ValueChanged
        Select Case sender.name
            Case "dtPurchaseDate"
                txPurchaseDate.Text = Format(dtPurchaseDate.Value, "yyyy/MM/dd")
                txPurchaseDate.Focus()
                ' Runs the purchase-date validation directly, so picking a date can also generate
                ' an ID and save the master row; e is Nothing, which that branch does not use.
                txSupplierID_Validating(txPurchaseDate, Nothing)
            Case "dtInvoiceDate"
                txInvoiceDate.Text = Format(dtInvoiceDate.Value, "yyyy/MM/dd")
                txInvoiceDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' After a combo choice its code box is shown again and given the item's first character, so
    ''' each item's text must start with its code.
    ''' </summary>
    Private Sub cboPurchaseProperty_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPurchaseProperty.SelectionChangeCommitted, cboTaxType.SelectionChangeCommitted, cboPurchaseID.SelectionChangeCommitted
        Select Case sender.name
            Case "cboPurchaseProperty"
                txPurchaseProperty.Visible = True
                txPurchaseProperty.Text = Strings.Left(CStr(cboPurchaseProperty.SelectedItem), 1)
                txPurchaseProperty.Focus()
            Case "cboTaxType"
                txTaxType.Visible = True
                txTaxType.Text = Strings.Left(CStr(cboTaxType.SelectedItem), 1)
                txTaxType.Focus()
            Case "cboPurchaseID"
                txPurchaseID.Visible = True
                txPurchaseID.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Hides the code box that overlaps the combo while its list is open.
    ''' </summary>
    Private Sub cboPurchaseProperty_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPurchaseProperty.DropDown, cboTaxType.DropDown, cboPurchaseID.DropDown
        Select Case sender.name
            Case "cboPurchaseProperty"
                txPurchaseProperty.Visible = False
            Case "cboTaxType"
                txTaxType.Visible = False
            Case "cboPurchaseID"
                txPurchaseID.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' A click on either combo opens the selection dialog instead of a list.
    ''' </summary>
    Private Sub cboSupplierID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles cboSupplierID.MouseDown, cboSalesManID.MouseDown
        ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' Enter in the ID combo returns to the ID text box.
    ''' </summary>
    Private Sub cboPurchaseID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPurchaseID.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txPurchaseID.Visible = True
                txPurchaseID.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Rescales every line of the current purchase by 5%, adding with butAdd5 and removing with
    ''' butDec5, and only when tax type is "1".
    ''' </summary>
    Private Sub butAdd5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDec5.Click, butAdd5.Click
        If txTaxType.Text.Trim <> "1" Then Exit Sub
        Dim intPick As Integer
        Dim drPick, drParentPick As DataRow
        Dim decChangeAMT As Single = 0    '銷售調整金額
        Dim decChangeTax As Single = 0    '稅調整 
        Dim decChangeTotal As Single = 0  '總計調整金額
        Dim decDetailAmount As Single = 0 '單筆銷售金額
        Dim decCurrAmount As Single = 0   '單筆調整後銷售金額
        Dim decTotalCurr As Single = 0    '調整後總計銷售金額
        Dim decTotal As Single = 0        '未調整前總計銷售金額
        Dim decAllUnitPrice As Single = 0 '單筆單價
        Dim decDiscountRate As Single = 10 '單筆折扣
        Dim decQuantity As Single         '單筆數量
        Dim strCtrName As String

        drParentPick = dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
        decTotal = CSng(txSubTotal.Text)

        strCtrName = CType(sender, Button).Name
        Select Case strCtrName
            ' The new subtotal is rounded to whole units; for Dec5 a subtotal of 1,000 gives 1000
            ' / 1.05 = 952.38, so 952.
            Case "butAdd5" : decChangeAMT = objUti.RoundValue(decTotal * 1.05, 0)
            Case "butDec5" : decChangeAMT = objUti.RoundValue(decTotal / 1.05, 0)
        End Select
        decChangeTax = objUti.RoundValue(decChangeAMT * 0.05, 0)
        decChangeTotal = decChangeAMT + decChangeTax

        For intPick = 0 To drParentPick.GetChildRows("PurchaseOrder").Length - 1
            drPick = drParentPick.GetChildRows("PurchaseOrder")(intPick)
            decAllUnitPrice = 0
            decDetailAmount = CSng(drPick.Item("PurchaseAmount"))
            decQuantity = CSng(drPick.Item("PurchaseQuantity"))
            ' DiscountRate is stored in tenths: 10 gives a factor of 1.0, 8 gives 0.8.
            decDiscountRate = CSng(drPick.Item("DiscountRate")) / 10

            '單筆調整金額
            If Math.Abs(decChangeAMT) > 0.0001 Then decCurrAmount = objUti.RoundValue(decDetailAmount / decTotal * decChangeAMT, 0)
            '單筆單價
            If Math.Abs(decQuantity) > 0.0001 Then decAllUnitPrice = objUti.RoundValue((decCurrAmount / decQuantity), 2)

            ' Outside Add mode each of these assignments runs dtPurchaseDetail_ColumnChanged,
            ' which also updates the other price field and the totals.
            drPick.Item("PurchaseAmount") = decCurrAmount
            ' Unit price is the line amount per unit with the discount factor taken out; 286 over
            ' 4 units at rate 10 gives 71.5.
            drPick.Item("PurchaseUnitPrice") = decAllUnitPrice / decDiscountRate

            decTotal -= decDetailAmount
            decChangeAMT -= decCurrAmount
        Next

        ' Swaps the buttons so only the opposite adjustment is offered next.
        butAdd5.Visible = Not butAdd5.Visible
        butDec5.Visible = Not butDec5.Visible

    End Sub

    ''' <summary>
    ''' Every record change starts with only the decrease button offered.
    ''' </summary>
    Private Sub bmMaster_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bmMaster.PositionChanged
        butDec5.Visible = True
        butAdd5.Visible = False
    End Sub

    Private Sub copPurchaseID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copPurchaseID.Click
        ShowSelectForm(sender)
    End Sub

#End Region

#Region "Routine"

    ''' <summary>
    ''' Keeps a detail line's numbers consistent after one of its columns changes, except in Add
    ''' mode, and refreshes the totals.
    ''' </summary>
    Private Sub dtPurchaseDetail_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtPurchaseDetail.ColumnChanged
        If CurrActionMode = FormActionMode.Add Then Exit Sub
        Try
            If DetailHasChange Then
                ' Writes below raise ColumnChanged again; with the flag False those nested calls
                ' skip, and Finally sets it back.
                DetailHasChange = False

                Dim drPick, drParentPick As DataRow
                Dim iSeq, iSpan, intPick As Integer
                Dim decRate As Single
                Dim strProductID() As String

                If e.Row.Item("SEQ") Is Nothing Or IsDBNull(e.Row.Item("SEQ")) Then
                    drParentPick = dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
                    ' A line without SEQ gets one past the last existing line's SEQ: iSpan counts
                    ' up but jumps to each line's SEQ, so SEQ values 1, 2, 5 give 6.
                    For intPick = 0 To drParentPick.GetChildRows("PurchaseOrder").Length - 1
                        drPick = drParentPick.GetChildRows("PurchaseOrder")(intPick)
                        iSpan += 1
                        iSeq = drPick.Item("SEQ")
                        If iSpan <> iSeq Then iSpan = iSeq
                    Next
                    iSpan += 1
                    e.Row.Item("SEQ") = iSpan
                End If

                decRate = 10
                ' Factor from the tenths rate, e.g. 9 becomes 0.9.
                decRate = CSng(e.Row.Item("DiscountRate")) / 10

                Select Case e.Column.ColumnName
                    Case "PurchaseQuantity", "PurchaseUnitPrice"
                        If IsNumeric(e.Row.Item("PurchaseQuantity")) And IsNumeric(e.Row.Item("PurchaseUnitPrice")) Then
                            ' Amount = quantity × unit price × factor, rounded to whole units; 3 ×
                            ' 120 × 0.9 = 324.
                            e.Row.Item("PurchaseAmount") = objUti.RoundValue(e.Row.Item("PurchaseQuantity") * e.Row.Item("PurchaseUnitPrice") * decRate, 0)
                        End If
                        ' The line's amount is passed for when this row is not yet a child of the
                        ' master, as for a new grid row.
                        ComputeSaleAMT(e.Row.Item("PurchaseAmount"))
                    Case "PurchaseAmount"
                        If IsNumeric(e.Row.Item("PurchaseAmount")) And IsNumeric(e.Row.Item("PurchaseQuantity")) Then
                            If CSng(e.Row.Item("PurchaseQuantity")) > 0.0001 Then
                                ' Works backwards from the amount, only with a quantity above
                                ' zero: 324 / 3 = 108, then 108 / 0.9 = 120.
                                e.Row.Item("PurchaseUnitPrice") = objUti.RoundValue(e.Row.Item("PurchaseAmount") / e.Row.Item("PurchaseQuantity"), 2) / decRate
                            End If
                        End If
                        ComputeSaleAMT(e.Row.Item("PurchaseAmount"))
                    Case "DiscountRate"
                        decRate = CSng(e.Row.Item("DiscountRate")) / 10
                        If IsNumeric(e.Row.Item("PurchaseQuantity")) And IsNumeric(e.Row.Item("PurchaseUnitPrice")) Then
                            e.Row.Item("PurchaseAmount") = objUti.RoundValue(CSng(e.Row.Item("PurchaseQuantity")) * CSng(e.Row.Item("PurchaseUnitPrice")) * decRate, 0)
                        End If
                        ComputeSaleAMT(e.Row.Item("PurchaseAmount"))
                    Case "ProductID"
                        ReDim strProductID(3)
                        ' The lookup's array is read as ID, name, unit and list price in positions
                        ' 0 to 3.
                        strProductID = objGetData.GetProductName(IIf(Not IsDBNull(e.Row("ProductID")), e.Row("ProductID"), ""))

                        e.Row.Item("ProductID") = strProductID(0)
                        e.Row.Item("ProductName") = strProductID(1)

                        ' Unit and price are filled only when empty or zero, so values already on
                        ' the line are kept.
                        If IsDBNull(e.Row.Item("Unit")) OrElse e.Row.Item("Unit").ToString.Trim = "" Then
                            e.Row.Item("Unit") = strProductID(2)
                        End If

                        If e.Row.Item("PurchaseUnitPrice") = 0 Then
                            e.Row.Item("PurchaseUnitPrice") = CDec(IIf(IsNumeric(strProductID(3)), strProductID(3), 0))
                        End If

                        ' A zero quantity becomes 1 so a new product line has a non-zero amount.
                        If e.Row.Item("PurchaseQuantity") = 0 Then
                            e.Row.Item("PurchaseQuantity") = 1
                        End If

                End Select
                ' Any handled change stamps the current user on the line.
                e.Row.Item("ModUser") = strCurrentLoginUser
            End If
        Catch ex As Exception
            Dim errorMessage As String = ex.Message
            System.Windows.Forms.MessageBox.Show(errorMessage)
        Finally
            DetailHasChange = True
        End Try

    End Sub

    Private Sub dtPurchaseDetail_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles dtPurchaseDetail.RowDeleted
        ' Recomputes totals from the lines that remain under the current master.
        ComputeSaleAMT()
    End Sub
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If DataGrid1.CurrentRowIndex < 0 Then Exit Sub

        ' Commits the cell being edited so the row holds its latest value before the dialog reads
        ' column 0.
        bmDetail.EndCurrentEdit()

        Dim intX, intY As Integer
        ' Places the dialog just under the supplier box, using the same offsets as ShowSelectForm.
        intX = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierID.Location.X
        intY = 23 + Me.Location.Y + GroupBox1.Location.Y + txSupplierID.Location.Y + txSupplierID.Height
        Dim frm As New WINBase.frmSelectData(intX, intY, "ProductID")
        frm.SetParentForm = Me

        If Not IsDBNull(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)) Then
            frm.OriDataID = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)
        End If

        If frm.ShowDialog() = DialogResult.OK Then
            If frm.DataID <> "" Then
                ' Columns 0 and 1 of the grid are product ID and name; writing the ID raises the
                ' ProductID branch of the ColumnChanged handler.
                DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0) = frm.DataID
                DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1) = frm.DataName
            End If
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The bound text boxes are written into the row before the update. AcceptChanges
    ''' runs only when the update succeeds, so a failed save keeps the pending changes.
    ''' </summary>
    Private Sub SaveMasterData()
        ' Mono's EndCurrentEdit does not take the boxes' text into the row, so it is written first.
        WriteBoundText()
        ' Commits the current master edit into the row before it is sent to UpdateMaster.
        bmMaster.EndCurrentEdit()

        Dim blnUpdate As Boolean = objPurchaseOrder.UpdateMaster(dsPurchaseOrder)

        If blnUpdate Then
            ' After a successful save the mode changes and the grid and copy button are enabled
            ' for entering lines.
            dsPurchaseOrder.Tables("PurchaseMaster").AcceptChanges() : ChangeActionMode() : SetControlEnabled(DataGrid1)
            copPurchaseID.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sums the amounts of the current master's lines and passes the result on to ComputeSubTotal.
    ''' </summary>
    Private Sub ComputeSaleAMT(Optional ByVal CurrentAmount As Single = 0)  '計算總計金額
        Dim drPick, drParentPick As DataRow
        Dim decSubSaleAMT As Single = 0
        Dim intPick As Integer

        drParentPick = dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
        For intPick = 0 To drParentPick.GetChildRows("PurchaseOrder").Length - 1
            drPick = drParentPick.GetChildRows("PurchaseOrder")(intPick)
            decSubSaleAMT += drPick.Item("PurchaseAmount")
        Next

        ' The given amount is added only when the grid's current row lies past the last child row,
        ' i.e. a new row not yet in the relation; with 2 lines and the cursor at index 2, 2 + 1 >
        ' 2 adds it.
        If DataGrid1.CurrentRowIndex + 1 > drParentPick.GetChildRows("PurchaseOrder").Length Then
            decSubSaleAMT += CurrentAmount
        End If

        ComputeSubTotal(decSubSaleAMT)
    End Sub

    Private Sub ComputeSubTotal(ByVal iSubSaleAMT As Single) '計算稅及總額
        Dim decVAT As Single = 0
        Dim decTotal As Single = 0

        ' Tax is 5% only for tax type "1"; 952 gives 47.6, rounded to 48, and a total of 1,000.
        If txTaxType.Text = "1" Then
            decVAT = objUti.RoundValue(CSng(iSubSaleAMT * 0.05), 0)
        End If

        decTotal = iSubSaleAMT + decVAT

        ' Shown with thousands separators and two decimals, e.g. 1,000.00; ParseAmount turns this
        ' text back into a number for the bound columns.
        txSubTotal.Text = Format(iSubSaleAMT, "##,##0.00")
        txValueAddTax.Text = Format(decVAT, "##,##0.00")
        txAmount.Text = Format(decTotal, "##,##0.00")
    End Sub

    Private Sub ParseAmount(ByVal sender As Object, ByVal e As ConvertEventArgs)
        ' Text that is not numeric is left for the binding to handle.
        If IsNumeric(e.Value) Then e.Value = CDec(e.Value)
    End Sub

    Private Sub SetComBox(ByVal MyCombo As ComboBox, ByVal txtValue As String)
        Dim IntPick As Integer
        For IntPick = 0 To MyCombo.Items.Count - 1
            ' Picks the first item whose first character equals the code; with no match the
            ' selection stays as it was.
            If Strings.Left(CStr(MyCombo.Items(IntPick)), 1) = txtValue Then
                MyCombo.SelectedIndex = IntPick
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the selection dialog for the clicked control and applies the chosen ID, except in
    ''' View, Back and Query modes.
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender As Object)
        Select Case CurrActionMode
            Case FormActionMode.View, FormActionMode.Back, FormActionMode.Query : Exit Sub
            Case Else
                Dim intX As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierID.Location.X
                Dim intY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
                ' The dialog's data kind is the sender's name after its first three characters:
                ' "cboSupplierID" gives "SupplierID", "copPurchaseID" gives "PurchaseID".
                Dim frm As New WINBase.frmSelectData(intX, intY, Mid(sender.name, 4))
                frm.SetParentForm = Me

                Dim strName As String = sender.name
                Select Case strName
                    Case "copPurchaseID"
                        frm.OriDataID = ""
                        If frm.ShowDialog() = DialogResult.OK Then
                            ' A chosen purchase has its lines appended to the current one.
                            If frm.DataID <> "" Then CopyBill(frm.DataID)
                        End If
                    Case "cboSupplierID"
                        frm.OriDataID = txSupplierID.Text.Trim
                        If frm.ShowDialog() = DialogResult.OK Then
                            If frm.DataID <> "" Then
                                txSupplierID.Text = frm.DataID
                                lblSupplierName.Text = frm.DataName
                                txSupplierID.Focus()
                                ' The supplier choice is passed through the supplier validation,
                                ' which skips the lookup when the code is unchanged.
                                txSupplierID_Validating(txSupplierID, Nothing)
                            End If
                        End If
                    Case "cboSalesManID"
                        frm.OriDataID = txEmployeeID.Text.Trim
                        If frm.ShowDialog() = DialogResult.OK Then
                            If frm.DataID <> "" Then
                                txEmployeeID.Text = frm.DataID
                                lblEmployeeName.Text = frm.DataName
                                txEmployeeID.Focus()
                            End If
                        End If
                End Select
                frm.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Appends copies of another purchase's detail lines to the current purchase, numbering them
    ''' after its last line.
    ''' </summary>
    Private Sub CopyBill(ByVal OriBillNo As String)
        Dim drPick, drDetail, drParentPick As DataRow
        Dim dsBill As New DataSet
        Dim intCurrRow As Integer
        Dim iSpan, iSeq As Integer

        dsBill = objPurchaseOrder.SelectPurchaseDetail(OriBillNo)  '開窗時選擇單號
        drParentPick = dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
        iSpan = 0
        iSeq = 0

        If Not (dsBill Is Nothing) Then
            ' Finds the last SEQ of the current lines the same way as
            ' dtPurchaseDetail_ColumnChanged.
            For intCurrRow = 0 To drParentPick.GetChildRows("PurchaseOrder").Length - 1
                drDetail = drParentPick.GetChildRows("PurchaseOrder")(intCurrRow)
                iSpan += 1
                iSeq = drDetail.Item("SEQ")
                If iSpan <> iSeq Then iSpan = iSeq
            Next

            For intCurrRow = 0 To dsBill.Tables(0).Rows.Count - 1
                drPick = dsBill.Tables(0).Rows(intCurrRow)
                drDetail = dsPurchaseOrder.Tables("PurchaseDetail").NewRow

                iSpan += 1
                ' Each copy takes the current purchase's ID, so it appears under the current
                ' master through the relation.
                drDetail("PurchaseID") = txPurchaseID.Text
                drDetail("SEQ") = iSpan
                drDetail("ProductID") = drPick("ProductID")
                drDetail("PurchaseQuantity") = drPick("PurchaseQuantity")
                drDetail("PurchaseUnitPrice") = drPick("PurchaseUnitPrice")
                drDetail("DiscountRate") = drPick("DiscountRate")
                drDetail("PurchaseAmount") = drPick("PurchaseAmount")
                dsPurchaseOrder.Tables("PurchaseDetail").Rows.Add(drDetail)
            Next
            ' Totals are recomputed once, after all copies are added.
            ComputeSaleAMT()
        End If
    End Sub
#End Region

#Region "Abstract Method"
    Protected Overrides Sub RunLoadData()
        dsPurchaseOrder = objPurchaseOrder.CreateDataSet
        ' Mono cannot bind the grid through the relation while PurchaseMaster is empty, so an empty
        ' list gets a passing row, with the dates the date pickers need, until the bindings exist.
        Dim drPass As DataRow = Nothing
        ' The values follow the column order of PurchaseMaster, with CurrDate in the two date
        ' positions.
        If dsPurchaseOrder.Tables("PurchaseMaster").Rows.Count = 0 Then drPass = dsPurchaseOrder.Tables("PurchaseMaster").Rows.Add(New Object() {"", CurrDate, Nothing, Nothing, Nothing, Nothing, CurrDate})
        Dim i As Integer = 1
        Dim grb As GroupBox
        Dim txt As TextBox

        Do While i <= 2
            ' Handles GroupBox1 on the first pass and GroupBox2 on the second.
            grb = IIf(i = 1, GroupBox1, GroupBox2)
            For Each objControl As Object In grb.Controls
                If UCase(objControl.GetType().Name) = "TEXTBOX" Then
                    txt = CType(objControl, TextBox)
                    txt.DataBindings.Clear()
                    ' Each text box binds to the column named by its name after the two-letter
                    ' prefix, e.g. txSupplierID to SupplierID, so a new box needs a matching
                    ' column.
                    txt.DataBindings.Add(New Binding("Text", dsPurchaseOrder, "PurchaseMaster." & Mid(txt.Name, 3)))
                End If
            Next
            i += 1
        Loop
        ' Mono reads a bound number back without its thousands separators, so the totals' text
        ' (such as "16,000.00") is made a number first.
        For Each txt In New TextBox() {txSubTotal, txValueAddTax, txAmount}
            ' DataBindings(0) is the binding just added above.
            AddHandler txt.DataBindings(0).Parse, AddressOf ParseAmount
        Next

        dtPurchaseDate.DataBindings.Clear()
        dtPurchaseDate.DataBindings.Add(New Binding("Text", dsPurchaseOrder, "PurchaseMaster.PurchaseDate"))
        dtInvoiceDate.DataBindings.Clear()
        dtInvoiceDate.DataBindings.Add(New Binding("Text", dsPurchaseOrder, "PurchaseMaster.InvoiceDate"))
        lblSupplierName.DataBindings.Clear()
        lblSupplierName.DataBindings.Add(New Binding("Text", dsPurchaseOrder, "PurchaseMaster.SupplierAttribName"))
        lblEmployeeName.DataBindings.Clear()
        lblEmployeeName.DataBindings.Add(New Binding("Text", dsPurchaseOrder, "PurchaseMaster.ChineseName")) '員工姓名

        ' Source and member are set together: set one after the other on a reload, Mono's grid
        ' loses its column styles.
        DataGrid1.SetDataBinding(dsPurchaseOrder, "PurchaseMaster.PurchaseOrder")
        ' The combo lists the master rows through the same data source and member path, so
        ' choosing an ID moves the current master record.
        cboPurchaseID.DataSource = dsPurchaseOrder
        cboPurchaseID.DisplayMember = "PurchaseMaster.PurchaseID"
        cboPurchaseID.ValueMember = "PurchaseMaster.PurchaseID"

        Dim table As DataTable = dsPurchaseOrder.Tables("PurchaseMaster")

        ' Set the values for DataColumn properties.
        table.Columns("PurchaseID").DefaultValue = ""
        ' Defaults for new master rows: purchase type 1, tax type 1, zero money fields, today's
        ' dates and the current user.
        table.Columns("PurchaseProperty").DefaultValue = "1"
        table.Columns("SubTotal").DefaultValue = 0
        table.Columns("ValueAddTax").DefaultValue = 0
        table.Columns("Amount").DefaultValue = 0
        table.Columns("AccountPayable").DefaultValue = 0
        table.Columns("Paid").DefaultValue = 0
        table.Columns("InvoiceNo").DefaultValue = ""
        table.Columns("InvoiceDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
        table.Columns("PurchaseDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
        table.Columns("UserNo").DefaultValue = strCurrentLoginUser
        table.Columns("ModUser").DefaultValue = strCurrentLoginUser
        table.Columns("TaxType").DefaultValue = "1"
        table = Nothing

        table = dsPurchaseOrder.Tables("PurchaseDetail")
        table.Columns("ProductID").DefaultValue = ""
        table.Columns("PurchaseQuantity").DefaultValue = 0
        table.Columns("PurchaseUnitPrice").DefaultValue = 0
        table.Columns("PurchaseAmount").DefaultValue = 0
        table.Columns("UserNo").DefaultValue = strCurrentLoginUser
        table.Columns("ModUser").DefaultValue = strCurrentLoginUser
        ' A default rate of 10 means a factor of 1.0, no discount.
        table.Columns("DiscountRate").DefaultValue = 10
        table = Nothing

        ' Taken after the bindings exist, so they are the managers the controls use; WithEvents
        ' wires PositionChanged to the new bmMaster.
        bmMaster = BindingContext.Item(dsPurchaseOrder, "PurchaseMaster")
        bmDetail = BindingContext.Item(dsPurchaseOrder, "PurchaseMaster.PurchaseOrder")
        ' The placeholder row was only added, so Delete removes it from the table entirely.
        If drPass IsNot Nothing Then drPass.Delete()
        dtPurchaseMaster = dsPurchaseOrder.Tables("PurchaseMaster")
        dtPurchaseDetail = dsPurchaseOrder.Tables("PurchaseDetail")

        ' Passes the dataset, both table names and the business object on to InitDataAccessObject.
        InitDataAccessObject(dsPurchaseOrder, "PurchaseMaster", "PurchaseDetail", objPurchaseOrder)
        txPurchaseDate.Focus()
    End Sub

    ''' <summary>
    ''' Asks for query filters and reloads; on cancel the previous filters on objPurchaseOrder are
    ''' kept and the reload still runs.
    ''' </summary>
    Protected Overrides Sub RunLookupData()
        Dim frm As New frmPurchaseQuery
        Dim MsgResult As DialogResult

        MsgResult = frm.ShowDialog()
        'Load data retrieved from database
        If MsgResult = DialogResult.OK Then
            objPurchaseOrder.BegID = frm.BegPurchaseID
            objPurchaseOrder.EndID = frm.EndPurchaseID
            objPurchaseOrder.BegDate = frm.BegDate
            objPurchaseOrder.EndDate = frm.EndDate
            objPurchaseOrder.PurchaseProperty = frm.PurchaseProperty
            objPurchaseOrder.BegInv = frm.BegInvNo
            objPurchaseOrder.EndInv = frm.EndInvNo
            objPurchaseOrder.BegInvDate = frm.BegInvDate
            objPurchaseOrder.EndInvDate = frm.EndInvDate
            objPurchaseOrder.Supplier = frm.SupplierName
        End If
        frm.Dispose()

        RunLoadData()
    End Sub

    ''' <summary>
    ''' A new record starts with CurrDate as its purchase date.
    ''' </summary>
    Protected Overrides Sub RunAfterAdd()
        txPurchaseDate.Text = CurrDate
        txPurchaseDate.Focus()
    End Sub

    ''' <summary>
    ''' Shows the print dialog and discards its result.
    ''' </summary>
    Protected Overrides Sub RunPrintReport()
        Dim frm As New frmPRDlg
        Dim MsgResult As DialogResult

        MsgResult = frm.ShowDialog()
        frm.Dispose()

    End Sub

    Protected Overrides Sub RunControlEnabled()
        SetControlEnabled(GroupBox1)
        SetControlEnabled(DataGrid1)
        ' The adjustment buttons are usable only while the ID box can be edited.
        butAdd5.Enabled = Not txPurchaseID.ReadOnly
        butDec5.Enabled = Not txPurchaseID.ReadOnly
        ' Copying needs a purchase ID and is not offered in Back mode.
        copPurchaseID.Enabled = IIf(CurrActionMode = FormActionMode.Back OrElse txPurchaseID.Text = "", False, True)
        ' The ID combo is disabled in Add mode, so the record being added stays current.
        cboPurchaseID.Enabled = Not (CurrActionMode = FormActionMode.Add)
    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim ErrorCatch As New SBPDAL.ErrorCatch
        Dim strColumn As String

        ' Turns the column ID into its display name before the message is shown.
        strColumn = ErrorCatch.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(strColumn)
    End Sub

    ' A purchase is saved only when every line of it names a product.
    Protected Overrides Function BeforeUpdateToDataBase() As Boolean
        ' Checks only the lines of the current master; the first line without a product stops the
        ' save.
        For Each drPick As DataRow In dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position).GetChildRows("PurchaseOrder")
            If drPick.Item("ProductID").ToString.Trim = "" Then ShowMessageNoNullAllowed("ProductID") : Return False
        Next
        Return True
    End Function

    Protected Overrides Sub RunBeforeModify()
        ' Commits a pending grid edit so totals include it.
        bmDetail.EndCurrentEdit()
        txModUser.Text = strCurrentLoginUser

        ' Keeps this record's purchase date as the date RunAfterAdd puts on the next new record.
        CurrDate = txPurchaseDate.Text
        ' Recomputes the totals from the committed lines.
        ComputeSaleAMT()

        butDec5.Visible = True
        butAdd5.Visible = False
    End Sub
#End Region

    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate

    End Sub
End Class
