' Maintains quotations as a header record with detail lines, loading them into a dataset whose
' QuotationMaster and QuotationDetail tables are joined by the QuotationOrder relation and bound
' to the text boxes, date pickers and DataGrid1. RunLoadData builds the dataset and the bindings.
' Validating handlers on the header boxes check customer and salesman codes against the database,
' fill dependent fields and write the header through SaveMasterData. Detail edits pass through
' dtQuotationDetail_ColumnChanged, which derives SaleAMT or Price, after which ComputeSaleAMT and
' ComputeSubTotal refresh the sum, tax and total boxes. Every handler reads the current header
' through bmMaster.Position, so RunLoadData must run before any of them.
Imports WINBase
Imports SBPDAL
Imports MyXPButton

Public Class frmQuotation
    ''' <summary>
    ''' Quotation data object; besides saving and number checks it holds the query criteria that
    ''' RunLookupData sets before reloading.
    ''' </summary>
    Private objQuotationOrder As New QuotationOrder
    Private objGetData As New SBPDAL.GetData
    Private objUti As New SBPDAL.Utility
    ''' <summary>
    ''' Rebuilt by every RunLoadData. Handlers reach the current header as
    ''' Tables("QuotationMaster").Rows(bmMaster.Position) and its lines through the QuotationOrder
    ''' relation, so the binding position and the row index must stay aligned.
    ''' </summary>
    Private dsQuotationOrder As DataSet

    ''' <summary>
    ''' Currency manager for the current header's lines; DataGrid1_DoubleClick commits its pending
    ''' edit before opening the product picker.
    ''' </summary>
    Private bmDetail As BindingManagerBase

    ''存放目前登入的使用者名稱
    Private strCurrentLoginUser As String = SBPDAL.SecUser.GetUserName
    ''' <summary>
    ''' Declared WithEvents so that bmMaster_PositionChanged resets the 5% buttons whenever the user
    ''' moves to another header.
    ''' </summary>
    Private WithEvents bmMaster As System.Windows.Forms.BindingManagerBase
    ''' <summary>
    ''' Only the table assigned to this field raises handled events. RunLoadData assigns the
    ''' dataset's QuotationDetail table after defaults and bindings are set, so that setup does not
    ''' run the ColumnChanged handler.
    ''' </summary>
    Private WithEvents dtQuotationDetail As New DataTable
    Private WithEvents dtQuotationMaster As New DataTable

    ''' <summary>
    ''' Re-entry guard for dtQuotationDetail_ColumnChanged. While it is False, any column write
    ''' (including the handler's own writes to the row) is ignored rather than recalculated.
    ''' </summary>
    Private QuotationDetailHasChange As Boolean
    Private QuotationMasterHasChange As Boolean

    ''' <summary>
    ''' Today's date in yyyy/MM/dd, which RunAfterAdd puts into the date box. RunBeforeModify
    ''' overwrites it with the date of the quotation being edited, so a later Add starts from that
    ''' date.
    ''' </summary>
    Dim CurrDate As String = Format(Date.Today.Date, "yyyy/MM/dd")

    Public Sub New()
        MyBase.New()

        '這個呼叫是 Windows 表單設計工具所必須的。
        InitializeComponent()

    End Sub

    Private Sub frmQuotation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '設定 DataGrid 數字欄位靠右對齊
        Me.SetGridUIFormat(DataGrid1)
        Me.SetTextBoxSelectionLength(GroupBox1)
        '計算設定資料筆數
        ControlDataCount()

        ' Booleans start False, and the ColumnChanged handler ignores every edit while its flag is
        ' False, so detail recalculation only begins here.
        QuotationDetailHasChange = True
        QuotationMasterHasChange = True
        Me.txQuotationDate.Focus()
    End Sub

    ''' <summary>
    ''' Checks a typed or generated quotation number for duplicates and saves the header as soon as
    ''' the number is accepted.
    ''' </summary>
    Private Sub txQuotationNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txQuotationNo.Validating
        'When Running,do nothing
        Select Case Me.CurrActionMode
            Case FormActionMode.NoRecord, FormActionMode.ReadOnly
                Return
            Case Else
                '資料彙整
                Dim QuotationNo As String = UCase(Me.txQuotationNo.Text.Trim)
                Dim i As Integer
                Dim QuotationNoOrigin As String

                ' In Add Mode Check  New InputValue is not the same with old value
                If QuotationNo <> "" Then
                    ' When editing an existing header, an unchanged number (compared upper-cased
                    ' and trimmed) needs neither the duplicate check nor a save.
                    If Me.CurrActionMode <> FormActionMode.Add Then
                        i = Me.bmMaster.Position
                        If Not (dsQuotationOrder.Tables("QuotationMaster").Rows(i)("QuotationNo") Is DBNull.Value) Then
                            QuotationNoOrigin = UCase(CStr(dsQuotationOrder.Tables("QuotationMaster").Rows(i)("QuotationNo"))).Trim
                        End If
                        If QuotationNo = QuotationNoOrigin Then
                            Return
                        End If
                    End If
                    ' A False result from CheckQuotationNo is treated as a duplicate. In modify
                    ' mode the whole header edit is rolled back; in Add mode only the box is
                    ' cleared, and either way focus stays on the box.
                    If Not objQuotationOrder.CheckQuotationNo(QuotationNo) Then
                        '顯示訊息
                        Me.ShowMessageNoNullAllowed("報價單號輸入重覆")
                        If Me.CurrActionMode <> FormActionMode.Add Then
                            Me.bmMaster.CancelCurrentEdit()
                        Else
                            Me.txQuotationNo.Text = ""
                        End If
                        '取消離開控制項
                        e.Cancel = True
                        Return
                    End If
                Else
                    ' An empty number is generated from the quotation date instead of being
                    ' rejected, so leaving the box blank is allowed.
                    Me.txQuotationNo.Text = objQuotationOrder.AddQuotationNo(Me.txQuotationDate.Text)
                End If
                'save data
                SaveMasterData()
        End Select
    End Sub

    ''' <summary>
    ''' One Validating handler serves seven header boxes. It dispatches on the sender's Name through
    ''' late binding, so renaming a box drops its checks. Any exception inside the Try is discarded,
    ''' and focus is kept only where e.Cancel is set explicitly.
    ''' </summary>
    Private Sub txQuotationDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txQuotationDate.Validating, txDeliveryDate.Validating, txValidPeriod.Validating, txSalesManID.Validating, txCustomerID.Validating, txTaxType.Validating, txInvType.Validating
        'When Running,do nothing
        Select Case Me.CurrActionMode
            Case FormActionMode.NoRecord, FormActionMode.ReadOnly
                Return
            Case Else
        End Select

        '單頭資料彙整
        Dim i As Integer = Me.bmMaster.Position
        Dim TextValue As String = ""
        Dim OriTextValue As String = ""

        'Read New InputValue
        TextValue = sender.text.trim
        Try
            Select Case sender.name
                Case "txCustomerID"
                    ' An unchanged customer skips the lookup. Otherwise the customer record
                    ' supplies the name, plus the delivery address and the salesman with their
                    ' name, but only where those boxes are still empty.
                    If txCustomerID.Text <> "" Then
                        If Not (dsQuotationOrder.Tables("QuotationMaster").Rows(i)("CustomerID") Is DBNull.Value) Then
                            OriTextValue = UCase(dsQuotationOrder.Tables("QuotationMaster").Rows(i)("CustomerID").ToString).Trim
                        End If
                        If TextValue = OriTextValue Then
                            Exit Try
                        End If
                        Dim reader As SqlClient.SqlDataReader
                        reader = objGetData.GetCustomerData(TextValue)
                        txCustomerID.Text = TextValue
                        If reader.Read Then
                            If Not IsDBNull(reader("CustomerAttribName")) Then
                                lblCustomerName.Text = reader("CustomerAttribName")
                            End If
                            If txDeliveryAddress.Text = "" Then
                                If Not IsDBNull(reader("DeliveryAddress")) Then
                                    txDeliveryAddress.Text = CStr(reader("DeliveryAddress")).Trim
                                End If
                            End If
                            If txSalesManID.Text = "" Then
                                If Not IsDBNull(reader("SalesManID")) Then
                                    txSalesManID.Text = CStr(reader("SalesManID")).Trim
                                    If Not IsDBNull(reader("ChineseName")) Then
                                        lblChineseName.Text = CStr(reader("ChineseName")).Trim
                                    End If
                                End If
                            End If
                        Else
                            ' For an unknown code, the box and the name label are cleared and the
                            ' box keeps focus.
                            MessageBox.Show("無此客戶代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txCustomerID.Text = ""
                            lblCustomerName.Text = ""
                            e.Cancel = True
                        End If
                        reader.Close()
                    Else
                        lblCustomerName.Text = ""
                    End If
                Case "txSalesManID"
                    If Me.txSalesManID.Text <> "" Then
                        If Not (dsQuotationOrder.Tables("QuotationMaster").Rows(i)("SalesManID") Is DBNull.Value) Then
                            OriTextValue = UCase(dsQuotationOrder.Tables("QuotationMaster").Rows(i)("SalesManID"))
                        End If
                        If TextValue = OriTextValue Then
                            Exit Try
                        End If
                        ' GetSalesManData returns the requested column, and an empty string is
                        ' taken to mean there is no such salesman.
                        Dim currName As String = objGetData.GetSalesManData(TextValue, "ChineseName")
                        If currName <> "" Then
                            Me.txSalesManID.Text = TextValue
                            Me.lblChineseName.Text = currName
                        Else
                            MessageBox.Show("無此業務員代號，請重新輸入！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.txSalesManID.Text = ""
                            e.Cancel = True
                        End If
                    Else
                        Me.lblChineseName.Text = ""
                    End If
                Case "txQuotationDate"
                    ' A valid quotation date fills empty delivery and validity dates with itself;
                    ' only the delivery date is then reformatted here.
                    If IsDate(txQuotationDate.Text) Then
                        If txDeliveryDate.Text = "" Then
                            txDeliveryDate.Text = txQuotationDate.Text
                        End If
                        If txValidPeriod.Text = "" Then
                            txValidPeriod.Text = txQuotationDate.Text
                        End If
                        txDeliveryDate.Text = objUti.FormatDateString(txDeliveryDate.Text)
                        ' The first valid date on a header without a number generates one and
                        ' saves the header, so the header is written as soon as a date exists.
                        If txQuotationNo.Text = "" Then
                            txQuotationNo.Text = objQuotationOrder.AddQuotationNo(txQuotationDate.Text)
                            Me.SaveMasterData()
                        End If
                    End If
                Case "txDeliveryDate"
                    If IsDate(txDeliveryDate.Text) Then
                        txDeliveryDate.Text = objUti.FormatDateString(txDeliveryDate.Text)
                    End If
                Case "txValidPeriod"
                    If IsDate(txValidPeriod.Text) Then
                        txValidPeriod.Text = objUti.FormatDateString(txValidPeriod.Text)
                    End If
                Case "txInvType"
                    ' Invoice types 31 to 36 recompute the totals, because type 36 carries no tax
                    ' in ComputeSubTotal. Any other entry becomes "31", which also resyncs
                    ' cboInvType through the TextChanged handler.
                    Select Case sender.text
                        Case "31", "32", "33", "34", "35"
                            ComputeSubTotal(CSng(txSumSaleAMT.Text))
                        Case "36"
                            ComputeSubTotal(CSng(txSumSaleAMT.Text))
                        Case Else
                            sender.text = "31"
                    End Select
                Case "txTaxType"
                    ' Tax types 1, 2, 3 and 9 are kept and anything else becomes "1". Totals are
                    ' recomputed only if the typed value differs from the stored one; for example,
                    ' stored "1" and typed "2" drops the 5% tax to 0.
                    Select Case sender.text
                        Case "1", "2", "3", "9"
                        Case Else
                            sender.text = "1"
                    End Select
                    If Not (dsQuotationOrder.Tables("QuotationMaster").Rows(i)("TaxType") Is DBNull.Value) Then
                        OriTextValue = UCase(dsQuotationOrder.Tables("QuotationMaster").Rows(i)("TaxType"))
                    End If
                    If TextValue <> OriTextValue Then
                        ComputeSubTotal(CSng(txSumSaleAMT.Text))
                    End If
                Case Else
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter on cboID shows the delivery number box and moves focus to it.
    ''' </summary>
    Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown
        '如果按下的是 Enter 鍵則顯示 select form 畫面
        Select Case e.KeyCode
            Case Keys.Enter
                Me.txDeliveryID.Visible = True
                Me.txDeliveryID.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the combo boxes in step with codes typed into the text boxes. Codes with no entry
    ''' here, such as tax type 9, leave the combo selection as it was.
    ''' </summary>
    Private Sub txTaxType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txTaxType.TextChanged, txInvType.TextChanged
        Dim sName As String
        Dim varValue As String
        sName = sender.name
        Select Case sName
            Case "txTaxType"
                varValue = txTaxType.Text
                Select Case varValue
                    Case "1", "2", "3"
                        SetComBox(cboTaxType, txTaxType.Text)
                End Select
            Case "txInvType"
                varValue = txInvType.Text
                Select Case varValue
                    Case "31", "32", "33", "34", "35", "36"
                        SetComBox(cboInvType, txInvType.Text, 2)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Copies a picked date into its text box as yyyy/MM/dd and focuses that box, so its Validating
    ''' handler runs when focus leaves it.
    ''' </summary>
    Private Sub dtOuotationDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDeliveryDate.ValueChanged, dtQuotationDate.ValueChanged, dtValidPeriod.ValueChanged
        Dim sName As String

        sName = sender.name
        Select Case sName
            Case "dtDeliveryDate"
                txDeliveryDate.Text = Format(dtDeliveryDate.Value, "yyyy/MM/dd")
                txDeliveryDate.Focus()
            Case "dtQuotationDate"
                txQuotationDate.Text = Format(dtQuotationDate.Value, "yyyy/MM/dd")
                txQuotationDate.Focus()
            Case "dtValidPeriod"
                txValidPeriod.Text = Format(dtValidPeriod.Value, "yyyy/MM/dd")
                txValidPeriod.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Hides the text box lying over a combo while the combo's list is open;
    ''' SelectionChangeCommitted shows it again.
    ''' </summary>
    Private Sub cboTaxType_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.DropDown, cboInvType.DropDown, cboTaxType.DropDown
        Dim sName As String
        sName = sender.name
        Select Case sName
            Case "cboInvType"
                txInvType.Visible = False
            Case "cboTaxType"
                txTaxType.Visible = False
            Case "cboID".Trim
                txQuotationNo.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Puts the leading code of the chosen item back into the text box. An item starting "31" gives
    ''' "31" for the invoice type, and the tax type takes only the first character.
    ''' </summary>
    Private Sub cboTaxType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInvType.SelectionChangeCommitted, cboID.SelectionChangeCommitted, cboTaxType.SelectionChangeCommitted
        Dim sName As String
        sName = sender.name
        Select Case sName
            Case "cboInvType"
                Me.txInvType.Visible = True
                Me.txInvType.Text = Strings.Left(sender.SelectedItem, 2)
                '取得焦點
                txInvType.Focus()
            Case "cboTaxType"
                Me.txTaxType.Visible = True
                Me.txTaxType.Text = Strings.Left(sender.SelectedItem, 1)
                '取得焦點
                txTaxType.Focus()
            Case "cboID"
                Me.txDeliveryID.Visible = True
                Me.txDeliveryID.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Each of these combos opens the shared picker, and ShowSelectForm decides what to fetch from
    ''' the control's name.
    ''' </summary>
    Private Sub cboCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerID.MouseDown, cboSalesManID.MouseDown, cboProjectName.MouseDown, cboQuotationNotes.MouseDown, cboPayMode.MouseDown, cboDeliveryAddress.MouseDown
        Me.ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' Spreads a 5% increase (butAdd5) or removal (butDec5) of the quotation's sale amount over its
    ''' detail lines, and only for tax type 1. The two buttons swap visibility afterwards, so only
    ''' the opposite step is offered next.
    ''' </summary>
    Private Sub butAdd5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd5.Click, butDec5.Click
        If txTaxType.Text.Trim <> "1" Then
            Return
        End If
        Dim iRate As Single
        Dim drSub, drMast As DataRow
        Dim iSumSaleAMT, iSumTax, iSumAmt, iSumTotal As Single
        iSumTotal = 0 : iSumTax = 0 : iSumAmt = 0 : iSumSaleAMT = 0
        'Create DataRow Object
        drMast = dsQuotationOrder.Tables("QuotationMaster").Rows(Me.bmMaster.Position)
        iSumSaleAMT = Me.txSumSaleAMT.Text

        '計算總稅額
        Select Case CType(sender, System.Windows.Forms.Button).Name
            Case "butAdd5"
                ' Sets the new target total. For a sale amount of 1000, butAdd5 gives 1050 and
                ' butDec5 gives 952 (1000 / 1.05 = 952.38, rounded to whole units).
                iSumTax = objUti.RoundValue(iSumSaleAMT * 1.05, 0)
            Case "butDec5"
                iSumTax = objUti.RoundValue(iSumSaleAMT / 1.05, 0)
        End Select
        iSumAmt = objUti.RoundValue(iSumTax * 0.05, 0)
        iSumTotal = iSumTax + iSumAmt
        Dim iSaleAMT, iSubSaleAMT, iQTY, iPrice As Single
        iSaleAMT = 0 : iSubSaleAMT = 0 : iPrice = 0 : iQTY = 0
        '計算銷售額
        iRate = 10
        ' Each line gets a share of the remaining target equal to its share of the remaining sum.
        ' Both remainders shrink as lines are processed, so the last line absorbs the rounding;
        ' for example, lines of 600 and 400 with a target of 1050 become 630 and 420.
        For Each drSub In drMast.GetChildRows("QuotationOrder")
            'For discountRate
            If Math.Abs(iSumSaleAMT) > 0.0001 Then
                iPrice = 0
                iSaleAMT = drSub("SaleAMT")
                iQTY = drSub("QTY")
                ' DiscountRate is stored in tenths, with 10 meaning no discount. The unit price is
                ' rebuilt as the rounded amount per unit divided by that factor; for example, 630
                ' for 3 units at rate 8 gives 210 / 0.8 = 262.5.
                iRate = CSng(drSub("DiscountRate")) / 10
                If Math.Abs(iSumTax) > 0.0001 Then
                    iSubSaleAMT = objUti.RoundValue((iSaleAMT / iSumSaleAMT) * iSumTax, 0)
                End If
                If Math.Abs(iQTY) > 0.0001 Then
                    iPrice = objUti.RoundValue((iSubSaleAMT / iQTY), 2)
                End If
                ' These writes go to dtQuotationDetail, so each one also runs the ColumnChanged
                ' handler, which rederives the partner column and refreshes the total boxes.
                drSub("SaleAMT") = iSubSaleAMT
                drSub("Price") = CSng(iPrice / iRate)
                iSumSaleAMT = iSumSaleAMT - iSaleAMT : iSumTax = iSumTax - iSubSaleAMT
            End If
        Next
        Me.butAdd5.Visible = Not Me.butAdd5.Visible
        Me.butDec5.Visible = Not Me.butDec5.Visible
    End Sub

    ''' <summary>
    ''' Moving to another header resets the pair so that butDec5 is offered first, and allows
    ''' butShift only while no delivery number is shown.
    ''' </summary>
    Private Sub bmMaster_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bmMaster.PositionChanged
        Me.butDec5.Visible = True
        Me.butAdd5.Visible = False
        Me.butShift.Enabled = (Me.txDeliveryID.Text = "")
    End Sub

    Private Sub copQuotationNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles copQuotationNo.Click
        '顯示 select from
        Me.ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' Derives dependent detail values whenever a column changes. It gives a new line the next SEQ,
    ''' keeps SaleAMT = QTY × Price × DiscountRate/10 in both directions, fills product data when
    ''' ProductID changes, and refreshes the header totals.
    ''' </summary>
    Private Sub dtQuotationDetail_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtQuotationDetail.ColumnChanged
        Dim iRowSEQ As Integer
        Dim iSEQ As Integer
        Dim drTmp, drMast As DataRow
        Dim iRate As Single

        Try
            If Me.QuotationDetailHasChange = True Then
                '重複執行時限制程式只執行一次
                Me.QuotationDetailHasChange = False

                '設定 SEQ 值
                If ((e.Row("SEQ") Is Nothing) Or (IsDBNull(e.Row("SEQ")))) Then
                    'Create DataRow Object
                    drMast = dsQuotationOrder.Tables("QuotationMaster").Rows(Me.bmMaster.Position)

                    ' The next SEQ continues from the last line rather than from the line count.
                    ' With SEQ values 1, 2 and 5, the counter jumps to 5 and the new line gets 6.
                    For Each drTmp In drMast.GetChildRows("QuotationOrder")
                        '計算最後一筆的 SEQ
                        iRowSEQ = iRowSEQ + 1
                        iSEQ = drTmp("SEQ")
                        If iRowSEQ <> iSEQ Then
                            iRowSEQ = iSEQ
                        End If
                    Next
                    '加總資料筆數, 做為新增資料的 SEQ 值
                    iRowSEQ = iRowSEQ + 1
                    e.Row("SEQ") = iRowSEQ
                End If

                '判斷資料變動的欄位是否為計算後的欄位, 是的話予以重新計算
                '計算銷售額
                iRate = 10
                ' A DiscountRate of 10 means full price. So 3 units at 100 with rate 8 give a
                ' SaleAMT of 240, and editing SaleAMT to 240 gives back a Price of 100.
                iRate = CSng(e.Row("DiscountRate")) / 10
                Select Case e.Column.ColumnName
                    Case "QTY", "Price"
                        If (IsNumeric(e.Row("QTY")) And IsNumeric(e.Row("Price"))) Then
                            e.Row("SaleAMT") = objUti.RoundValue(CSng(e.Row("QTY")) * CSng(e.Row("Price")) * iRate, 0)
                        End If
                        ' The row's own amount is passed so that ComputeSaleAMT can count a grid
                        ' line that is not yet among the header's child rows.
                        ComputeSaleAMT(CSng(e.Row("SaleAMT")))

                    Case "SaleAMT"
                        If (IsNumeric(e.Row("SaleAMT")) And IsNumeric(e.Row("QTY"))) Then
                            ' A zero quantity leaves Price untouched instead of dividing by zero.
                            If Math.Abs(CSng(e.Row("QTY"))) > 0.0001 Then
                                e.Row("Price") = objUti.RoundValue((CSng(e.Row("SaleAMT")) / CSng(e.Row("QTY")) / iRate), 2)
                            End If
                        End If
                        ComputeSaleAMT(CSng(e.Row("SaleAMT")))

                    Case "DiscountRate"
                        If (IsNumeric(e.Row("QTY")) And IsNumeric(e.Row("Price"))) Then
                            e.Row("SaleAMT") = objUti.RoundValue((CSng(e.Row("QTY")) * CSng(e.Row("Price")) * iRate), 0)
                        End If
                        ComputeSaleAMT(CSng(e.Row("SaleAMT")))

                    Case "ProductID"
                        'Return Multi Result
                        Dim varResult(3) As String
                        '設定品名規格
                        varResult = Me.objGetData.GetProductName(IIf(Not IsDBNull(e.Row("ProductID")), e.Row("ProductID"), "").ToString)
                        '傳回去
                        e.Row("ProductID") = varResult(0)
                        ' The lookup returns ID, name, unit and list price in that order, and the
                        ' ID is written back as returned.
                        e.Row("ProductName") = varResult(1)
                        e.Row("Unit") = varResult(2)
                        'SET UNIT PRICE
                        If CDec(e.Row("Price")) = 0 Then
                            ' The list price, and a quantity of 1, are filled only where the line
                            ' still holds zero. Because the guard is off, these writes do not
                            ' re-enter the handler, so SaleAMT stays as it was until QTY, Price or
                            ' DiscountRate is edited again.
                            e.Row("Price") = CDec(IIf(IsNumeric(varResult(3)), varResult(3), 0))
                        End If
                        If CDec(e.Row("QTY")) = 0 Then
                            e.Row("QTY") = 1
                        End If
                End Select
            End If
        Catch ex As Exception
            ' Any error, such as a non-numeric DiscountRate, is shown to the user instead of
            ' propagating into the grid.
            Dim strErrMsg As String = ex.Message
            MessageBox.Show(strErrMsg)
        Finally
            ' The flag is reset in Finally so that an exception cannot leave recalculation
            ' switched off.
            QuotationDetailHasChange = True
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the header totals after a line is deleted, passing no pending grid amount.
    ''' </summary>
    Private Sub dtQuotationDetail_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles dtQuotationDetail.RowDeleted
        ComputeSaleAMT()
    End Sub

    ''' <summary>
    ''' Opens the product picker for the current grid line, first committing the pending grid edit.
    ''' Column 0 receives the chosen ID and column 1 its name, and the dialog is disposed whatever
    ''' the result.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If Me.DataGrid1.CurrentRowIndex >= 0 Then
            Me.bmDetail.EndCurrentEdit()
            ' Screen coordinates are summed from the form, GroupBox1 and a neighbouring control,
            ' so the picker opens next to the header fields.
            Dim MyXPos As Integer = 2 + 1 + Me.Location.X + Me.GroupBox1.Location.X + Me.cboDeliveryAddress.Location.X + Me.cboDeliveryAddress.Width
            Dim MyYPos As Integer = 152 + Me.Location.Y + Me.GroupBox1.Location.Y + Me.txCustomerID.Location.Y + Me.txInvType.Height
            Dim NewForm As New WINBase.frmSelectData(MyXPos, MyYPos, "ProductID")

            'Set Go Back From
            NewForm.SetParentForm = Me

            '有原值則設定之
            If Not IsDBNull(Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0)) Then
                NewForm.OriDataID = Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0)
            End If

            '顯示 .
            If NewForm.ShowDialog = DialogResult.OK Then
                If NewForm.DataID <> "" Then
                    Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0) = NewForm.DataID
                    Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 1) = NewForm.DataName
                End If
            End If
            NewForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current header: bound text is pushed into the row, the edit is ended, and
    ''' UpdateMaster saves the dataset. Only on success are the QuotationMaster changes accepted,
    ''' ChangeActionMode called and the grid's enabled state refreshed. On failure the data-layer
    ''' message is shown and the row keeps its pending changes.
    ''' </summary>
    Private Sub SaveMasterData()
        ' Mono's EndCurrentEdit does not take the boxes' text into the row, so it is written first.
        WriteBoundText()
        Me.bmMaster.EndCurrentEdit()

        '資料儲存錯誤，顯示錯誤資料
        If objQuotationOrder.UpdateMaster(dsQuotationOrder) Then
            ' Only the header table is accepted here; detail rows keep their own row states.
            dsQuotationOrder.Tables("QuotationMaster").AcceptChanges()
            Me.ChangeActionMode()
            '控制項反應啟動或關閉
            Me.SetControlEnabled(DataGrid1)
            Me.copQuotationNo.Enabled = True
        Else
            MessageBox.Show(objQuotationOrder.GetMessage(True))
        End If
    End Sub

    ''' <summary>
    ''' Sums SaleAMT over the current header's lines and hands the sum to ComputeSubTotal. When the
    ''' grid's current row lies past the last child row, it is a new line not yet in the table, so
    ''' CurrentAmount is added. For example, with two saved lines and the cursor on row index 2, 3
    ''' &gt; 2 and the amount counts.
    ''' </summary>
    Private Sub ComputeSaleAMT(Optional ByVal CurrentAmount As Single = 0)
        Dim drTmp, drMast As DataRow
        drMast = dsQuotationOrder.Tables("QuotationMaster").Rows(Me.bmMaster.Position)
        Dim iSumSaleAMT As Single = 0

        For Each drTmp In drMast.GetChildRows("QuotationOrder")
            '計算金額
            iSumSaleAMT = iSumSaleAMT + drTmp("SaleAMT")
        Next

        If Me.DataGrid1.CurrentRowIndex + 1 > CType(drMast.GetChildRows("QuotationOrder"), System.Array).Length Then
            iSumSaleAMT = iSumSaleAMT + CurrentAmount
        End If
        '計算總稅額及總計
        Call ComputeSubTotal(iSumSaleAMT)
    End Sub

    ''' <summary>
    ''' Fills the three total boxes. Tax is 5% of the sale amount rounded to whole units, but only
    ''' for tax type 1 with an invoice type other than 36; for example, 1000 gives a tax of 50 and a
    ''' total of 1050. In every other case, and if the tax step fails, the tax stays 0.
    ''' </summary>
    Private Sub ComputeSubTotal(ByVal iSubSaleAMT As Decimal)
        Dim iSumTax, iSumAMT As Decimal
        iSumTax = 0 : iSumAMT = 0
        Try
            If txTaxType.Text = "1" And txInvType.Text.Trim <> "36" Then
                iSumTax = objUti.RoundValue(CSng(iSubSaleAMT * 0.05), 0)
            End If
        Catch ex As Exception
        End Try
        iSumAMT = iSubSaleAMT + iSumTax
        txSumSaleAMT.Text = iSubSaleAMT.ToString
        txSumTax.Text = iSumTax.ToString
        txSumAMT.Text = iSumAMT.ToString
    End Sub

    ''' <summary>
    ''' Selects the first item whose first MyMaxLeng characters equal the code, so "31" matches an
    ''' item starting "31". If nothing matches, the selection is left unchanged.
    ''' </summary>
    Private Sub SetComBox(ByVal MyCombo As ComboBox, ByVal txtValue As String, ByVal MyMaxLeng As Integer)
        Dim iStartValue = 0
        Dim i As Integer

        For i = iStartValue To MyCombo.Items.Count - 1
            If Strings.Left(MyCombo.Items(i), MyMaxLeng) = txtValue Then
                MyCombo.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches on one character, for single-digit codes such as tax types.
    ''' </summary>
    Private Sub SetComBox(ByVal MyCombo As ComboBox, ByVal txtValue As String)
        Call SetComBox(MyCombo, txtValue, 1)
    End Sub

    ''' <summary>
    ''' Opens frmSelectData below the clicked control. The lookup kind is the control name without
    ''' its three-letter prefix, so "cboCustomerID" asks for CustomerID and "copQuotationNo" for
    ''' QuotationNo.
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim MyXPos As Integer = 2 + 1 + Me.Location.X + Me.GroupBox1.Location.X + Me.txInvType.Location.X
        Dim MyYPos As Integer = 0
        ' The notes list opens 22 pixels lower than the others.
        If sender.name = "cboQuotationNotes" Then
            MyYPos = 150 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        Else
            MyYPos = 128 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        End If
        Dim NewForm As New frmSelectData(MyXPos, MyYPos, Mid(sender.name, 4))

        'Set Go Back From
        NewForm.SetParentForm = Me

        '顯示 .
        Select Case sender.name
            Case "cboQuotationNotes"
                If NewForm.ShowDialog = DialogResult.OK Then
                    If NewForm.DataID <> "" Then
                        txNotes.Text = NewForm.DataID
                        txNotes.Focus()
                    End If
                End If
            Case "cboProjectName"
                If NewForm.ShowDialog = DialogResult.OK Then
                    If NewForm.DataID <> "" Then
                        txProjectName.Text = NewForm.DataID
                        txProjectName.Focus()
                    End If
                End If
            Case "cboPayMode"
                If NewForm.ShowDialog = DialogResult.OK Then
                    If NewForm.DataID <> "" Then
                        txPayMode.Text = NewForm.DataID
                        txPayMode.Focus()
                    End If
                End If
            Case "copQuotationNo"
                If NewForm.ShowDialog = DialogResult.OK Then
                    If NewForm.DataID <> "" Then
                        ' Choosing another quotation appends its lines to the current one through
                        ' CopyBill.
                        Me.CopyBill(NewForm.DataID)
                    End If
                End If
            Case "cboCustomerID"
                '有原值則設定之
                NewForm.OriDataID = txCustomerID.Text.Trim
                '顯示 .
                If NewForm.ShowDialog = DialogResult.OK Then
                    If NewForm.DataID <> "" Then
                        txCustomerID.Text = NewForm.DataID
                        lblCustomerName.Text = NewForm.DataName
                        txCustomerID.Focus()
                    End If
                End If
            Case "cboSalesManID"
                '有原值則設定之
                NewForm.OriDataID = txSalesManID.Text.Trim
                '顯示 .
                If NewForm.ShowDialog = DialogResult.OK Then
                    If NewForm.DataID <> "" Then
                        txSalesManID.Text = NewForm.DataID
                        lblChineseName.Text = NewForm.DataName
                        txSalesManID.Focus()
                    End If
                End If
            Case "cboDeliveryAddress"
                '有原值則設定之
                NewForm.OriDataID = txCustomerID.Text.Trim
                '顯示 .
                If NewForm.ShowDialog = DialogResult.OK Then
                    If NewForm.DataID <> "" Then
                        txDeliveryAddress.Text = NewForm.DataID
                        txDeliveryAddress.Focus()
                    End If
                End If
        End Select
        NewForm.Dispose()
    End Sub

    ''' <summary>
    ''' Appends copies of another quotation's lines to the current header and numbers them after the
    ''' last existing SEQ, using the same jump rule as the ColumnChanged handler. It then refreshes
    ''' the totals.
    ''' </summary>
    Private Sub CopyBill(ByVal OriBillNo As String)
        Dim SEQ As Integer = 0
        Dim reader, drSub, drMast As DataRow
        Dim iSEQ As Integer = 0
        Dim iCounter As Integer
        Dim ds As New DataSet
        ' Only the first table of the returned dataset is read, and a Nothing result adds no
        ' lines.
        ds = objQuotationOrder.SelectQuotationDetail(OriBillNo)
        drMast = Me.dsQuotationOrder.Tables("QuotationMaster").Rows(bmMaster.Position)
        If ds IsNot Nothing Then
            For Each drSub In drMast.GetChildRows("QuotationOrder")
                '計算最後一筆的 SEQ
                SEQ = SEQ + 1
                iSEQ = drSub("SEQ")
                If SEQ <> iSEQ Then
                    SEQ = iSEQ
                End If
            Next
            For iCounter = 0 To ds.Tables(0).Rows.Count - 1
                reader = ds.Tables(0).Rows(iCounter)
                drSub = dsQuotationOrder.Tables("QuotationDetail").NewRow
                'Add New Row
                SEQ = SEQ + 1
                ' Copied lines take the current quotation number; only ID, quantity, price,
                ' discount and amount are taken from the source line.
                drSub("QuotationNo") = txQuotationNo.Text
                drSub("SEQ") = SEQ
                drSub("ProductID") = reader("ProductID")
                drSub("QTY") = reader("QTY")
                drSub("Price") = reader("Price")
                drSub("DiscountRate") = reader("DiscountRate")
                drSub("SaleAMT") = reader("SaleAMT")
                Me.dsQuotationOrder.Tables("QuotationDetail").Rows.Add(drSub)
            Next
            '計算總稅額
            ComputeSaleAMT()
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the dataset and every binding. It is called again after a query and after a shift,
    ''' and every control bound here is re-bound each time.
    ''' </summary>
    Protected Overrides Sub RunLoadData()
        dsQuotationOrder = objQuotationOrder.CreateDataSet()
        'bind data
        Dim i As Integer
        '單頭資料庫資料繫結
        For i = 1 To 2
            Dim oGroupBox As GroupBox
            oGroupBox = IIf(i = 1, Me.GroupBox1, Me.GroupBox2)
            Dim objControl As Object
            For Each objControl In oGroupBox.Controls
                If UCase(objControl.GetType.Name) = "TEXTBOX" Then
                    With CType(objControl, System.Windows.Forms.TextBox)
                        '執行資料繫結
                        .DataBindings.Clear()
                        ' Each TextBox in the two group boxes binds Text to the master column
                        ' named after the control minus its two-letter prefix, such as
                        ' txCustomerID to CustomerID. Any new box placed there therefore needs a
                        ' matching column.
                        .DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsQuotationOrder, "QuotationMaster." & Mid(.Name, 3)))
                    End With
                End If
            Next
        Next
        ' Mono's picker reads its Text in its own display format, so it shows the dates as stored.
        For Each dt As DateTimePicker In New DateTimePicker() {dtQuotationDate, dtDeliveryDate, dtValidPeriod}
            dt.Format = DateTimePickerFormat.Custom : dt.CustomFormat = "yyyy/MM/dd"
        Next
        dtQuotationDate.DataBindings.Clear()
        dtQuotationDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsQuotationOrder, "QuotationMaster.QuotationDate"))
        dtDeliveryDate.DataBindings.Clear()
        dtDeliveryDate.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsQuotationOrder, "QuotationMaster.DeliveryDate"))
        dtValidPeriod.DataBindings.Clear()
        dtValidPeriod.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsQuotationOrder, "QuotationMaster.ValidPeriod"))
        lblCustomerName.DataBindings.Clear()
        lblCustomerName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsQuotationOrder, "QuotationMaster.CustomerAttribName"))
        lblChineseName.DataBindings.Clear()
        lblChineseName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.dsQuotationOrder, "QuotationMaster.ChineseName"))
        cboID.DataSource = Me.dsQuotationOrder
        cboID.DisplayMember = "QuotationMaster.DeliveryID"
        cboID.ValueMember = "QuotationMaster.DeliveryID"

        '單身資料庫資料繫結
        ' Mono cannot bind the grid through the relation while QuotationMaster is empty, so an
        ' empty list gets a passing row until the detail binding exists.
        Dim drPass As DataRow = Nothing
        If dsQuotationOrder.Tables("QuotationMaster").Rows.Count = 0 Then drPass = dsQuotationOrder.Tables("QuotationMaster").Rows.Add(New Object() {})
        ' One call sets both: Mono's grid given a new source alone clears the column styles.
        Me.DataGrid1.SetDataBinding(Me.dsQuotationOrder, "QuotationMaster.QuotationOrder")
        With Me.dsQuotationOrder.Tables("QuotationMaster")
            ' These defaults fill new headers with today's dates, tax type 1, invoice type 31 and
            ' zero totals.
            .Columns("QuotationDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("ProjectName").DefaultValue = ""
            .Columns("DeliveryAddress").DefaultValue = ""
            .Columns("DeliveryDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("ValidPeriod").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("PayMode").DefaultValue = ""
            .Columns("TaxType").DefaultValue = "1"
            .Columns("InvType").DefaultValue = "31"
            .Columns("SumSaleAMT").DefaultValue = 0
            .Columns("SumTax").DefaultValue = 0
            .Columns("SumAMT").DefaultValue = 0
            .Columns("Notes").DefaultValue = ""
        End With

        With Me.dsQuotationOrder.Tables("QuotationDetail")
            .Columns("ProductID").DefaultValue = ""
            .Columns("Price").DefaultValue = 0
            .Columns("QTY").DefaultValue = 0
            .Columns("SaleAMT").DefaultValue = 0
            .Columns("Notes").DefaultValue = ""
            ' DiscountRate defaults to 10, the factor 1 that leaves prices undiscounted in the
            ' ColumnChanged arithmetic.
            .Columns("DiscountRate").DefaultValue = 10
        End With

        'Set BindingManagerBase, Get BindingContext
        Me.bmMaster = Me.BindingContext(Me.dsQuotationOrder, "QuotationMaster")
        Me.bmDetail = Me.BindingContext(Me.dsQuotationOrder, "QuotationMaster.QuotationOrder")
        ' Deleting a row that was only added removes it from the table, so the passing row is
        ' never saved as a header.
        If drPass IsNot Nothing Then drPass.Delete()
        ' Assigning the WithEvents fields here starts the ColumnChanged and RowDeleted handlers
        ' only after defaults, bindings and the passing row are settled.
        Me.dtQuotationDetail = Me.dsQuotationOrder.Tables("QuotationDetail")
        Me.dtQuotationMaster = Me.dsQuotationOrder.Tables("QuotationMaster")
        ' InitDataAccessObject
        Me.InitDataAccessObject(Me.dsQuotationOrder, "QuotationMaster", "QuotationDetail", CType(objQuotationOrder, SBPIDAL.IDAL))
    End Sub

    ''' <summary>
    ''' Shows the query dialog and, on OK, copies its criteria into objQuotationOrder. The data is
    ''' reloaded in either case, so Cancel reloads with the criteria already held.
    ''' </summary>
    Protected Overrides Sub RunLookupData()
        '顯示查詢畫面
        Dim dlgResult As DialogResult
        Dim frmQuery As New frmQuotationQuery

        dlgResult = frmQuery.ShowDialog
        If dlgResult = Windows.Forms.DialogResult.OK Then
            With objQuotationOrder
                .BegID = frmQuery.BegID
                .EndID = frmQuery.EndID
                .CustomerID = frmQuery.CustomerID
                .CustomerAttribName = frmQuery.CutomerAttribName
                .BegDate = frmQuery.BegDate
                .EndDate = frmQuery.EndDate
                .ChineseName = frmQuery.ChineseName
            End With
        End If
        frmQuery.Dispose()
        '顯示資料
        RunLoadData()
    End Sub

    ''' <summary>
    ''' Shows the print dialog modally and disposes it afterwards.
    ''' </summary>
    Protected Overrides Sub RunPrintReport()
        Dim dlgResult As DialogResult
        Dim frmPrint As New frmQuotationDlg

        dlgResult = frmPrint.ShowDialog
        frmPrint.Dispose()
    End Sub

    ''' <summary>
    ''' A new header starts with CurrDate, which is either today or the date of the last quotation
    ''' edited.
    ''' </summary>
    Protected Overrides Sub RunAfterAdd()
        Me.txQuotationDate.Text = CurrDate
        Me.txQuotationDate.Focus()
    End Sub

    ''' <summary>
    ''' The 5% buttons follow txDeliveryID's read-only state, copying from another quotation
    ''' requires an editable mode and a customer, and cboID is disabled while adding.
    ''' </summary>
    Protected Overrides Sub RunControlEnabled()
        Me.SetControlEnabled(Me.GroupBox1)
        Me.SetControlEnabled(Me.DataGrid1)
        '自動計算折扣
        Me.butAdd5.Enabled = Not Me.txDeliveryID.ReadOnly
        Me.butDec5.Enabled = Not Me.txDeliveryID.ReadOnly
        Me.copQuotationNo.Enabled = If(Me.CurrActionMode = FormActionMode.ReadOnly OrElse txCustomerID.Text = "", False, True)
        '單頭銷貨單號為手動輸入欄位
        Me.cboID.Enabled = Me.CurrActionMode <> FormActionMode.Add
    End Sub

    ''' <summary>
    ''' Translates the column ID into its Chinese field name through ErrorCatch before the base
    ''' message is shown.
    ''' </summary>
    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim ErrCHDat As New SBPDAL.ErrorCatch
        Dim ColumnCHName As String = ErrCHDat.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(ColumnCHName)
    End Sub

    ''' <summary>
    ''' Before editing, the current date is remembered for a later Add, the totals are recomputed
    ''' from the lines, and the 5% pair is reset to offer butDec5.
    ''' </summary>
    Protected Overrides Sub RunBeforeModify()
        'save current data
        CurrDate = txQuotationDate.Text

        '計算總稅額
        ComputeSaleAMT()
        Me.butDec5.Visible = True
        Me.butAdd5.Visible = False
    End Sub

    ''' <summary>
    ''' ShiftDelivery hands the quotation over using its number and delivery date. On success the
    ''' data is reloaded and the previous position is restored by index, which shows the same header
    ''' only if the reload returns rows in the same order.
    ''' </summary>
    Private Sub butShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butShift.Click
        Dim blnUpdate As Boolean = objQuotationOrder.ShiftDelivery(Me.txQuotationNo.Text, txDeliveryDate.Text)
        If blnUpdate = True Then
            MessageBox.Show("結轉成功!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim iPosition As Integer = Me.bmMaster.Position
            '顯示資料
            RunLoadData()
            Me.bmMaster.Position = iPosition
        Else
            MessageBox.Show("結轉失敗!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
