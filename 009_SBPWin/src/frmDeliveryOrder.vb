' Runs a delivery-order entry form: a master record shown in bound text boxes and its detail lines
' in a grid, both bound to one DataSet built by objDeliveryOrder. The base form drives the flow
' through the overridden Run… methods. RunLoadData builds the bindings. Validating handlers check
' customer, salesman and code fields, assign an ID and save the master row early. Detail column
' changes recompute line amounts and feed ComputeSaleAMT and ComputeSubTotal, which rewrite the
' subtotal, tax and total boxes. The bmMaster position picks the current master row in every
' calculation, and DeliveryDetailHasChange guards the detail handler against re-entry.
Imports SBPDAL.GetData
Imports MidaTo.SBPMsg
Imports MidaTo
Imports WINBase
Imports WINBase.Utility

Public Class frmDeliveryOrder

    ''' <summary>
    ''' Data-access object for delivery orders: it creates the DataSet, checks and generates
    ''' delivery IDs, saves the master, and holds the lookup criteria set in RunLookupData.
    ''' </summary>
    Private objDeliveryOrder As New MidaTo.DeliveryOrder
    Private objGetData As SBPDAL.GetData = New SBPDAL.GetData
    Private objUti As SBPDAL.Utility = New SBPDAL.Utility
    ''' <summary>
    ''' Holds the DeliveryMaster and DeliveryDetail tables, joined by the "DeliveryOrder" relation
    ''' that GetChildRows and the grid binding use; it is replaced on every RunLoadData.
    ''' </summary>
    Private dsDeliveryOrder As DataSet
    ''' <summary>
    ''' Its Position is the index of the current DeliveryMaster row, which every total, SEQ and 5%
    ''' calculation reads through Rows(bmMaster.Position).
    ''' </summary>
    Private WithEvents bmMaster As BindingManagerBase
    Private bmDetail As BindingManagerBase
    ''' <summary>
    ''' Read once when the form is constructed, then stamped into UserNo and ModUser defaults and
    ''' into ModUser on each detail edit.
    ''' </summary>
    Private strCurrentLoginUser As String = SBPDAL.SecUser.GetUserName
    ''' <summary>
    ''' The DataTable created here only holds the field until RunLoadData points it at the DataSet's
    ''' detail table, which moves the ColumnChanged and RowDeleted handlers onto the live table.
    ''' </summary>
    Private WithEvents dtDeliveryDetail As New DataTable
    Private WithEvents dtDeliveryMaster As New DataTable
    ''' <summary>
    ''' Re-entrancy guard for dtDeliveryDetail_ColumnChanged: while False, column writes made by the
    ''' handler itself are ignored.
    ''' </summary>
    Private DeliveryDetailHasChange As Boolean
    Private DeliveryMasterHasChange As Boolean
    ''' <summary>
    ''' Used by RunAfterAdd as the new order's delivery date; RunBeforeModify overwrites it with the
    ''' edited order's date, so an add after a modify starts from that date instead of today.
    ''' </summary>
    Private CurrDate As String = Format(Date.Today.Date, "yyyy/MM/dd")

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "載入/離開 表單處理程序"

    '建表單：載入表單
    Private Sub frmDeliveryOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets up the grid, text boxes and record counter, then arms the detail change handler by
        ' setting its guard flags.
        SetGridUIFormat(DataGrid1)
        SetTextBoxSelectionLength(GroupBox1)
        ControlDataCount()
        DeliveryDetailHasChange = True
        DeliveryMasterHasChange = True

        Dim objParameter As New SBPDAL.SetParameter
        ' The UseHyperWeb parameter decides whether the customer order number label and box are
        ' shown at all.
        Dim isUseHyperWeb As Boolean = CBool(objParameter.UseHyperWeb)
        lblCustomerOrderNo.Visible = isUseHyperWeb
        txCustomerOrderNo.Visible = isUseHyperWeb

        txDeliveryDate.Focus()
    End Sub


#End Region

#Region "文字欄位、下拉式清單 與顯示欄位之處理"

    '主檔, 檢查輸入的銷貨單號是否重覆(新增時)
    Private Sub txDeliveryID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txDeliveryID.Validating
        ' Read and Query skip all checks; every other mode, NoRecord included, validates the ID
        ' and ends by saving the master row.
        Select Case CurrActionMode
            Case FormActionMode.Read, FormActionMode.Query
                '未動作且未有資料列輸入則不管是否有新增資料列輸入,Focus應該仍屬在已存在的資料列指標上
                Exit Sub
            Case Else
                Dim strNewDeliveryID = UCase(Trim(txDeliveryID.Text))
                Dim strOriDeliveryID As String
                Dim Pos As Integer
                If strNewDeliveryID <> "" Then
                    ' When editing an existing order, an ID equal to the stored one (compared
                    ' upper-cased and trimmed) is accepted without the duplicate check or a save.
                    If CurrActionMode <> FormActionMode.Add Then
                        Pos = bmMaster.Position
                        If Not TypeOf dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("DeliveryID") Is System.DBNull Then
                            strOriDeliveryID = UCase(dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("DeliveryID")).Trim
                        End If
                        If strNewDeliveryID = strOriDeliveryID Then Exit Sub
                    End If
                    ' A duplicate restores the row in modify mode or clears the box in add mode,
                    ' and e.Cancel keeps the focus in the ID box.
                    If Not objDeliveryOrder.CheckDeliveryID(strNewDeliveryID) Then
                        ShowMessageNoNullAllowed("銷貨單號輸入重覆")
                        If CurrActionMode <> FormActionMode.Add Then bmMaster.CancelCurrentEdit()
                        If CurrActionMode = FormActionMode.Add Then txDeliveryID.Text = ""
                        e.Cancel = True
                        Exit Sub
                    End If
                Else    '未有銷貨單號，代表User 直接按存檔鈕, 則自動產生銷貨單號
                    ' An empty ID gets a generated one built from the delivery date text, so the
                    ' master row can still be written.
                    txDeliveryID.Text = objDeliveryOrder.AddDeliveryID(txDeliveryDate.Text)
                End If
                SaveMasterData()
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves eight master fields and branches on the sender's Name, so a renamed
    ''' control silently drops out of its case. Nothing is checked in NoRecord, Read or Query mode,
    ''' and any exception inside is swallowed.
    ''' </summary>
    Private Sub txDeliveryDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txDeliveryDate.Validating, _
                        txInvoiceNo.Validating, txDeliveryProperty.Validating, txCustomerID.Validating, txSalesManID.Validating, txInvoiceDate.Validating, txInvType.Validating, txTaxType.Validating
        Select Case CurrActionMode
            Case FormActionMode.NoRecord, FormActionMode.Read, FormActionMode.Query  '未動作時
            Case Else
                Dim strNewVal As String
                Dim strOriVal As String
                Dim Pos As Integer = bmMaster.Position
                strNewVal = ""
                strOriVal = ""
                ' strNewVal is the trimmed text before any correction below, and the Customer,
                ' SalesMan and TaxType cases compare it with the value stored in the current
                ' master row.
                strNewVal = sender.text.trim
                Try
                    Select Case sender.name
                        Case "txCustomerID"
                            If txCustomerID.Text <> "" Then
                                If Not TypeOf dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("CustomerID") Is System.DBNull Then
                                    strOriVal = UCase(Me.dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("CustomerID").ToString).Trim
                                End If
                                ' An unchanged customer ID skips the lookup, so the name and
                                ' address are not refilled.
                                If strNewVal = strOriVal Then Exit Sub
                                Using drCustomer As SqlClient.SqlDataReader = objGetData.GetCustomerData(strNewVal)
                                    txCustomerID.Text = strNewVal
                                    If drCustomer.Read Then
                                        If Not IsDBNull(drCustomer.Item("CustomerAttribName")) Then lblCustomerName.Text = CType(drCustomer.Item("CustomerAttribName"), String)
                                        ' An empty delivery address is filled from the customer
                                        ' record. A different existing one is replaced only if the
                                        ' user answers Yes.
                                        If txDeliveryAddress.Text = "" AndAlso Not IsDBNull(drCustomer.Item("DeliveryAddress")) Then
                                            txDeliveryAddress.Text = CType(drCustomer.Item("DeliveryAddress"), String).Trim
                                        ElseIf Not IsDBNull(drCustomer.Item("DeliveryAddress")) AndAlso txDeliveryAddress.Text.Trim <> CType(drCustomer.Item("DeliveryAddress"), String).Trim AndAlso MessageBox.Show("是否要更新送貨地址?", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                            txDeliveryAddress.Text = CType(drCustomer.Item("DeliveryAddress"), String).Trim
                                        End If
                                        ' The salesman is taken from the customer only when none
                                        ' is entered yet; an existing salesman is kept.
                                        If txSalesManID.Text = "" Then
                                            If Not IsDBNull(drCustomer.Item("SalesManID")) Then
                                                txSalesManID.Text = CType(drCustomer.Item("SalesManID"), String).Trim
                                                If Not IsDBNull(drCustomer.Item("ChineseName")) Then lblChineseName.Text = CType(drCustomer.Item("ChineseName"), String).Trim
                                            End If
                                        End If
                                    Else
                                        MessageBox.Show("無此客戶代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        txCustomerID.Text = ""
                                        lblCustomerName.Text = ""
                                        ' Unknown customer: the ID and name are cleared and
                                        ' e.Cancel keeps the focus here. When called from
                                        ' ShowSelectForm, e is Nothing, and the exception this
                                        ' raises is swallowed by the Catch.
                                        e.Cancel = True
                                    End If
                                End Using
                            Else
                                lblCustomerName.Text = ""
                            End If
                        Case "txSalesManID"
                            If txSalesManID.Text <> "" Then
                                If Not TypeOf dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("SalesManID") Is System.DBNull Then
                                    strOriVal = UCase(dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("SalesManID"))
                                End If
                                If strNewVal = strOriVal Then Exit Sub
                                Dim iRes As String
                                ' GetSalesManData returns the requested column, ChineseName, and
                                ' an empty string here is treated as no such salesman.
                                iRes = objGetData.GetSalesManData(strNewVal, "ChineseName")
                                If iRes <> "" Then
                                    txSalesManID.Text = strNewVal
                                    lblChineseName.Text = iRes
                                Else
                                    MessageBox.Show("無此業務員代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    txSalesManID.Text = ""
                                    e.Cancel = True
                                End If
                            Else
                                lblChineseName.Text = ""
                            End If
                        Case "txDeliveryDate"
                            If IsDate(txDeliveryDate.Text) Then
                                ' The invoice date is copied from the delivery date as typed,
                                ' before the delivery date is normalized on the next line.
                                If txInvoiceDate.Text = "" Then txInvoiceDate.Text = txDeliveryDate.Text
                                txDeliveryDate.Text = objUti.FormatDateString(txDeliveryDate.Text)
                                ' The first valid delivery date on a new order generates the ID
                                ' and saves the master row at once, so detail lines have a saved
                                ' parent; the focus then goes back to the date box.
                                If txDeliveryID.Text = "" Then
                                    txDeliveryID.Text = objDeliveryOrder.AddDeliveryID(txDeliveryDate.Text)
                                    SaveMasterData()
                                    txDeliveryDate.Focus()
                                End If
                            End If
                        Case "txInvoiceDate"
                            If IsDate(txInvoiceDate.Text) Then
                                txInvoiceDate.Text = objUti.FormatDateString(txInvoiceDate.Text)
                            End If
                        Case "txInvoiceNo"
                            Select Case CurrActionMode
                                Case FormActionMode.Add, FormActionMode.Modify, FormActionMode.ReadLookup
                                    ' Invoice numbers are forced to upper case only while editing;
                                    ' other modes leave the text alone.
                                    sender.text = UCase(sender.text)
                            End Select
                        Case "txDeliveryProperty"
                            ' Only "1" and "2" are kept; any other text becomes "1".
                            Select Case sender.text
                                Case "1"
                                Case "2"
                                Case Else
                                    sender.text = "1"
                            End Select
                        Case "txInvType"
                            ' Each accepted invoice type recomputes the totals, because
                            ' ComputeSubTotal charges no tax for type "36"; an unknown value is
                            ' reset to "31" without a recompute.
                            Select Case sender.text
                                Case "31"
                                    ComputeSubTotal(CSng(txSubTotal.Text))
                                Case "32"
                                    ComputeSubTotal(CSng(txSubTotal.Text))
                                Case "33"
                                    ComputeSubTotal(CSng(txSubTotal.Text))
                                Case "34"
                                    ComputeSubTotal(CSng(txSubTotal.Text))
                                Case "35"
                                    ComputeSubTotal(CSng(txSubTotal.Text))
                                Case "36"
                                    ComputeSubTotal(CSng(txSubTotal.Text))
                                Case Else
                                    sender.text = "31"
                            End Select
                        Case "txTaxType"
                            ' Only "1", "2", "3" and "9" are kept; anything else becomes "1". Tax
                            ' is charged only for "1".
                            Select Case sender.text
                                Case "1"
                                Case "2"
                                Case "3"
                                Case "9"
                                Case Else
                                    sender.text = "1"
                            End Select
                            If Not TypeOf dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("TaxType") Is System.DBNull Then
                                strOriVal = UCase(dsDeliveryOrder.Tables("DeliveryMaster").Rows(Pos).Item("TaxType"))
                            End If
                            ' strNewVal holds the text before the reset above, so an invalid entry
                            ' that differs from the stored code still triggers a recompute.
                            If strNewVal <> strOriVal Then ComputeSubTotal(CSng(txSubTotal.Text))
                    End Select
                Catch ex As Exception

                End Try
        End Select
    End Sub

    '主檔之下拉式清單之處理 將selected value 帶入相關欄位
    Private Sub cboDeliveryProperty_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInvType.SelectionChangeCommitted, cboDeliveryProperty.SelectionChangeCommitted, cboTaxType.SelectionChangeCommitted, cboID.SelectionChangeCommitted
        ' Copies the leading code of the chosen item into the matching text box, whose TextChanged
        ' handler then keeps the combo in step. Each text box is shown again and focused, so its
        ' Validating handler runs when the focus leaves.
        Select Case sender.name
            Case "cboDeliveryProperty"
                txDeliveryProperty.Visible = True
                txDeliveryProperty.Text = Microsoft.VisualBasic.Left(sender.SelectedItem, 1)
                txDeliveryProperty.Focus()
            Case "cboInvType"
                txInvType.Visible = True
                ' Invoice-type codes are two characters, so the first two characters of the item
                ' are taken; the other combos use one.
                txInvType.Text = Microsoft.VisualBasic.Left(sender.SelectedItem, 2)
                txInvType.Focus()
            Case "cboTaxType"
                txTaxType.Visible = True
                txTaxType.Text = Microsoft.VisualBasic.Left(sender.SelectedItem, 1)
                txTaxType.Focus()
            Case "cboID"
                ' For cboID only the ID box is shown again; nothing is copied into it.
                txDeliveryID.Visible = True
                txDeliveryID.Focus()
        End Select
    End Sub

    Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                txDeliveryID.Visible = True
                txDeliveryID.Focus()
        End Select
    End Sub

    '主檔控制,下拉式清單Drop Down時即顯示攔位
    Private Sub cboDeliveryProperty_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInvType.DropDown, cboDeliveryProperty.DropDown, cboTaxType.DropDown, cboID.DropDown
        ' Opening a combo's list hides its paired text box; SelectionChangeCommitted or Enter on
        ' cboID shows it again.
        Dim sObjectID As String = sender.name
        Select Case sObjectID
            Case "cboDeliveryProperty"
                txDeliveryProperty.Visible = False
            Case "cboInvType"
                txInvType.Visible = False
            Case "cboTaxType"
                txTaxType.Visible = False
            Case "cboID".Trim
                txDeliveryID.Visible = False
        End Select
    End Sub

    '文字攔位值改變，連下拉式清單值改變
    Private Sub txDeliveryProperty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txInvType.TextChanged, txTaxType.TextChanged, txDeliveryProperty.TextChanged
        ' Syncs each combo to its text box by matching the first one or two characters of its
        ' items. Codes outside the listed ones leave the combo's selection unchanged.
        Dim SenderName As Object = sender.name
        Select Case SenderName
            Case "txDeliveryProperty"
                Dim sDeliveryProperty As String = txDeliveryProperty.Text
                Select Case sDeliveryProperty
                    Case "1"
                        SetComBox(cboDeliveryProperty, txDeliveryProperty.Text)
                    Case "2"
                        SetComBox(cboDeliveryProperty, txDeliveryProperty.Text)
                End Select
            Case "txTaxType"
                Dim sTaxType As String = txTaxType.Text
                Select Case sTaxType
                    Case "1"
                        SetComBox(cboTaxType, txTaxType.Text)
                    Case "2"
                        SetComBox(cboTaxType, txTaxType.Text)
                    Case "3"
                        SetComBox(cboTaxType, txTaxType.Text)
                    Case "9"
                        SetComBox(cboTaxType, txTaxType.Text)
                End Select
            Case "txInvType"
                Dim sInvType As String = txInvType.Text
                Select Case sInvType
                    Case "31"
                        SetComBox(cboInvType, txInvType.Text, 2)
                    Case "32"
                        SetComBox(cboInvType, txInvType.Text, 2)
                    Case "33"
                        SetComBox(cboInvType, txInvType.Text, 2)
                    Case "34"
                        SetComBox(cboInvType, txInvType.Text, 2)
                    Case "35"
                        SetComBox(cboInvType, txInvType.Text, 2)
                    Case "36"
                        SetComBox(cboInvType, txInvType.Text, 2)
                End Select
        End Select
    End Sub

    '主檔控制，讓下拉式清單 cboCustomerID 攔位可以自動跳下一欄
    Private Sub cboCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerID.MouseDown, cboSalesManID.MouseDown, cboDeliveryNotes.MouseDown, cboDeliveryAddress.MouseDown
        ' A mouse press on any of these four combos opens the lookup window rather than the
        ' combo's own list.
        ShowSelectForm(sender)

    End Sub

    ''' <summary>
    ''' Ctrl+1 on the customer or salesman box opens the same lookup window as clicking its combo.
    ''' </summary>
    Private Sub txCustomerID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txCustomerID.KeyDown, txSalesManID.KeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1 And CInt(e.Control), Keys.D1 And CInt(e.Control)
                Select Case CType(sender, TextBox).Name
                    Case "txCustomerID"
                        ShowSelectForm(cboCustomerID)
                    Case "txSalesManID"
                        ShowSelectForm(cboSalesManID)
                End Select
        End Select
    End Sub

    '主檔控制,日曆控制項
    Private Sub dtDeliveryDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDeliveryDate.ValueChanged, dtInvoiceDate.ValueChanged
        Dim sSenderName As Object = sender.name
        Select Case sSenderName
            Case "dtDeliveryDate"
                ' The picked date is written in the same yyyy/MM/dd form the text boxes use.
                txDeliveryDate.Text = Format(dtDeliveryDate.Value, "yyyy/MM/dd")
                txDeliveryDate.Focus()
                ' Runs the delivery-date validation directly, so a date chosen in the picker also
                ' fills the invoice date and generates the ID on a new order. The Nothing argument
                ' is safe here because that branch never touches e.
                txDeliveryDate_Validating(txDeliveryDate, Nothing)
            Case "dtInvoiceDate"
                txInvoiceDate.Text = Format(dtInvoiceDate.Value, "yyyy/MM/dd")
                txInvoiceDate.Focus()
        End Select
    End Sub

#End Region

#Region "特殊功能"
    Private Sub butAdd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDec5.Click, butAdd5.Click
        ' Only tax type "1" is converted; zero-rated and exempt orders are left as they are.
        If txTaxType.Text.Trim <> "1" Then Exit Sub '零稅率、免稅不做
        Dim sngAmount As Single = 0 ' 修正後總額
        Dim sngTax As Single = 0 '修正後之稅額
        Dim sngTotal As Single = 0 '修正後之含稅總額
        Dim sngOriAmount As Single = 0 '原總額(可能是未稅、也可能是含稅的)
        Dim drMaster As DataRow
        Dim drChild As DataRow
        drMaster = dsDeliveryOrder.Tables("DeliveryMaster").Rows(bmMaster.Position)    '主檔目前之Record
        ' The subtotal box is the base for the conversion and is read as a Single.
        sngOriAmount = CType(txSubTotal.Text, Single)
        Select Case CType(sender, Button).Name
            Case "butAdd5"   ' 還原, 加回5%
                ' Example for butDec5: a subtotal of 1050 gives 1050 / 1.05 = 1000, tax 50 and
                ' total 1050. butAdd5 turns 1000 back into 1050.
                sngAmount = CType(objUti.RoundValue(sngOriAmount * 1.05, 0), Single)
            Case "butDec5"    '內含稅，減 5%， 求未稅額
                sngAmount = CType(objUti.RoundValue(sngOriAmount / 1.05, 0), Single) '未稅
        End Select
        sngTax = CType(objUti.RoundValue(sngAmount * 0.05, 0), Single)
        sngTotal = sngAmount + sngTax
        Dim sngCurrAmount As Single = 0
        Dim sngCurrSalesAmount As Single = 0
        Dim sngCurrQTY As Single = 0
        Dim sngCurrUnitPrice As Single = 0
        Dim sngDiscountRate As Single = 10
        '需處理明細資料，逐項計算金額與單價
        For Each drChild In drMaster.GetChildRows("DeliveryOrder")
            ' Once the remaining original amount is zero, later lines are left untouched, which
            ' also prevents a division by zero.
            If Math.Abs(sngOriAmount) > 0.0001 Then
                sngCurrUnitPrice = 0
                sngCurrAmount = CType(drChild.Item("SalesAmount"), Single) '原單項金額
                sngCurrQTY = CType(drChild.Item("SalesQuantity"), Single) '原單項數量
                ' DiscountRate is stored in tenths, so 10 means a factor of 1 and 8 means 0.8.
                sngDiscountRate = CType(drChild.Item("DiscountRate"), Single) / 10
                If Math.Abs(sngAmount) > 0.0001 Then
                    sngCurrSalesAmount = objUti.RoundValue(sngCurrAmount / sngOriAmount * sngAmount, 0)
                End If
                If Math.Abs(sngCurrQTY) > 0.0001 Then
                    sngCurrUnitPrice = objUti.RoundValue(sngCurrSalesAmount / sngCurrQTY, 2)
                End If

                drChild.Item("SalesAmount") = sngCurrSalesAmount ' 重新分攤後之金額
                ' The unit price is backed out of the discounted amount. Example: 571 over a
                ' quantity of 10 is 57.1, and at DiscountRate 8 that gives 57.1 / 0.8 = 71.375.
                drChild.Item("SalesUnitPrice") = sngCurrUnitPrice / sngDiscountRate
                sngOriAmount = sngOriAmount - sngCurrAmount
                sngAmount = sngAmount - sngCurrSalesAmount    '避免因折讓再折讓造成變負的金額
            End If
        Next

        ' The two buttons swap visibility, so only one of add-back or take-out is offered until
        ' the next conversion or record move.
        butAdd5.Visible = Not (butAdd5.Visible)
        butDec5.Visible = Not (butDec5.Visible)
    End Sub

#End Region

#Region "主檔與 DataGrid 之Grid events 處理"

    '主檔控制,每MOVE TO 一 Record 的銷貨單主檔將隱藏剛剛加5%的按鈕, 才不會按錯
    Private Sub bmMaster_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bmMaster.PositionChanged
        ' Each record move resets the buttons so that only "take out 5%" is offered.
        butDec5.Visible = True
        butAdd5.Visible = False
    End Sub

    Private Sub copDeliveryID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copDeliveryID.Click
        ShowSelectForm(sender)
    End Sub

    Private Sub butPrintSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintSingle.Click
        Dim QueryForm As New SBPWin.frmDRDlg
        ' Begin and end ID are the same, so the report covers only the order on screen.
        QueryForm.BegDeliveryID = txDeliveryID.Text
        QueryForm.EndDeliveryID = txDeliveryID.Text
        QueryForm.LoadDefValue()
        Dim frmReport As New ReportForm(QueryForm)
        frmReport.ShowDialog(CType(QueryForm, IWin32Window))
    End Sub

#End Region
 
#Region "明細"

    '明細, 當改變主檔 unit Price, S/C rate 等是 , 連明細檔數值即時改變
    Private Sub dtDeliveryDetail_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtDeliveryDetail.ColumnChanged
        ' Keeps line amount, unit price and quantity consistent with SalesAmount = quantity × unit
        ' price × DiscountRate / 10, then refreshes the master totals. Any error is shown in a
        ' message box, and Finally re-arms the guard.
        Try
            Dim drChild, drMaster As DataRow
            Dim sngCurRate As Single
            Dim iSEQ As Integer, iSEQ_z As Integer
            Dim strTmpInf As String()
            If DeliveryDetailHasChange Then
                ' Cleared before any write to e.Row, because each of those writes raises
                ' ColumnChanged again and would otherwise recurse.
                DeliveryDetailHasChange = False
                ' A line without SEQ gets one more than the last existing child's SEQ. The loop
                ' ends holding the last row's SEQ, so SEQs 1, 2, 5 give 6, and a master with no
                ' lines gives 1.
                If (e.Row("SEQ") Is Nothing) Or (IsDBNull(e.Row("SEQ"))) Then
                    drMaster = dsDeliveryOrder.Tables("DeliveryMaster").Rows(bmMaster.Position)
                    For Each drChild In drMaster.GetChildRows("DeliveryOrder")
                        iSEQ = iSEQ + 1
                        iSEQ_z = CType(drChild.Item("SEQ"), Integer)
                        If iSEQ <> iSEQ_z Then
                            iSEQ = iSEQ_z
                        End If
                    Next
                    iSEQ = iSEQ + 1
                    e.Row("SEQ") = iSEQ
                End If
                sngCurRate = 10
                ' Example: DiscountRate 9 gives a factor of 0.9.
                sngCurRate = CType(e.Row("DiscountRate"), Single) / 10
                Select Case e.Column.ColumnName
                    Case "SalesQuantity", "SalesUnitPrice"
                        If (IsNumeric(e.Row("SalesQuantity")) And IsNumeric(e.Row("SalesUnitPrice"))) Then
                            ' Example: quantity 3 × price 100 × 0.9 = 270, rounded to whole units.
                            e.Row("SalesAmount") = objUti.RoundValue(CType(e.Row("SalesQuantity"), Single) * CType(e.Row("SalesUnitPrice"), Single) * sngCurRate, 0)
                        End If
                        ' The new amount is passed on so that ComputeSaleAMT can count a grid line
                        ' that is not yet among the child rows.
                        ComputeSaleAMT(e.Row("SalesAmount"))
                    Case "SalesAmount"
                        If (IsNumeric(e.Row("SalesAmount")) And IsNumeric(e.Row("SalesQuantity"))) AndAlso Math.Abs(CType(e.Row("SalesQuantity"), Single)) > 0.0001 Then
                            ' A changed amount sets the unit price instead. Example: 270 / 3 / 0.9
                            ' = 100, rounded to 2 places. A zero quantity leaves the price alone.
                            e.Row("SalesUnitPrice") = objUti.RoundValue((CType(e.Row("SalesAmount"), Single) / CType(e.Row("SalesQuantity"), Single)) / sngCurRate, 2)
                        End If
                        ComputeSaleAMT(e.Row("SalesAmount"))
                    Case "DiscountRate"
                        If (IsNumeric(e.Row("SalesQuantity")) And IsNumeric(e.Row("SalesUnitPrice"))) Then
                            e.Row("SalesAmount") = objUti.RoundValue(CType(e.Row("SalesQuantity"), Single) * CType(e.Row("SalesUnitPrice"), Single) * sngCurRate, 0)
                        End If
                        ComputeSaleAMT(e.Row("SalesAmount"))
                    Case "ProductID"
                        ReDim strTmpInf(4)
                        ' GetOldCost.Checked = True 將以前最後一次交易單價放入
                        If GetOldCost.Checked Then
                            ' With GetOldCost checked, the lookup also uses the customer ID, and a
                            ' fifth element, when present, overrides the line's DiscountRate.
                            strTmpInf = objGetData.GetProductName_new(IIf(Not IsDBNull(e.Row("ProductID")), e.Row("ProductID"), "").ToString, Me.txCustomerID.Text.Trim)
                            If Not strTmpInf(4) Is Nothing Then
                                e.Row("DiscountRate") = strTmpInf(4)
                            End If
                        Else
                            strTmpInf = objGetData.GetProductName(IIf(Not IsDBNull(e.Row("ProductID")), e.Row("ProductID"), "").ToString)
                        End If
                        ' The lookup array supplies name, unit and price in elements 1 to 3; a
                        ' non-numeric price becomes 0.
                        e.Row("ProductName") = strTmpInf(1)
                        e.Row("Unit") = strTmpInf(2)
                        e.Row("SalesUnitPrice") = CType(IIf(IsNumeric(strTmpInf(3)), strTmpInf(3), 0), Decimal)
                        '數量為 0 時預設為 1
                        If CType(e.Row("SalesQuantity"), Decimal) = 0 Then e.Row("SalesQuantity") = 1
                        ' The factor is read again because the lookup above may have changed
                        ' DiscountRate.
                        sngCurRate = CType(e.Row("DiscountRate"), Single) / 10
                        e.Row("SalesAmount") = objUti.RoundValue(CType(e.Row("SalesQuantity"), Single) * CType(e.Row("SalesUnitPrice"), Single) * sngCurRate, 0)
                        ComputeSaleAMT(e.Row("SalesAmount"))

                End Select
                e.Row("ModUser") = strCurrentLoginUser
            End If

        Catch ex As Exception
            Dim strMessage = ex.Message
            System.Windows.Forms.MessageBox.Show(strMessage)
        Finally
            DeliveryDetailHasChange = True
        End Try
    End Sub

    Private Sub dtDeliveryMaster_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtDeliveryMaster.ColumnChanged
    End Sub

    '一删除datarow,就重貸總金額和發票
    Private Sub dtDeliveryDetail_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles dtDeliveryDetail.RowDeleted
        ' The deleted row is no longer among the child rows, so the totals are summed with no
        ' extra current amount.
        ComputeSaleAMT()
    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick    '開窗 點上面的表頭會有dobule clcik 事件
        'DataGrid 雙擊就可開窗啦
        If DataGrid1.CurrentRowIndex >= 0 Then
            ' Commits the grid's pending edit first, so the line exists before the lookup result
            ' is written into it.
            bmDetail.EndCurrentEdit()
            ' The lookup window is placed just right of the delivery address combo and below the
            ' customer box, the same spot ShowSelectForm uses.
            Dim iCusPoX As Integer = 3 + Me.Location.X + GroupBox1.Location.X + cboDeliveryAddress.Location.X + cboDeliveryAddress.Width
            Dim iCusPoY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + txCustomerID.Location.Y + txCustomerID.Height
            Dim frmSelectData As New WINBase.frmSelectData(iCusPoX, iCusPoY, "ProductID")
            frmSelectData.SetParentForm = Me
            If Not IsDBNull(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)) Then frmSelectData.OriDataID = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)
            If frmSelectData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If frmSelectData.DataID <> "" Then
                    ' Column 0 gets the product ID and column 1 the name returned by the lookup
                    ' window; an empty result changes nothing.
                    DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0) = frmSelectData.DataID
                    DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1) = frmSelectData.DataName
                End If
            End If
        End If
    End Sub

#End Region

#Region " 重貸總金額 , 折請面時, 總和之計算不應該讀到下一筆記錄的sales Amonut "

    Private Sub SaveMasterData()        '開新檔是要將資料先行寫入dataset中
        Dim bRes As Boolean
        ' Mono's EndCurrentEdit does not take the boxes' text into the row, so it is written first.
        WriteBoundText()
        bmMaster.EndCurrentEdit()
        ' Saves only the master. On failure nothing is accepted, the mode is not changed and the
        ' row keeps its pending change.
        bRes = objDeliveryOrder.UpdateMaster(dsDeliveryOrder)
        If bRes Then
            ' Accepts only DeliveryMaster changes; detail rows keep their pending state for the
            ' base form's later save.
            dsDeliveryOrder.Tables("DeliveryMaster").AcceptChanges()
            ChangeActionMode() '模式改成修改模式
            Me.SetControlEnabled(DataGrid1)
            copDeliveryID.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Sums SalesAmount over the current master's child rows and adds CurrentAmount only when the
    ''' grid's current row lies beyond them, which is a new line still being edited. Example: two
    ''' saved lines and current row index 2 gives 3 &gt; 2, so the amount is added.
    ''' </summary>
    Private Sub ComputeSaleAMT(Optional ByVal CurrentAmount As Single = 0)
        Dim drChild, drMaster As DataRow
        Dim sngSubSaleAMT As Single = 0
        drMaster = dsDeliveryOrder.Tables("DeliveryMaster").Rows(bmMaster.Position)
        For Each drChild In drMaster.GetChildRows("DeliveryOrder")
            sngSubSaleAMT += drChild("SalesAmount")
        Next
        If DataGrid1.CurrentRowIndex + 1 > drMaster.GetChildRows("DeliveryOrder").Length Then
            sngSubSaleAMT += CurrentAmount
        End If
        ComputeSubTotal(CDec(sngSubSaleAMT))
    End Sub

    Private Sub ComputeSubTotal(ByVal iSubSaleAMT As Decimal)
        Dim decValueAddTax As Decimal = 0     '加值稅全額
        Dim decMergeAmount As Decimal = 0     '小計和加值稅全額的和
        ' Tax is charged only for tax type "1" and any invoice type other than "36". Example:
        ' subtotal 1000 gives tax 50 and total 1050; otherwise the tax is 0 and the total equals
        ' the subtotal.
        If txTaxType.Text = "1" And Not txInvType.Text.Trim = "36" Then
            decValueAddTax = objUti.RoundValue(CSng(iSubSaleAMT * 0.05), 0)
        End If
        decMergeAmount = iSubSaleAMT + decValueAddTax
        ' These boxes are bound to DeliveryMaster, so the totals reach the row when its edit is
        ' ended.
        txSubTotal.Text = iSubSaleAMT.ToString
        txValueAddTax.Text = decValueAddTax.ToString
        txAmount.Text = decMergeAmount.ToString
    End Sub

#End Region
 
#Region "combo 及 txtbox設定"

    '設定 Combo 的值, 比對前 MyMaxLeng 個字
    Private Sub SetComBox(ByVal MyCombo As ComboBox, ByVal txtValue As String, ByVal MyMaxLeng As Integer)
        ' Selects the first item whose leading MyMaxLeng characters equal the text. If nothing
        ' matches, the current selection is left as it is.
        Dim I As Integer
        For I = 0 To MyCombo.Items.Count - 1
            If Microsoft.VisualBasic.Left(MyCombo.Items.Item(I), MyMaxLeng) = txtValue Then
                MyCombo.SelectedIndex = I
                Exit For
            End If
        Next
    End Sub

    '設定 Combo 的值為 MAX LENGTH = 1
    Private Sub SetComBox(ByVal MyCombo As ComboBox, ByVal txtValue As String)
        Call SetComBox(MyCombo, txtValue, 1)
    End Sub

    '開窗
    Private Sub ShowSelectForm(ByVal sender As Object)
        ' The window is placed to the right of the delivery address combo, level with the bottom
        ' of the control that opened it.
        Dim iCusPoX As Integer = 3 + Me.Location.X + GroupBox1.Location.X + cboDeliveryAddress.Location.X + cboDeliveryAddress.Width
        Dim iCusPoY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' The lookup kind is the sender's name from its fourth character on, so "cboCustomerID"
        ' asks for "CustomerID" and "copDeliveryID" for "DeliveryID".
        Dim frmSelectData As New WINBase.frmSelectData(iCusPoX, iCusPoY, Mid(sender.name, 4))
        frmSelectData.SetParentForm = Me
        Select Case sender.name
            Case "cboDeliveryNotes"
                If frmSelectData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSelectData.DataID <> "" Then
                        txNotes.Text = frmSelectData.DataID
                        txNotes.Focus()
                    End If
                End If
            Case "copDeliveryID"
                If frmSelectData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSelectData.DataID <> "" Then
                        CopyBill(frmSelectData.DataID)
                    End If
                End If
            Case "cboCustomerID"
                frmSelectData.OriDataID = txCustomerID.Text.Trim
                If frmSelectData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSelectData.DataID <> "" Then
                        txCustomerID.Text = frmSelectData.DataID
                        lblCustomerName.Text = frmSelectData.DataName
                        txCustomerID.Focus()
                        ' A picked customer goes through the same validation as a typed one, which
                        ' fills the address and salesman.
                        txDeliveryDate_Validating(txCustomerID, Nothing)
                    End If
                End If
            Case "cboSalesManID"
                frmSelectData.OriDataID = txSalesManID.Text.Trim
                If frmSelectData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSelectData.DataID <> "" Then
                        txSalesManID.Text = frmSelectData.DataID
                        lblChineseName.Text = frmSelectData.DataName
                        txSalesManID.Focus()
                    End If
                End If
            Case "cboDeliveryAddress"
                ' The address lookup is seeded with the customer ID rather than the current
                ' address.
                frmSelectData.OriDataID = txCustomerID.Text.Trim
                If frmSelectData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSelectData.DataID <> "" Then
                        txDeliveryAddress.Text = frmSelectData.DataID
                        txDeliveryAddress.Focus()
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Appends the detail lines of another delivery order to the current one. SEQ continues from
    ''' the last existing line in the same way as the detail change handler, and totals are
    ''' recomputed at the end.
    ''' </summary>
    Private Sub CopyBill(ByVal OriBillNo As String)
        Dim drChild, drMaster, drNew As DataRow        'drChild 為複製單的明細 , drNew 為新銷貨單的 明細檔
        Dim dsOri As New DataSet
        ' When the lookup returns Nothing, no rows are copied and the totals are not recomputed.
        dsOri = objDeliveryOrder.SelectDeliveryDetail(OriBillNo)
        Dim iSEQ As Integer
        drMaster = dsDeliveryOrder.Tables("DeliveryMaster").Rows(bmMaster.Position)
        iSEQ = 0
        Dim iSeq_Z As Integer = 0
        Dim intMatchSO As Integer
        If Not dsOri Is Nothing Then
            For Each drChild In drMaster.GetChildRows("DeliveryOrder")
                iSEQ = iSEQ + 1
                iSeq_Z = CType(drChild.Item("SEQ"), Integer)
                If iSEQ <> iSeq_Z Then
                    iSEQ = iSeq_Z
                End If
            Next
            '*******************************************************************
            For intMatchSO = 0 To dsOri.Tables(0).Rows.Count - 1
                drChild = dsOri.Tables(0).Rows(intMatchSO)
                drNew = dsDeliveryOrder.Tables("DeliveryDetail").NewRow()
                iSEQ = iSEQ + 1
                ' The copies are tied to the current order through its ID. Only product, quantity,
                ' price, discount and amount are carried over; other columns take the table
                ' defaults.
                drNew("DeliveryID") = txDeliveryID.Text
                drNew("SEQ") = iSEQ
                drNew("ProductID") = drChild("ProductID")
                drNew("SalesQuantity") = drChild("SalesQuantity")
                drNew("SalesUnitPrice") = drChild("SalesUnitPrice")
                drNew("DiscountRate") = drChild("DiscountRate")
                drNew("SalesAmount") = drChild("SalesAmount")
                dsDeliveryOrder.Tables("DeliveryDetail").Rows.Add(drNew)     '串到明細檔中
            Next
            ComputeSaleAMT()
        End If
    End Sub
#End Region

#Region " Base Clsss 衍生之函式 "
    '載入資料
    Protected Overrides Sub RunLoadData()
        ' Rebuilds everything from a fresh DataSet, so bindings, defaults and binding managers
        ' must all be set again in this order on each load or lookup.
        dsDeliveryOrder = objDeliveryOrder.CreateDataSet   '建立資料集
        Dim i As Integer
        '要顯示資料之處理,主檔
        For i = 1 To 2   '有兩個group box  有主檔 和總計
            Dim grpForm As GroupBox = CType(IIf(i = 1, GroupBox1, GroupBox2), GroupBox)
            Dim TextBoxValue As TextBox
            Dim singleobj As Object
            For Each singleobj In grpForm.Controls
                ' Every TextBox in both group boxes is bound to the DeliveryMaster column named
                ' after its name minus the first two characters, e.g. txCustomerID → CustomerID. A
                ' text box added there needs a matching column.
                If UCase(singleobj.GetType.Name) = "TEXTBOX" Then
                    '故對所有主檔之TextBox 物件可用loop設定Binding屬性
                    TextBoxValue = CType(singleobj, TextBox)
                    TextBoxValue.DataBindings.Clear()
                    TextBoxValue.DataBindings.Add(New Binding("Text", dsDeliveryOrder, "DeliveryMaster." & Mid(TextBoxValue.Name, 3)))
                End If
            Next
        Next
        '日期值顯示設定
        ' Mono's picker reads its Text in its own display format, so it shows the dates as stored.
        dtDeliveryDate.Format = DateTimePickerFormat.Custom : dtDeliveryDate.CustomFormat = "yyyy/MM/dd"
        dtInvoiceDate.Format = DateTimePickerFormat.Custom : dtInvoiceDate.CustomFormat = "yyyy/MM/dd"
        dtDeliveryDate.DataBindings.Clear()
        dtDeliveryDate.DataBindings.Add(New Binding("Text", dsDeliveryOrder, "DeliveryMaster.DeliveryDate"))
        dtInvoiceDate.DataBindings.Clear()
        dtInvoiceDate.DataBindings.Add(New Binding("Text", dsDeliveryOrder, "DeliveryMaster.InvoiceDate"))

        '客戶中文，業務員中文，銷貨單號下拉式清單，明細檔之品號下拉式清單值給定
        lblCustomerName.DataBindings.Clear()
        lblCustomerName.DataBindings.Add(New Binding("Text", dsDeliveryOrder, "DeliveryMaster.CustomerAttribName"))
        lblChineseName.DataBindings.Clear()
        lblChineseName.DataBindings.Add(New Binding("Text", dsDeliveryOrder, "DeliveryMaster.ChineseName"))
        ' cboID lists every loaded delivery ID and shares the master's currency, so picking an ID
        ' moves to that order.
        cboID.DataSource = dsDeliveryOrder
        cboID.DisplayMember = "DeliveryMaster.DeliveryID"
        cboID.ValueMember = "DeliveryMaster.DeliveryID"


        '將主檔、明細檔預設值設好
        ' Mono cannot bind the grid through the relation while DeliveryMaster is empty, so an empty
        ' list gets a passing row until the detail binding exists.
        Dim drPass As DataRow = Nothing
        If dsDeliveryOrder.Tables("DeliveryMaster").Rows.Count = 0 Then drPass = dsDeliveryOrder.Tables("DeliveryMaster").Rows.Add(New Object() {})
        ' One call sets both: Mono's grid given a new source alone clears the column styles.
        DataGrid1.SetDataBinding(dsDeliveryOrder, "DeliveryMaster.DeliveryOrder")

        With dsDeliveryOrder.Tables("DeliveryMaster")
            ' These defaults fill each new master row: delivery property "1", tax type "1",
            ' invoice type "31", zero amounts and today's dates in yyyy/MM/dd.
            .Columns("DeliveryProperty").DefaultValue = "1"
            .Columns("SubTotal").DefaultValue = 0
            .Columns("ValueAddTax").DefaultValue = 0
            .Columns("Amount").DefaultValue = 0
            .Columns("AccountReceivable").DefaultValue = 0
            .Columns("Received").DefaultValue = 0
            .Columns("InvoiceNo").DefaultValue = ""

            .Columns("InvoiceDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("DeliveryDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("TaxType").DefaultValue = "1"
            .Columns("UserNo").DefaultValue = strCurrentLoginUser
            .Columns("ModUser").DefaultValue = strCurrentLoginUser
            .Columns("DeliveryAddress").DefaultValue = ""
            .Columns("CDAddress").DefaultValue = ""
            .Columns("InvType").DefaultValue = "31"
        End With

        '設定明細檔預設值
        With dsDeliveryOrder.Tables("DeliveryDetail")
            .Columns("ProductID").DefaultValue = ""
            .Columns("SalesQuantity").DefaultValue = 0
            .Columns("SalesUnitPrice").DefaultValue = 0
            .Columns("SalesAmount").DefaultValue = 0
            .Columns("Notes").DefaultValue = ""
            .Columns("UserNo").DefaultValue = strCurrentLoginUser
            .Columns("ModUser").DefaultValue = strCurrentLoginUser
            ' DiscountRate 10 makes the default line factor 1, meaning no discount.
            .Columns("DiscountRate").DefaultValue = 10
        End With

        ' Taken only after the grid binding exists, so both managers come from the form's
        ' BindingContext for the same DataSet and relation.
        bmMaster = Me.BindingContext.Item(dsDeliveryOrder, "DeliveryMaster")
        bmDetail = Me.BindingContext.Item(dsDeliveryOrder, "DeliveryMaster.DeliveryOrder")
        ' The placeholder row was still in the Added state, so Delete removes it from the table
        ' outright.
        If drPass IsNot Nothing Then drPass.Delete()
        ' Reassigning these WithEvents fields moves the change handlers onto the tables of the new
        ' DataSet.
        dtDeliveryDetail = dsDeliveryOrder.Tables("DeliveryDetail")
        dtDeliveryMaster = dsDeliveryOrder.Tables("DeliveryMaster")
        ' Hands the DataSet, both table names and the data-access object to the base form, which
        ' uses them for its own record handling.
        MyBase.InitDataAccessObject(dsDeliveryOrder, "DeliveryMaster", "DeliveryDetail", CType(objDeliveryOrder, SBPIDAL.IDAL))


    End Sub

    Protected Overrides Sub RunLookupData()
        Dim QueryForm As New SBPWin.frmDeliveryQuery
        Dim ResultDialog As Windows.Forms.DialogResult 'ResultDialog 為查詢視窗回傳值
        ResultDialog = QueryForm.ShowDialog()
        ' Criteria are copied only on OK; a cancel keeps the previous ones, but the data is
        ' reloaded either way.
        If ResultDialog = Windows.Forms.DialogResult.OK Then
            With objDeliveryOrder
                .BegDate = QueryForm.BegDate
                .EndDate = QueryForm.EndDate
                .DeliveryProperty = QueryForm.DeliveryProperty
                .BegID = QueryForm.BegID
                .EndId = QueryForm.EndId
                .CustomerName = QueryForm.CutomerName
                .BegInvNo = QueryForm.BegInvNo
                .EndInvNo = QueryForm.EndInvNo
                .BegInvDate = QueryForm.BegInvDate
                .EndInvDate = QueryForm.EndInvDate
            End With
        End If
        RunLoadData()
    End Sub
    Protected Overrides Sub RunPrintReport()
        Dim QueryForm As New SBPWin.frmDRDlg
        Dim ResultDialog As Windows.Forms.DialogResult 'ResultDialog 為查詢視窗回傳值
        ResultDialog = QueryForm.ShowDialog()
    End Sub

    Protected Overrides Sub RunAfterAdd()
        ' New orders start from CurrDate, which is today's date or the date of the last order
        ' opened for modification.
        txDeliveryDate.Text = Me.CurrDate
        txDeliveryDate.Focus()
    End Sub
    Protected Overrides Sub RunControlEnabled()
        MyBase.SetControlEnabled(GroupBox1)
        MyBase.SetControlEnabled(DataGrid1)
        ' The 5% buttons follow the ID box's read-only state.
        butAdd5.Enabled = Not (txDeliveryID.ReadOnly)
        butDec5.Enabled = Not (txDeliveryID.ReadOnly)
        ' Copying lines needs a customer and is unavailable in Query mode.
        copDeliveryID.Enabled = (Me.CurrActionMode <> FormActionMode.Query) And (txCustomerID.Text <> "")
        cboID.Enabled = (Me.CurrActionMode <> FormActionMode.Add)
        ' Single-order printing is blocked while an order is being added or modified.
        butPrintSingle.Enabled = (CurrActionMode <> FormActionMode.Add) And (CurrActionMode <> FormActionMode.Modify)
    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objErrorCatch As New SBPDAL.ErrorCatch
        Dim CHFieldName As String
        ' Converts the column ID into its field name through ErrorCatch before showing the base
        ' message.
        CHFieldName = objErrorCatch.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(CHFieldName)
    End Sub
    ' A sale is saved only with its customer.
    Protected Overrides Function BeforeUpdateToDataBase() As Boolean
        If txCustomerID.Text.Trim <> "" Then Return True
        ' Returning False stops the base form's save after the message is shown.
        ShowMessageNoNullAllowed("CustomerID")
        Return False
    End Function
    Protected Overrides Sub RunBeforeModify()
        ' Commits any open grid edit so the totals below include it.
        bmDetail.EndCurrentEdit()
        txModUser.Text = strCurrentLoginUser
        Me.CurrDate = txDeliveryDate.Text
        ' Recomputes the totals from the saved lines before editing starts.
        ComputeSaleAMT()
        butDec5.Visible = True
        butAdd5.Visible = False
    End Sub
#End Region

End Class
