' Edits adjustment documents held as purchase orders: one header row in PurchaseMaster and its
' lines in PurchaseDetail, reached through the "PurchaseOrder" relation. RunLoadData must run
' first, because it builds dsPurchaseOrder, binds the header boxes, grid and combo to it, sets
' column defaults and creates bmMaster and bmDetail. Almost every handler indexes the current
' header by bmMaster.Position. Header Validating handlers look up names, normalise codes and
' dates, assign an ID and then call SaveMasterData, which enables line editing. Line edits pass
' through dtPurchaseDetail_ColumnChanged, which recomputes amounts and refreshes the total boxes
' through ComputeSaleAMT and ComputeSubTotal.
#Region "IMPORT..."
Imports VB = Microsoft.VisualBasic
Imports WINBase
Imports System.Data
Imports System.Data.SqlClient
#End Region

''' <summary>
''' CurrActionMode comes from SingleFormBase and decides whether each handler below acts at all; the
''' Run* overrides at the bottom are the hooks that base class calls.
''' </summary>
Public Class frmPurchaseAdjust
    Inherits SingleFormBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Data object for the header: it checks and generates IDs, saves the header, loads the dataset
    ''' and loads another bill's lines for copying.
    ''' </summary>
    Private objPurchaseOrder As New MidaTo.PurchaseOrder
    Private objUti As New SBPDAL.Utility()
    Private objGetData As New SBPDAL.GetData
    ''' <summary>
    ''' Its Position picks the header row that the validation, copy, total and tax-adjust code reads
    ''' and writes.
    ''' </summary>
    Private WithEvents bmMaster As BindingManagerBase
    Private WithEvents bmDetail As BindingManagerBase
    ''' <summary>
    ''' Stays Nothing until RunLoadData builds it, so no handler that indexes it may run before
    ''' that.
    ''' </summary>
    Private dsPurchaseOrder As DataSet

    ''' <summary>
    ''' Read once when the form is built; it becomes the UserNo/ModUser default and is stamped into
    ''' ModUser on every handled line edit.
    ''' </summary>
    Private strCurrentLoginUser As String = SBPDAL.SecUser.GetUserName()

    ''' <summary>
    ''' WithEvents so the ColumnChanged and RowDeleted handlers attach; RunLoadData replaces this
    ''' empty table with the dataset's PurchaseDetail table.
    ''' </summary>
    Private WithEvents dtPurchaseDetail As New DataTable
    Private WithEvents dtPurchaseMaster As New DataTable
    ''' <summary>
    ''' Re-entrancy guard for dtPurchaseDetail_ColumnChanged: the handler writes other columns of
    ''' the same row, and it clears this flag so those nested events return at once.
    ''' </summary>
    Private DetailHasChange As Boolean
    Private MasterHasChange As Boolean

    Private Sub frmPurchaseAdjust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetGridUIFormat(Me.DataGrid1)
        Me.SetTextBoxSelectionLength(Me.GroupBox1)
        ControlDataCount()
        ' Both flags must start True, or the first line edit would be ignored by the ColumnChanged
        ' guard.
        Me.DetailHasChange = True
        Me.MasterHasChange = True
        txPurchaseDate.Focus()
    End Sub

    ''' <summary>
    ''' Checks a typed header ID in editing modes: an unchanged ID exits, a duplicate is rejected,
    ''' and an empty ID is either abandoned or generated from the purchase date. An accepted ID
    ''' triggers an immediate header save.
    ''' </summary>
    Private Sub txPurchaseID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txPurchaseID.Validating
        Select Case MyBase.CurrActionMode
            Case WINBase.FormActionMode.IniAdd, WINBase.FormActionMode.View, WINBase.FormActionMode.Delete
                '進貨單號是自動分配的，在增加資料動作以外之動作不判斷他
            Case Else
                ' Trimmed and upper-cased so the check ignores case; for example "ab01 " is
                ' compared as "AB01" against the stored "AB01" and exits without saving.
                Dim OriNo As String = UCase(Me.txPurchaseID.Text.Trim())
                Dim CheckNo As String = ""

                If Me.txPurchaseID.Text <> "" Then
                    If MyBase.CurrActionMode <> WINBase.FormActionMode.ClickAdd Then
                        Dim intRow As Integer = bmMaster.Position
                        ' A DBNull stored ID leaves CheckNo empty, so any non-empty entry counts
                        ' as changed and goes on to the duplicate check.
                        If Not (Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("PurchaseID") Is DBNull.Value) Then
                            CheckNo = UCase(Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("PurchaseID"))
                        End If
                        If OriNo = CheckNo Then
                            Exit Sub
                        End If
                    End If

                    '進貨單號輸入如果重覆要求重捨
                    If Me.objPurchaseOrder.CheckPurchaseID(OriNo) = False Then

                        Me.ShowErrorMessage("單號輸入重覆！請注意盤點單號與進貨單號並不能重覆輸入！")
                        ' Outside ClickAdd the bound row already holds the old ID, so cancelling
                        ' the edit restores it; in ClickAdd there is nothing to restore, so the
                        ' box is cleared instead.
                        If MyBase.CurrActionMode <> WINBase.FormActionMode.ClickAdd Then
                            bmMaster.CancelCurrentEdit()
                        Else
                            Me.txPurchaseID.Text = ""
                        End If

                        ' Cancelling Validating keeps focus in the ID box until a usable value is
                        ' entered.
                        e.Cancel = True
                        Exit Sub
                    End If
                Else
                    ' In DirectAdd an empty ID abandons the pending new header instead of
                    ' generating a number.
                    If Me.CurrActionMode = WINBase.FormActionMode.DirectAdd Then
                        bmMaster.CancelCurrentEdit()
                        Exit Sub
                    End If
                    ' The generated number depends on the text in txPurchaseDate, so the date
                    ' should be filled in before the ID box is left empty.
                    Me.txPurchaseID.Text = Me.objPurchaseOrder.AddPurchaseID(Me.txPurchaseDate.Text)
                End If
                ' Every accepted ID is written to the database at once rather than waiting for a
                ' later save.
                SaveMasterData()
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves seven header boxes and branches on the sender's Name. Supplier and
    ''' employee codes are looked up and rejected if unknown, dates are normalised, and the
    ''' purchase-property and tax-type codes are coerced to allowed values. Any exception inside is
    ''' caught and dropped, so the field keeps what was typed.
    ''' </summary>
    Private Sub txSupplierID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txEmployeeID.Validating, txInvoiceDate.Validating, txSupplierID.Validating, txPurchaseDate.Validating, txInvoiceNo.Validating, txPurchaseProperty.Validating, txTaxType.Validating
        Select Case MyBase.CurrActionMode
            Case WINBase.FormActionMode.NoRecord, WINBase.FormActionMode.IniAdd, WINBase.FormActionMode.View, WINBase.FormActionMode.Delete
                '開始新增資料後，所有輸入均可自動帶出
            Case Else
                '八位數的廠商編號，不足八位的情況底下，只好以現有輸入值為主(以User輸入的為主)
                '----------------------------------------
                Dim OriNo, strAttribName As String
                Dim intRow As Integer = bmMaster.Position
                OriNo = ""
                Dim CheckNo As String = ""
                Try
                    ' Late-bound calls on sender: every control that raises this event is a text
                    ' box, so Text and Name resolve at run time.
                    OriNo = sender.text()
                    Dim ControlName As Object = sender.name()
                    Dim CheckObjectValue As Object
                    If ControlName = "txSupplierID" Then
                        '檢查廠商編號是不是變動過
                        If txSupplierID.Text <> "" Then
                            ' A code equal to the stored one skips the lookup. The stored side is
                            ' upper-cased and the typed side is not, so "abc" against a stored
                            ' "ABC" still runs a lookup.
                            If Not (Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("SupplierID") Is DBNull.Value) Then
                                CheckNo = UCase(Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("SupplierID"))
                            End If
                            If OriNo = CheckNo Then
                                Exit Sub
                            End If
                        Else
                            ' Clearing the code only clears the name label; an empty supplier is
                            ' accepted without cancelling.
                            Me.lblSupplierName.Text = ""
                            Exit Sub
                        End If

                        '如果廠商代號沒有變更過，則下面的程式不需要跑
                        '---------------------------------------------
                        strAttribName = objGetData.GetSupplierData(OriNo, "SupplierAttribName")
                        ' An empty name from the lookup means the code is unknown: a message is
                        ' shown, the box is cleared and focus is held.
                        If strAttribName <> "" Then
                            Me.txSupplierID.Text = OriNo
                            Me.lblSupplierName.Text = strAttribName
                        Else
                            System.Windows.Forms.MessageBox.Show("無此廠商代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txSupplierID.Text = ""
                            e.Cancel = True

                        End If
                    ElseIf ControlName = "txEmployeeID" Then
                        '檢查旗下員工是不是變動過
                        If txEmployeeID.Text <> "" Then
                            If Not (Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("EmployeeID") Is DBNull.Value) Then
                                CheckNo = UCase(Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("EmployeeID"))
                            End If
                            If OriNo = CheckNo Then
                                Exit Sub
                            End If
                        Else
                            Me.lblEmployeeName.Text = ""
                            Exit Sub
                        End If

                        '如果旗下員工沒有變更過，則下面的程式不需要跑
                        '---------------------------------------------
                        strAttribName = objGetData.GetSalesManData(OriNo, "ChineseName")
                        If strAttribName <> "" Then
                            Me.txEmployeeID.Text = OriNo
                            Me.lblEmployeeName.Text = strAttribName
                        Else
                            System.Windows.Forms.MessageBox.Show("無此員工代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txEmployeeID.Text = ""
                            e.Cancel = True
                        End If
                    ElseIf ControlName = "txPurchaseDate" Then
                        ' Runs only when the text parses as a date. An empty invoice date receives
                        ' the raw typed text before it is reformatted here; the invoice box's own
                        ' Validating reformats it when that box is left.
                        If IsDate(txPurchaseDate.Text) Then
                            If txInvoiceDate.Text = "" Then
                                txInvoiceDate.Text = txPurchaseDate.Text
                            End If

                            txPurchaseDate.Text = objUti.FormatDateString(txPurchaseDate.Text)

                            ' If no ID exists yet, one is generated from the formatted date, the
                            ' header is saved and focus moves to the ID box so the number can be
                            ' checked.
                            If txPurchaseID.Text = "" Then
                                txPurchaseID.Text = Me.objPurchaseOrder.AddPurchaseID(txPurchaseDate.Text)
                                SaveMasterData()
                                Me.txPurchaseID.Focus()
                            End If
                        End If
                    ElseIf ControlName = "txInvoiceDate" Then
                        If IsDate(txInvoiceDate.Text) Then
                            txInvoiceDate.Text = Format(CDate(txInvoiceDate.Text), "yyyy/MM/dd")
                        End If


                    ElseIf ControlName = "txPurchaseProperty" Then
                        CheckObjectValue = sender.text()
                        ' Any value other than "4" becomes "1"; for example "2" or an empty box is
                        ' turned into "1".
                        If CheckObjectValue <> "4" Then
                            sender.text = "1"
                        End If
                    ElseIf ControlName = "txTaxType" Then
                        CheckObjectValue = sender.text()
                        ' Only 1, 2, 3 and 9 are kept; any other value, such as "5", becomes "1".
                        If CheckObjectValue <> "1" Then
                            If CheckObjectValue <> "2" Then
                                If CheckObjectValue <> "3" Then
                                    If CheckObjectValue <> "9" Then
                                        sender.text = "1"
                                    End If
                                End If
                            End If
                        End If
                        ' OriNo holds the text as typed before coercion. If it equals the stored
                        ' tax type, the totals are not touched; otherwise the total boxes are
                        ' rebuilt from the current subtotal.
                        If Not (Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("TaxType") Is DBNull.Value) Then
                            CheckNo = UCase(Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(intRow)("TaxType"))
                        End If
                        If OriNo = CheckNo Then
                            Exit Sub
                        End If
                        Me.ComputeSubTotal(CSng(Me.txSubTotal.Text))
                    ElseIf ControlName = "txInvoiceNo" Then
                        ' The invoice number is upper-cased only in the three editing modes, so
                        ' viewing a record never rewrites it.
                        If MyBase.CurrActionMode = WINBase.FormActionMode.ClickAdd Or MyBase.CurrActionMode = WINBase.FormActionMode.DirectAdd Or MyBase.CurrActionMode = WINBase.FormActionMode.Modify Then
                            sender.text = UCase(sender.text())
                        End If
                    Else
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
        End Select

    End Sub

    ''' <summary>
    ''' Ctrl+1 on the supplier or employee box opens the picker. With Ctrl held, e.Control converts
    ''' to -1, so "Keys.NumPad1 And e.Control" is NumPad1 itself. Without Ctrl both case values
    ''' become 0, which no real key press matches.
    ''' </summary>
    Private Sub txSupplierID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txEmployeeID.KeyDown, txSupplierID.KeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
                Dim ControlName As String = CType(sender, System.Windows.Forms.TextBox).Name
                If ControlName = "txSupplierID" Then
                    ' The combo, not the text box, is passed so ShowSelectForm keys and places the
                    ' picker from the combo's name and position.
                    ShowSelectForm(cboSupplierID)
                ElseIf ControlName = "txEmployeeID" Then
                    Me.ShowSelectForm(cboSalesManID)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the combo in step with a typed code. Only codes the Validating handler accepts are
    ''' pushed to the combo; other text leaves its selection unchanged.
    ''' </summary>
    Private Sub txPurchaseProperty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txTaxType.TextChanged, txPurchaseProperty.TextChanged
        Dim ControlName As Object = sender.name()
        Dim CheckObjectValue As String

        If ControlName = "txPurchaseProperty" Then
            CheckObjectValue = Me.txPurchaseProperty.Text
            Select Case CheckObjectValue
                Case "4"
                    Me.SetComBox(Me.cboPurchaseProperty, Me.txPurchaseProperty.Text)
            End Select
        ElseIf ControlName = "txTaxType" Then
            CheckObjectValue = Me.txTaxType.Text
            Select Case CheckObjectValue
                Case "1", "2", "3", "9"
                    Me.SetComBox(Me.cboTaxType, Me.txTaxType.Text)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A picked date is written as yyyy/MM/dd text and the matching box gets focus, so that box's
    ''' Validating runs when focus leaves it.
    ''' </summary>
    Private Sub dtPurchaseDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtPurchaseDate.ValueChanged, dtInvoiceDate.ValueChanged
        Dim ControlName As Object = sender.name()
        If ControlName = "dtPurchaseDate" Then
            txPurchaseDate.Text = Format(dtPurchaseDate.Value, "yyyy/MM/dd")
            Me.txPurchaseDate.Focus()
        ElseIf ControlName = "dtInvoiceDate" Then
            txInvoiceDate.Text = Format(dtInvoiceDate.Value, "yyyy/MM/dd")
            Me.txInvoiceDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Takes the first character of the chosen item as the code, so each item's text must begin
    ''' with its code. It also shows the text box again, which the DropDown handler hid.
    ''' </summary>
    Private Sub cboPurchaseProperty_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPurchaseID.SelectionChangeCommitted, cboTaxType.SelectionChangeCommitted, cboPurchaseProperty.SelectionChangeCommitted
        Dim ControlName As Object = sender.name()
        If ControlName = "cboPurchaseProperty" Then
            txPurchaseProperty.Visible = True
            txPurchaseProperty.Text = Microsoft.VisualBasic.Left(cboPurchaseProperty.SelectedItem, 1)
            Me.txPurchaseProperty.Focus()
        ElseIf ControlName = "cboTaxType" Then
            txTaxType.Visible = True
            txTaxType.Text = Microsoft.VisualBasic.Left(cboTaxType.SelectedItem, 1)
            Me.txTaxType.Focus()
        ElseIf ControlName = "cboPurchaseID" Then
            'ComboBox若有變動時會設定
            Me.txPurchaseID.Visible = True
            Me.txPurchaseID.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Hides the matching text box while a list is open; SelectionChangeCommitted, or Enter for
    ''' cboPurchaseID, shows it again.
    ''' </summary>
    Private Sub cboPurchaseProperty_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPurchaseID.DropDown, cboPurchaseProperty.DropDown, cboTaxType.DropDown
        Dim ControlName As Object = sender.name()
        If ControlName = "cboPurchaseProperty" Then
            txPurchaseProperty.Visible = False
        ElseIf ControlName = "cboTaxType" Then
            txTaxType.Visible = False
        ElseIf ControlName = "cboPurchaseID" Then
            '在有Drop down的時候，就會把原來的
            Me.txPurchaseID.Visible = False

        End If
    End Sub


    ''' <summary>
    ''' A mouse press on the supplier or salesman combo goes to the picker dialog rather than the
    ''' combo's own list.
    ''' </summary>
    Private Sub cboSupplierID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierID.MouseDown, cboSalesManID.MouseDown
        Me.ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' Enter is the keyboard way back to the ID box after the list has hidden it.
    ''' </summary>
    Private Sub cboPurchaseID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPurchaseID.KeyDown
        '當ComboBox裡頭輸入暫時不能動他，只能用滑鼠選
        If e.KeyCode = Keys.Enter Then
            Me.txPurchaseID.Visible = True
            Me.txPurchaseID.Focus()
        End If
    End Sub


    Private Sub butAdd5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAdd5.Click, butDec5.Click
        If Me.txTaxType.Text.Trim() <> "1" Then
            Exit Sub
        End If
        '內含稅，要先把原來的金額加回來
        '------------------------------
        Dim Rate As Single
        Dim MasterRow, DetailRow As DataRow
        Dim OriMoney, SubTotal, ItemMoney, ItemQuantity, ItemWantMoney, SumMoney As Single
        Dim WantMoney As Single = 0.0
        Dim DuMoney As Single = 0.0
        SumMoney = 0.0
        SubTotal = 0.0
        MasterRow = Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
        SubTotal = CSng(Me.txSubTotal.Text)

        Select Case CType(sender, System.Windows.Forms.Button).Name

            Case "butAdd5"

                ' Add multiplies the subtotal by 1.05 and Dec divides by it, each rounded to a
                ' whole number: 300 becomes 315, and 315 becomes 300.
                WantMoney = objUti.RoundValue(SubTotal * 1.05, 0)

            Case "butDec5"

                WantMoney = objUti.RoundValue(SubTotal / 1.05, 0)

        End Select
        DuMoney = objUti.RoundValue(WantMoney * 0.05, 0)
        SumMoney = WantMoney + DuMoney
        OriMoney = 0.0
        ItemWantMoney = 0.0
        ItemMoney = 0.0
        ItemQuantity = 0.0
        Rate = 10

        ' Lines are taken in GetChildRows order; the last line absorbs all rounding left over,
        ' because the remaining subtotal and target both reach that line's own share.
        For Each DetailRow In MasterRow.GetChildRows("PurchaseOrder")
            ItemMoney = 0.0
            OriMoney = CSng(DetailRow("PurchaseAmount"))
            ItemQuantity = CSng(DetailRow("PurchaseQuantity"))
            ' DiscountRate is stored in tenths, so 10 gives a factor of 1 and 8 gives 0.8. The
            ' unit price is written back divided by this factor.
            Rate = CSng(DetailRow("DiscountRate")) / CType(10, Single)

            '算比例
            If Math.Abs(WantMoney) > 0.0001 Then
                ItemWantMoney = objUti.RoundValue(OriMoney / SubTotal * WantMoney, 0)
            End If

            ' A zero quantity leaves ItemMoney at 0, so that line's unit price becomes 0 while it
            ' still receives its share of the amount.
            If Math.Abs(ItemQuantity) > 0.0001 Then
                ' Unit price to two decimals; for example, 95 over a quantity of 4 gives 23.75.
                ItemMoney = objUti.RoundValue(ItemWantMoney / ItemQuantity, 2)
            End If

            ' Outside ClickAdd, each of these two writes raises dtPurchaseDetail_ColumnChanged.
            ' That handler recomputes the other column and refreshes the total boxes.
            DetailRow("PurchaseAmount") = ItemWantMoney
            DetailRow("PurchaseUnitPrice") = ItemMoney / Rate

            SubTotal = SubTotal - OriMoney
            WantMoney = WantMoney - ItemWantMoney
        Next


        ' Swaps which button is visible so the next press can only undo the last one;
        ' bmMaster_PositionChanged resets this to Dec showing.
        Me.butAdd5.Visible = Not Me.butAdd5.Visible
        Me.butDec5.Visible = Not Me.butDec5.Visible


    End Sub

    ''' <summary>
    ''' Each newly selected header starts with only the Dec 5% button offered.
    ''' </summary>
    Private Sub bmMaster_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bmMaster.PositionChanged
        Me.butDec5.Visible = True
        Me.butAdd5.Visible = False
    End Sub

    ''' <summary>
    ''' Passes the button itself; ShowSelectForm keys the picker from its name after the first three
    ''' characters, which here is "PurchaseAdjustID".
    ''' </summary>
    Private Sub copPurchaseID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copPurchaseAdjustID.Click
        ShowSelectForm(sender)
    End Sub


    ''' <summary>
    ''' Keeps each line consistent when one column is edited. It gives a new line the next SEQ and
    ''' links amount, unit price and discount. It fills product details from the product ID, stamps
    ''' ModUser and refreshes the totals.
    ''' </summary>
    Private Sub dtPurchaseDetail_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs) Handles dtPurchaseDetail.ColumnChanged
        '輸入模式不出發此事件
        If MyBase.CurrActionMode = WINBase.FormActionMode.ClickAdd Then Exit Sub

        '
        '注意: 若需要在ColumnChanged裡更改row的值，在改完後
        ' 再設一次 e.Row.Item("xxx")="yyy" 才會執行 Valid..
        '-----------------------------------------------------

        Try
            ' Every write below raises this event again; with the flag cleared those nested calls
            ' do nothing, and Finally sets it back even after an error.
            If Me.DetailHasChange Then
                Me.DetailHasChange = False
                Dim curDr, dr As DataRow
                Dim new_id As Integer    '新的SEQ
                Dim curID As Integer
                ' The next SEQ is the last existing line's SEQ plus one, not the count plus one.
                ' For example, SEQs 1, 2, 5 carry new_id through 1, 2, 5, so the new line gets 6.
                If (e.Row.Item("SEQ") Is Nothing) Or (Microsoft.VisualBasic.IsDBNull(e.Row.Item("SEQ"))) Then
                    dr = dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
                    For Each curDr In dr.GetChildRows("PurchaseOrder")
                        new_id = new_id + 1
                        curID = curDr.Item("SEQ")
                        If new_id <> curID Then new_id = curID
                    Next
                    new_id = new_id + 1
                    e.Row.Item("SEQ") = new_id
                End If

                ' The factor is 1 in every case except DiscountRate, where it becomes the rate in
                ' tenths.
                Dim q As Single = 1

                '數量改動時~~ (單位改動時!!),或 單價,削價率
                Select Case e.Column.ColumnName
                    Case "PurchaseQuantity", "PurchaseUnitPrice"
                        If IsNumeric(e.Row.Item("PurchaseQuantity")) And IsNumeric(e.Row.Item("PurchaseUnitPrice")) Then
                            ' Amount is quantity times unit price rounded to a whole number; for
                            ' example, 3 × 12.4 = 37.2 gives 37.
                            e.Row.Item("PurchaseAmount") = objUti.RoundValue(e.Row.Item("PurchaseQuantity") * e.Row.Item("PurchaseUnitPrice") * q, 0)
                        End If
                        ' The row's amount is passed along so a grid line that is not yet among
                        ' the child rows still counts in the totals.
                        Me.ComputeSaleAMT(e.Row.Item("PurchaseAmount"))

                    Case "PurchaseAmount"
                        If IsNumeric(e.Row.Item("PurchaseAmount")) And IsNumeric(e.Row.Item("PurchaseQuantity")) Then
                            ' Unit price is worked back from the amount only for a positive
                            ' quantity; for example, 100 over 3 gives 33.33.
                            If CSng(e.Row.Item("PurchaseQuantity")) > 0.0001 Then
                                e.Row.Item("PurchaseUnitPrice") = (objUti.RoundValue(e.Row.Item("PurchaseAmount") / e.Row.Item("PurchaseQuantity"), 2)) / q
                            End If
                        End If
                        Me.ComputeSaleAMT(e.Row.Item("PurchaseAmount"))

                    Case "DiscountRate"
                        ' For example, quantity 3, price 50 and rate 8 give 3 × 50 × 0.8 = 120.
                        q = CSng(e.Row.Item("DiscountRate")) / CType(10, Single)
                        If IsNumeric(e.Row.Item("PurchaseQuantity")) And IsNumeric(e.Row.Item("PurchaseUnitPrice")) Then
                            e.Row.Item("PurchaseAmount") = objUti.RoundValue(CSng(e.Row.Item("PurchaseQuantity")) * CSng(e.Row.Item("PurchaseUnitPrice")) * q, 0)
                        End If
                        Me.ComputeSaleAMT(e.Row.Item("PurchaseAmount"))

                    Case "ProductID"
                        Dim ProductData(3) As String
                        ' The lookup returns four values: ID, name, unit and unit price, taken in
                        ' that order below. A DBNull product ID is looked up as an empty string.
                        ProductData = Me.objGetData.GetProductName(IIf(Not Microsoft.VisualBasic.IsDBNull(e.Row.Item("ProductID")), e.Row.Item("ProductID"), ""))
                        e.Row.Item("ProductID") = ProductData(0)
                        e.Row.Item("ProductName") = ProductData(1)

                        ' Unit, unit price and quantity are filled only when empty or zero, so
                        ' values the user already entered are kept; a missing quantity becomes 1.
                        If Microsoft.VisualBasic.IsDBNull(e.Row.Item("Unit")) OrElse e.Row.Item("Unit").ToString().Trim() = "" Then
                            e.Row.Item("Unit") = ProductData(2)
                        End If
                        If e.Row.Item("PurchaseUnitPrice") = 0 Then
                            '單價使用盤點單的庫存單價
                            e.Row.Item("PurchaseUnitPrice") = CDec(IIf(IsNumeric(ProductData(3)), ProductData(3), 0))
                        End If
                        If e.Row.Item("PurchaseQuantity") = 0 Then
                            e.Row.Item("PurchaseQuantity") = 1
                        End If


                End Select
                ' Any handled column change, including a product lookup, marks the line as changed
                ' by the current user.
                e.Row.Item("ModUser") = strCurrentLoginUser
            End If

        Catch ex As Exception
            Dim errMsg As String = ex.Message

            MessageBox.Show(errMsg)
        Finally
            Me.DetailHasChange = True
        End Try

    End Sub
    ''' <summary>
    ''' A removed line changes the sum, so the totals are recomputed from the lines still attached.
    ''' </summary>
    Private Sub dtPurchaseDetail_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles dtPurchaseDetail.RowDeleted
        Me.ComputeSaleAMT()
    End Sub


    ''' <summary>
    ''' Double-clicking a grid line opens the product picker for that line. The chosen ID and name
    ''' go into grid columns 0 and 1, and the ID write raises the ProductID lookup in
    ''' dtPurchaseDetail_ColumnChanged.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If DataGrid1.CurrentRowIndex < 0 Then Exit Sub
        ' Commits any cell still being edited, so column 0 is read with what the user typed.
        bmDetail.EndCurrentEdit()

        Dim fmSelect As WINBase.frmSelectData
        Dim locX As Integer
        Dim locY As Integer
        ' The picker opens just below the supplier box, offset from the form's own position.
        locX = (3 + Me.Location.X) + Me.GroupBox1.Location.X + Me.txSupplierID.Location.X
        locY = (23 + Me.Location.Y) + Me.GroupBox1.Location.Y + Me.txSupplierID.Location.Y + Me.txSupplierID.Height
        fmSelect = New WINBase.frmSelectData(locX, locY, "ProductID")

        fmSelect.SetParentForm = Me

        If IsDBNull(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)) = False Then
            fmSelect.OriDataID = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)
        End If

        If fmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
            If fmSelect.DataID <> "" Then
                DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0) = fmSelect.DataID
                DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1) = fmSelect.DataName

            End If
        End If
        fmSelect.Dispose()

    End Sub

#Region " Private member functions "


    ''' <summary>
    ''' Writes the current header to the database. On success the master table's changes are
    ''' accepted, so only lines stay pending; the form changes mode and the grid and copy button
    ''' become usable. On failure the edit stays pending and nothing is enabled.
    ''' </summary>
    Private Sub SaveMasterData()
        ' Pending text box values must be pushed into the row before the update. Otherwise the
        ' last edited field would not be saved.
        ' Mono's EndCurrentEdit does not take the boxes' text into the row, so it is written first.
        WriteBoundText()
        bmMaster.EndCurrentEdit()
        If Me.objPurchaseOrder.UpdateMaster(Me.dsPurchaseOrder) Then
            dsPurchaseOrder.Tables("PurchaseMaster").AcceptChanges()

            ChangeActionMode()
            SetControlEnabled(Me.DataGrid1)
            copPurchaseAdjustID.Enabled = True
        End If
    End Sub

    Private Sub ComputeSaleAMT(Optional ByVal CurrentAmount As Single = 0.0)
        Dim MasterRow, DetailRow As DataRow
        MasterRow = Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
        Dim SumAMT As Single = 0.0
        For Each DetailRow In MasterRow.GetChildRows("PurchaseOrder")
            SumAMT = SumAMT + DetailRow("PurchaseAmount")
        Next
        If (Me.DataGrid1.CurrentRowIndex + 1) > MasterRow.GetChildRows("PurchaseOrder").Length Then
            SumAMT = SumAMT + CType(CurrentAmount, Single)
        End If
        Me.ComputeSubTotal(SumAMT)

    End Sub

    ''' <summary>
    ''' VAT is fixed at 0 here, so the total always equals the subtotal, for example 180, 0 and 180.
    ''' The boxes are bound, so the values reach the header row when its edit is committed.
    ''' </summary>
    Private Sub ComputeSubTotal(ByVal iSubSaleAMT As Single)
        Dim iVAT As Single = 0.0
        Dim iSumAMT As Single = 0.0
        iSumAMT = iSubSaleAMT + iVAT
        txSubTotal.Text = iSubSaleAMT.ToString()
        txValueAddTax.Text = iVAT.ToString()
        txAmount.Text = iSumAMT.ToString()

    End Sub

    ''' <summary>
    ''' Selects the first item whose first character equals the code. With no match the selection is
    ''' left as it was, and a code longer than one character can never match.
    ''' </summary>
    Private Sub SetComBox(ByVal MyCombo As ComboBox, ByVal txtValue As String)
        Dim intStartCombox, i As Integer
        intStartCombox = 0
        For i = intStartCombox To MyCombo.Items.Count - 1
            If Microsoft.VisualBasic.Left(MyCombo.Items.Item(i), 1) = txtValue Then
                MyCombo.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Opens the shared picker dialog, except in IniAdd, View and Delete. The picker is keyed by
    ''' the sender's name after its three-character prefix, so "cboSalesManID" becomes "SalesManID".
    ''' Only the copPurchaseID and cboSalesManID branches show the dialog and use its result; for
    ''' any other name it is built and disposed without being shown.
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender As Object)
        Select Case (Me.CurrActionMode)
            Case WINBase.FormActionMode.IniAdd, WINBase.FormActionMode.View, WINBase.FormActionMode.Delete
                '開始新增資料後，所有輸入均可自動帶出
            Case Else
                Dim fmSelect As WINBase.frmSelectData
                Dim locX As Integer   '呼叫視窗位置，X
                Dim locY As Integer   '呼叫視窗位置，Y
                Dim ControlName As String

                locX = (3 + Me.Location.X) + Me.GroupBox1.Location.X + Me.txSupplierID.Location.X
                ' Horizontally aligned with the supplier box and placed just below the control
                ' that asked, with fixed offsets of 3 and 23.
                locY = (23 + Me.Location.Y) + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
                fmSelect = New WINBase.frmSelectData(locX, locY, Mid(sender.name(), 4))
                fmSelect.SetParentForm = Me
                ControlName = sender.name()
                If ControlName = "copPurchaseID" Then
                    fmSelect.OriDataID = ""
                    If (fmSelect.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        If fmSelect.DataID <> "" Then
                            '將畫面中資料填入
                            Me.CopyBill(fmSelect.DataID)
                        End If
                    End If
                ElseIf ControlName = "cboSalesManID" Then
                    ' The current employee code is passed so the picker can start from it.
                    fmSelect.OriDataID = Me.txEmployeeID.Text.Trim()
                    If (fmSelect.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                        If fmSelect.DataID <> "" Then
                            Me.txEmployeeID.Text = fmSelect.DataID
                            Me.lblEmployeeName.Text = fmSelect.DataName
                            Me.txEmployeeID.Focus()
                        End If
                    End If
                End If
                fmSelect.Dispose()
        End Select
    End Sub


    ''' <summary>
    ''' Appends copies of another bill's lines to the current header, numbered on from the last
    ''' existing SEQ in the same way as dtPurchaseDetail_ColumnChanged. Each copy takes the current
    ''' ID; only product, quantity, unit price, discount and amount are carried over. Nothing
    ''' happens if the lookup returns Nothing, and afterwards the totals are recomputed.
    ''' </summary>
    Private Sub CopyBill(ByVal OriBillNo As String)
        Dim dsCopyMaster As New DataSet
        dsCopyMaster = objPurchaseOrder.SelectPurchaseDetail(OriBillNo)
        Dim CopyDetail, dr As DataRow
        Dim rowMaster1 As DataRow
        rowMaster1 = Me.dsPurchaseOrder.Tables("PurchaseMaster").Rows(bmMaster.Position)
        Dim i As Integer = 0
        Dim no2 As Integer = 0
        If Not (dsCopyMaster Is Nothing) Then
            For Each dr In rowMaster1.GetChildRows("PurchaseOrder")
                i = i + 1
                no2 = dr("SEQ")
                If i <> no2 Then
                    i = no2
                End If
            Next

            Dim j As Integer
            For j = 0 To dsCopyMaster.Tables(0).Rows.Count - 1
                CopyDetail = dsCopyMaster.Tables(0).Rows(j)
                dr = Me.dsPurchaseOrder.Tables("PurchaseDetail").NewRow()
                i = i + 1
                dr("PurchaseID") = Me.txPurchaseID.Text
                dr("SEQ") = i
                dr("ProductID") = CopyDetail("ProductID")
                dr("PurchaseQuantity") = CopyDetail("PurchaseQuantity")
                dr("PurchaseUnitPrice") = CopyDetail("PurchaseUnitPrice")
                dr("DiscountRate") = CopyDetail("DiscountRate")

                dr("PurchaseAmount") = CopyDetail("PurchaseAmount")
                '執行加新資料
                Me.dsPurchaseOrder.Tables("PurchaseDetail").Rows.Add(dr)
            Next
            ComputeSaleAMT()


        End If
    End Sub

#End Region


#Region " MustOverride Function "

    ''' <summary>
    ''' Rebuilds the dataset and every binding, sets defaults and creates the binding managers.
    ''' RunLookupData calls it again after choosing query criteria. IsPurchase is set to False
    ''' before CreateDataSet so the data object builds this form's dataset.
    ''' </summary>
    Protected Overrides Sub RunLoadData()
        objPurchaseOrder.IsPurchase = False
        dsPurchaseOrder = objPurchaseOrder.CreateDataSet()
        ' Mono cannot bind the grid through the relation while PurchaseMaster is empty, so an empty
        ' list gets a passing row, with the dates the date pickers need, until the bindings exist.
        Dim drPass As DataRow = Nothing
        If dsPurchaseOrder.Tables("PurchaseMaster").Rows.Count = 0 Then drPass = dsPurchaseOrder.Tables("PurchaseMaster").Rows.Add(New Object() {"", Format(Date.Today, "yyyy/MM/dd"), Nothing, Nothing, Nothing, Nothing, Format(Date.Today, "yyyy/MM/dd")})

        '/** CONTROL DATABINDINGS CODE STARTS **/
        Dim i As Integer
        ' Each text box in both group boxes is bound to the PurchaseMaster column named by its
        ' name after the first two characters; for example, "txSupplierID" binds to "SupplierID".
        ' A new header box must follow this naming.
        For i = 1 To 2
            Dim BoxControl As GroupBox = IIf(i = 1, GroupBox1, GroupBox2)
            For Each vCtrl As Object In BoxControl.Controls
                If UCase(vCtrl.GetType().Name) = "TEXTBOX" Then
                    Dim curText As TextBox = CType(vCtrl, TextBox)
                    curText.DataBindings.Clear()

                    curText.DataBindings.Add(New Binding("Text", Me.dsPurchaseOrder, "PurchaseMaster." & Mid(curText.Name, 3)))
                End If
            Next
        Next
        ' Mono's picker reads its Text in its own display format, so it shows the dates as stored.
        dtPurchaseDate.Format = DateTimePickerFormat.Custom : dtPurchaseDate.CustomFormat = "yyyy/MM/dd"
        dtInvoiceDate.Format = DateTimePickerFormat.Custom : dtInvoiceDate.CustomFormat = "yyyy/MM/dd"
        Me.dtPurchaseDate.DataBindings.Clear()
        Me.dtPurchaseDate.DataBindings.Add(New Binding("Text", Me.dsPurchaseOrder, "PurchaseMaster.PurchaseDate"))

        Me.dtInvoiceDate.DataBindings.Clear()
        Me.dtInvoiceDate.DataBindings.Add(New Binding("Text", Me.dsPurchaseOrder, "PurchaseMaster.InvoiceDate"))

        Me.lblSupplierName.DataBindings.Clear()
        Me.lblSupplierName.DataBindings.Add(New Binding("Text", Me.dsPurchaseOrder, "PurchaseMaster.SupplierAttribName"))

        Me.lblEmployeeName.DataBindings.Clear()
        Me.lblEmployeeName.DataBindings.Add(New Binding("Text", Me.dsPurchaseOrder, "PurchaseMaster.ChineseName"))

        ' One call sets both: Mono's grid given a new source alone clears the column styles.
        Me.DataGrid1.SetDataBinding(Me.dsPurchaseOrder, "PurchaseMaster.PurchaseOrder")

        Me.cboPurchaseID.DataSource = Me.dsPurchaseOrder
        Me.cboPurchaseID.DisplayMember = "PurchaseMaster.PurchaseID"
        Me.cboPurchaseID.ValueMember = "PurchaseMaster.PurchaseID"

        Dim dt As DataTable
        dt = Me.dsPurchaseOrder.Tables("PurchaseMaster")
        dt.Columns("PurchaseID").DefaultValue = ""
        ' New header rows start with property "4", tax type "1", today's dates as yyyy/MM/dd text,
        ' zero amounts and the current user.
        dt.Columns("PurchaseProperty").DefaultValue = "4"
        dt.Columns("SubTotal").DefaultValue = 0
        dt.Columns("ValueAddTax").DefaultValue = 0
        dt.Columns("Amount").DefaultValue = 0
        dt.Columns("AccountPayable").DefaultValue = 0
        dt.Columns("Paid").DefaultValue = 0
        dt.Columns("InvoiceNo").DefaultValue = ""
        dt.Columns("InvoiceDate").DefaultValue = Format(System.DateTime.Today.Date, "yyyy/MM/dd")
        dt.Columns("PurchaseDate").DefaultValue = Format(System.DateTime.Today.Date, "yyyy/MM/dd")
        dt.Columns("UserNo").DefaultValue = strCurrentLoginUser
        dt.Columns("ModUser").DefaultValue = strCurrentLoginUser
        dt.Columns("TaxType").DefaultValue = "1"
        dt = Nothing
        dt = Me.dsPurchaseOrder.Tables("PurchaseDetail")
        dt.Columns("ProductID").DefaultValue = ""
        dt.Columns("PurchaseQuantity").DefaultValue = 0
        dt.Columns("PurchaseUnitPrice").DefaultValue = 0
        dt.Columns("PurchaseAmount").DefaultValue = 0
        dt.Columns("UserNo").DefaultValue = strCurrentLoginUser
        dt.Columns("ModUser").DefaultValue = strCurrentLoginUser
        ' A new line's DiscountRate of 10 means a factor of 1 in the amount formulas.
        dt.Columns("DiscountRate").DefaultValue = 10
        dt = Nothing

        ' Created after every binding so they are the same managers the controls use; their
        ' Position and edits drive the whole form.
        bmMaster = Me.BindingContext.Item(dsPurchaseOrder, "PurchaseMaster")
        bmDetail = Me.BindingContext.Item(dsPurchaseOrder, "PurchaseMaster.PurchaseOrder")
        ' Delete on a row that was only added removes it entirely, so the placeholder never
        ' reaches the database.
        If drPass IsNot Nothing Then drPass.Delete()

        ' Pointing the WithEvents fields at the new tables attaches the ColumnChanged and
        ' RowDeleted handlers to this dataset; the tables from any earlier load stop raising them.
        dtPurchaseMaster = Me.dsPurchaseOrder.Tables("PurchaseMaster")
        dtPurchaseDetail = Me.dsPurchaseOrder.Tables("PurchaseDetail")


        Me.InitDataAccessObject(Me.dsPurchaseOrder, "PurchaseMaster", "PurchaseDetail", Me.objPurchaseOrder)

        Me.txPurchaseDate.Focus()

    End Sub

    ''' <summary>
    ''' The chosen ID and date range are passed to the data object only on OK; the data is reloaded
    ''' either way, so Cancel reloads with the previous criteria.
    ''' </summary>
    Protected Overrides Sub RunLookupData()
        Dim fmQuery As New frmPurchaseAdjustQuery()
        Dim queryResult As DialogResult

        queryResult = fmQuery.ShowDialog()

        If queryResult = DialogResult.OK Then
            objPurchaseOrder.BegID = fmQuery.BegPurchaseID
            objPurchaseOrder.EndID = fmQuery.EndPurchaseID
            objPurchaseOrder.BegDate = fmQuery.BegDate
            objPurchaseOrder.EndDate = fmQuery.EndDate
        End If
        fmQuery.Dispose()

        RunLoadData()

    End Sub

    Protected Overrides Sub RunAfterAdd()
        ' Property "4" is set in the box so the new header starts with that code and the combo
        ' follows through TextChanged.
        txPurchaseProperty.Text = "4"
        Me.txPurchaseDate.Focus()
    End Sub

    Protected Overrides Sub RunPrintReport()
        Dim AD210Dlg As New frmAD210Dlg()
        Dim dlgResult As DialogResult
        dlgResult = AD210Dlg.ShowDialog
        AD210Dlg.Dispose()
    End Sub


    ''' <summary>
    ''' The 5% buttons follow whether the ID box is editable. Copying needs a non-empty ID outside
    ''' View, and the bill list is locked during DirectAdd.
    ''' </summary>
    Protected Overrides Sub RunControlEnabled()

        SetControlEnabled(Me.GroupBox1)
        SetControlEnabled(Me.DataGrid1)
        butAdd5.Enabled = Not Me.txPurchaseID.ReadOnly
        butDec5.Enabled = Not Me.txPurchaseID.ReadOnly
        Me.copPurchaseAdjustID.Enabled = IIf(MyBase.CurrActionMode = WINBase.FormActionMode.View OrElse Me.txPurchaseID.Text = "", False, True)
        Me.cboPurchaseID.Enabled = IIf(MyBase.CurrActionMode = WINBase.FormActionMode.DirectAdd, False, True)
    End Sub



    ''' <summary>
    ''' The column ID is turned into a display field name before the base class shows its message.
    ''' </summary>
    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim ch As New SBPDAL.ErrorCatch
        Dim strCHName As String
        strCHName = ch.GetCHFieldName(ColumnID)
        Call MyBase.ShowMessageNoNullAllowed(strCHName)
    End Sub

    Protected Overrides Sub RunBeforeModify()
        ' The box is bound to ModUser, so the current user reaches the header row when the edit is
        ' committed.
        Me.txModUser.Text = strCurrentLoginUser
    End Sub

#End Region


End Class
