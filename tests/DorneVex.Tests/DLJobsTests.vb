Imports System.ComponentModel
Imports System.Data.SqlClient
Imports NUnit.Framework

''' <summary>
''' DL110-DL250 and the quotations, through the screens' own buttons and handlers, on customers
''' TDL1/TDL2, salesman TDLS and products TDLP1/TDLP2 made here, with documents dated 2025/08.
''' </summary>
<TestFixture>
Public Class DLJobsTests

    ''' <summary>
    ''' Opens a new connection for each statement and returns the first column of the first row. For
    ''' DELETE, INSERT and UPDATE, and for a SELECT that finds no row, ExecuteScalar gives Nothing;
    ''' the return test relies on this after its delete.
    ''' </summary>
    Private Shared Function Exec(ByVal sql As String) As Object
        Using cnn As New SqlConnection(New SBPDAL.DataObject().ConnectionString)
            cnn.Open()
            Return New SqlCommand(sql, cnn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>Leaves a text box as a user does: its Validating handler runs; True when it let go.</summary>
    Private Shared Function Leave(ByVal f As Form, ByVal box As String, ByVal text As String, ByVal handler As String) As Boolean
        ' The handler is looked up by name among non-public instance methods and called with the
        ' box as sender. This lets one handler, such as txDeliveryDate_Validating, serve the
        ' customer, property, tax and invoice boxes as well. A handler that sets Cancel keeps the
        ' focus, so the result is then False.
        Dim tx As TextBox = CType(Member(f, box), TextBox)
        tx.Text = text
        Dim e As New CancelEventArgs
        AnswerMessages(Sub() f.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {tx, e}))
        Return Not e.Cancel
    End Function

    ''' <summary>
    ''' Runs once before all tests. It removes every row this fixture can create (documents numbered
    ''' 202508..., customers TDL*, salesman TDLS, products TDLP*) so repeated runs start from the
    ''' same state, then adds the base records.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub AddBaseData()
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
        ' Details are deleted before their masters so that no detail row is left pointing at a
        ' removed master.
        Exec("DELETE FROM QuotationDetail WHERE QuotationNo LIKE '202508%'")
        Exec("DELETE FROM QuotationMaster WHERE QuotationNo LIKE '202508%'")
        Exec("DELETE FROM DeliveryDetail WHERE DeliveryID LIKE '202508%'")
        Exec("DELETE FROM DeliveryMaster WHERE DeliveryID LIKE '202508%'")
        Exec("DELETE FROM Customer WHERE CustomerID LIKE 'TDL%'")
        Exec("DELETE FROM SalesMan WHERE SalesManID = 'TDLS'")
        Exec("DELETE FROM Product WHERE ProductID LIKE 'TDLP%'")
        Exec("INSERT INTO SalesMan (SalesManID, ChineseName) VALUES ('TDLS', N'王小明')")
        ' All three customers share salesman TDLS and start with zero credit, zero balance and the
        ' earliest last-delivery date. Each test can then read back exactly what its own documents
        ' changed. TDL3 is used only by the return test.
        For Each c As String In New String() {"TDL1", "TDL2", "TDL3"}
            Exec("INSERT INTO Customer (CustomerID, CustomerAttribName, SalesManID, DeliveryAddress, CreditLine, CreditBalance, LastDeliveryDate) VALUES ('" & c & "', N'客戶" & c & "', 'TDLS', N'台北市" & c & "號', 0, 0, '1911/1/1')")
        Next
        ' List prices are 100, 250, 50 and 250, and stock starts at zero. The expected totals and
        ' stock figures below are built from these; for example, a sale of 3 leaves TDLP1 at -3.
        Exec("INSERT INTO Product (ProductID, ProductName, Unit, Price, Quantity) VALUES ('TDLP1', N'螺絲', N'個', 100, 0)")
        Exec("INSERT INTO Product (ProductID, ProductName, Unit, Price, Quantity) VALUES ('TDLP2', N'螺帽', N'盒', 250, 0)")
        Exec("INSERT INTO Product (ProductID, ProductName, Unit, Price, Quantity) VALUES ('TDLP3', N'墊片', N'包', 50, 0)")
        Exec("INSERT INTO Product (ProductID, ProductName, Unit, Price, Quantity) VALUES ('TDLP4', N'鐵釘', N'盒', 250, 0)")
    End Sub

    ''' <summary>A line typed into the grid of an open sale.</summary>
    Private Shared Sub AddLine(ByVal f As Form, ByVal product As String, ByVal qty As Decimal)
        ' The row is added to DeliveryDetail before ProductID and SalesQuantity are set, so both
        ' changes land on a row already in the table. The form then fills in price and amount and
        ' updates the totals, as the asserts after AddLine show. DeliveryID ties the row to the
        ' sale shown in txDeliveryID.
        Dim ds As DataSet = CType(Member(f, "dsDeliveryOrder"), DataSet)
        Dim dr As DataRow = ds.Tables("DeliveryDetail").NewRow()
        dr("DeliveryID") = CType(Member(f, "txDeliveryID"), TextBox).Text
        ds.Tables("DeliveryDetail").Rows.Add(dr)
        dr("ProductID") = product
        dr("SalesQuantity") = qty
    End Sub

    ''' <summary>DL110 as the menu opens it, then narrowed to this fixture's sales (2025/08).</summary>
    Private Shared Function OpenDL110() As SBPWin.frmDeliveryOrder
        ' The form is shown so its load code and bindings run. BegID and EndID are both set to
        ' "202508" before bnLoad_Click, so only numbers from that month are loaded.
        Dim f As New SBPWin.frmDeliveryOrder
        f.Show()
        Dim obj As MidaTo.DeliveryOrder = CType(Member(f, "objDeliveryOrder"), MidaTo.DeliveryOrder)
        obj.BegID = "202508" : obj.EndID = "202508"
        Handle(f, "bnLoad_Click")
        Return f
    End Function

    ''' <summary>A new sale of customer on date with lines (product, quantity), saved; returns its number.</summary>
    Private Shared Function NewSale(ByVal f As Form, ByVal dt As String, ByVal customer As String, ByVal ParamArray lines As Object()) As String
        ' lines holds pairs of product and quantity, so an odd count fails at lines(i + 1). Saving
        ' raises two message boxes, a notice and a Yes/No question. The returned number is
        ' whatever the form put in txDeliveryID.
        Assert.IsEmpty(Handle(f, "bnAdd_Click"))
        Assert.IsTrue(Leave(f, "txDeliveryDate", dt, "txDeliveryDate_Validating"))
        Assert.IsTrue(Leave(f, "txCustomerID", customer, "txDeliveryDate_Validating"))
        For i As Integer = 0 To lines.Length - 1 Step 2
            AddLine(f, CStr(lines(i)), CDec(lines(i + 1)))
        Next
        Assert.AreEqual("OK 訊息|Yes No 訊息", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()), "saved, go on adding?")
        Return CType(Member(f, "txDeliveryID"), TextBox).Text
    End Function

    ''' <summary>Runs an action that opens modal dialog T; fill sets its boxes and presses its button.</summary>
    Private Shared Sub WithDialog(Of T As Form)(ByVal action As Action, ByVal fill As Action(Of T))
        ' A modal dialog blocks the action until it closes, so the dialog is filled from a timer
        ' whose Tick runs inside the dialog's message loop. Every 200 ms it looks for an open
        ' modal form of type T and stops itself before calling fill, so fill runs once. The
        ' Finally disposes the timer even when the action throws.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.OfType(Of T)().Where(Function(d) d.Modal).ToList()
                                       timer.Stop() : fill(f)
                                   Next
                               End Sub
        timer.Start()
        Try
            AnswerMessages(action)
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>The rows report window rf shows (its first table) and its heading (name, formulas); rf is closed.</summary>
    Private Shared Function ReportRows(ByVal rf As Form, ByRef heading As String) As DataTable
        ' The heading is the text of the first TextBox inside the CRV control, and the rows are
        ' the DataSource of the grid on the first tab page. The window is closed before the rows
        ' are returned, so a later search for the last ReportForm finds only newer windows.
        Dim crv As Control = CType(Member(rf, "CRV"), Control)
        heading = crv.Controls.OfType(Of TextBox)().First().Text
        Dim rows As DataTable = CType(crv.Controls.OfType(Of TabControl)().First().TabPages(0).Controls(0), DataGridView).DataSource
        rf.Close()
        Return rows
    End Function

    ''' <summary>Runs an action that opens a report window as a dialog: its rows and heading; message boxes are closed.</summary>
    Private Shared Function Preview(ByVal action As Action, ByRef heading As String) As DataTable
        ' VB does not let a lambda use a ByRef parameter, so the heading passes through the local
        ' h and is copied out afterwards. rows stays Nothing if no visible ReportForm appeared.
        ' Every other modal form, such as a message box, is closed unanswered.
        Dim rows As DataTable = Nothing, h As String = ""
        AnswerModals(action, Sub(f)
                                 If f.GetType().Name <> "ReportForm" Then
                                     f.Close()
                                 ElseIf f.Visible Then
                                     rows = ReportRows(f, h)
                                 End If
                             End Sub)
        heading = h
        Return rows
    End Function

    ''' <summary>A report dialog opened as the menu does, its boxes set, 確定 pressed: the rows its report window shows.</summary>
    Private Shared Function Print(ByVal dlg As Form, ByVal ParamArray boxes As String()) As DataTable
        ' boxes holds name and value pairs. A value such as "#1" selects that index of a ComboBox;
        ' any other value is typed into the control's Text. The report window is looked up as the
        ' last open ReportForm after bnOK_Click returns, so it must still be open then; the dialog
        ' is closed after its rows are read.
        dlg.Show()
        For i As Integer = 0 To boxes.Length - 1 Step 2
            Dim c As Control = CType(Member(dlg, boxes(i)), Control)
            If boxes(i + 1).StartsWith("#") Then CType(c, ComboBox).SelectedIndex = CInt(boxes(i + 1).Substring(1)) Else c.Text = boxes(i + 1)
        Next
        AnswerMessages(Sub() Handle(dlg, "bnOK_Click"))
        Dim heading As String = ""
        Dim rows As DataTable = ReportRows(Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "ReportForm"), heading)
        dlg.Close()
        Return rows
    End Function

    ''' <summary>Runs an action, pressing Yes on the question it asks.</summary>
    Private Shared Sub AnswerYes(ByVal action As Action)
        ' Every modal form is searched for buttons captioned "Yes", and each one is clicked, so a
        ' delete confirmation goes ahead.
        AnswerModals(action, Sub(f)
                                 For Each b As Button In f.Controls.OfType(Of Button)().Where(Function(x) x.Text = "Yes").ToList()
                                     b.PerformClick()
                                 Next
                             End Sub)
    End Sub

    ''' <summary>
    ''' Totals: 3 × 100 + 2 × 250 = 800, plus 5% tax of 40, gives 840. Saving puts 840 on the
    ''' receivable and on the customer's balance, moves the last delivery date to the sale's date,
    ''' and takes 3 off TDLP1's stock of 0.
    ''' </summary>
    <Test>
    Public Sub DL110SaleWithTwoLines()
        Using f As SBPWin.frmDeliveryOrder = OpenDL110()
            Assert.IsEmpty(Handle(f, "bnAdd_Click"))
            Assert.IsTrue(Leave(f, "txDeliveryDate", "2025/8/5", "txDeliveryDate_Validating"))
            ' No sale exists yet for 2025/08/05, so the date gives its first number: the date
            ' followed by 01.
            Assert.AreEqual("2025080501", CType(Member(f, "txDeliveryID"), TextBox).Text)
            Assert.IsTrue(Leave(f, "txCustomerID", "TDL1", "txDeliveryDate_Validating"))
            ' Salesman and delivery address are copied from customer TDL1 once its number is
            ' accepted.
            Assert.AreEqual("TDLS", CType(Member(f, "txSalesManID"), TextBox).Text)
            Assert.AreEqual("台北市TDL1號", CType(Member(f, "txDeliveryAddress"), TextBox).Text)
            AddLine(f, "TDLP1", 3)
            AddLine(f, "TDLP2", 2)
            Assert.AreEqual("800", CType(Member(f, "txSubTotal"), TextBox).Text)
            Assert.AreEqual("40", CType(Member(f, "txValueAddTax"), TextBox).Text)
            Assert.AreEqual("840", CType(Member(f, "txAmount"), TextBox).Text)
            Assert.AreEqual("OK 訊息|Yes No 訊息", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()), "saved, go on adding?")
        End Using
        Assert.AreEqual(840, Exec("SELECT AccountReceivable FROM DeliveryMaster WHERE DeliveryID = '2025080501'"))
        ' CONVERT style 111 writes the date as yyyy/mm/dd, matching the expected text.
        Assert.AreEqual("2025/08/05 840", Exec("SELECT CONVERT(varchar, LastDeliveryDate, 111) + ' ' + CONVERT(varchar, CreditBalance) FROM Customer WHERE CustomerID = 'TDL1'"))
        Assert.AreEqual(-3, Exec("SELECT Quantity FROM Product WHERE ProductID = 'TDLP1'"))
    End Sub

    ' The customer's last price and discount, the next number of a date, a refused duplicate
    ' number and empty customer, zero-rated tax and invoice type 36.
    <Test>
    Public Sub DL110LastPriceNumberingAndTax()
        ' An earlier sale of TDLP3 to TDL2 at 90 with rate 9 is inserted directly. It supplies
        ' both the last price and the already-taken number 2025080601.
        Exec("INSERT INTO DeliveryMaster (DeliveryID, DeliveryDate, CustomerID, DeliveryProperty, SubTotal, ValueAddTax, Amount, AccountReceivable, Received, TaxType, InvType) VALUES ('2025080601', '2025/08/06', 'TDL2', '1', 160, 8, 168, 168, 0, '1', '31')")
        Exec("INSERT INTO DeliveryDetail (DeliveryID, SEQ, ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount) VALUES ('2025080601', 1, 'TDLP3', 2, 90, 9, 162)")
        Using f As SBPWin.frmDeliveryOrder = OpenDL110()
            Assert.IsEmpty(Handle(f, "bnAdd_Click"))
            ' The taken number is refused because the handler sets Cancel.
            Assert.IsFalse(Leave(f, "txDeliveryID", "2025080601", "txDeliveryID_Validating"), "銷貨單號輸入重覆")
            Assert.IsTrue(Leave(f, "txDeliveryDate", "2025/08/06", "txDeliveryDate_Validating"))
            ' With 01 taken on that date, the next number is 02.
            Assert.AreEqual("2025080602", CType(Member(f, "txDeliveryID"), TextBox).Text)
            Assert.IsTrue(Leave(f, "txCustomerID", "TDL2", "txDeliveryDate_Validating"))
            ' With GetOldCost checked, the price and rate come from the customer's last sale of
            ' the product instead of the list price: 10 × 90 × 0.9 = 810, where the list price 50
            ' would give 500.
            CType(Member(f, "GetOldCost"), CheckBox).Checked = True
            AddLine(f, "TDLP3", 10)
            Assert.AreEqual("810", CType(Member(f, "txSubTotal"), TextBox).Text, "10 x 90 x 0.9")
            ' Tax type 3 makes the tax 0. Back on type 1, invoice type 36 still leaves the amount
            ' equal to the subtotal, 810, which is also the amount saved.
            Assert.IsTrue(Leave(f, "txTaxType", "3", "txDeliveryDate_Validating"))
            Assert.AreEqual("0", CType(Member(f, "txValueAddTax"), TextBox).Text)
            Assert.IsTrue(Leave(f, "txTaxType", "1", "txDeliveryDate_Validating"))
            Assert.IsTrue(Leave(f, "txInvType", "36", "txDeliveryDate_Validating"))
            Assert.AreEqual("810", CType(Member(f, "txAmount"), TextBox).Text)
            ' With the customer cleared, the save stops at a single OK box, and nothing is stored
            ' until the customer is entered again.
            CType(Member(f, "txCustomerID"), TextBox).Text = ""
            Assert.AreEqual("OK 編輯錯誤", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()), "客戶編號 尚未輸入")
            Assert.IsTrue(Leave(f, "txCustomerID", "TDL2", "txDeliveryDate_Validating"))
            Assert.AreEqual("OK 訊息|Yes No 訊息", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()))
        End Using
        Assert.AreEqual("0 810 TDL2", Exec("SELECT CONVERT(varchar, ValueAddTax) + ' ' + CONVERT(varchar, Amount) + ' ' + CustomerID FROM DeliveryMaster WHERE DeliveryID = '2025080602'"))
    End Sub

    ' A return copied from an earlier sale, printed, changed and deleted; the receivable, the
    ' customer's balance and the stock follow each step.
    <Test>
    Public Sub DL110ReturnCopyPrintChangeDelete()
        ' The source sale 2025080801 is inserted directly: 4 × 250 at rate 10 (full price) is
        ' 1000, plus 50 tax. The state query reads, in one row, the return's receivable, TDL3's
        ' balance, TDLP4's stock and TDL3's last delivery date.
        Exec("INSERT INTO DeliveryMaster (DeliveryID, DeliveryDate, CustomerID, DeliveryProperty, SubTotal, ValueAddTax, Amount, AccountReceivable, Received, TaxType, InvType) VALUES ('2025080801', '2025/08/08', 'TDL3', '1', 1000, 50, 1050, 1050, 0, '1', '31')")
        Exec("INSERT INTO DeliveryDetail (DeliveryID, SEQ, ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount) VALUES ('2025080801', 1, 'TDLP4', 4, 250, 10, 1000)")
        Dim state As String = "SELECT CONVERT(varchar, m.AccountReceivable) + ' ' + CONVERT(varchar, c.CreditBalance) + ' ' + CONVERT(varchar, p.Quantity) + ' ' + CONVERT(varchar, c.LastDeliveryDate, 111) FROM DeliveryMaster m, Customer c, Product p WHERE m.DeliveryID = '2025080901' AND c.CustomerID = 'TDL3' AND p.ProductID = 'TDLP4'"
        Using f As SBPWin.frmDeliveryOrder = OpenDL110()
            Assert.IsEmpty(Handle(f, "bnAdd_Click"))
            Assert.IsTrue(Leave(f, "txDeliveryDate", "2025/08/09", "txDeliveryDate_Validating"))
            Assert.IsTrue(Leave(f, "txCustomerID", "TDL3", "txDeliveryDate_Validating"))
            ' Property 2 makes the document a return. CopyBill is private, so it is called through
            ' reflection with the source number, and it brings over the lines and the amount of
            ' 1050.
            Assert.IsTrue(Leave(f, "txDeliveryProperty", "2", "txDeliveryDate_Validating"))
            f.GetType().GetMethod("CopyBill", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {"2025080801"})
            Assert.AreEqual("1050", CType(Member(f, "txAmount"), TextBox).Text)
            Assert.AreEqual("OK 訊息|Yes No 訊息", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()))
            Assert.AreEqual("-1050 0 0.00 2025/08/08", Exec(state), "a return takes off what the sale put on")

            Dim heading As String = ""
            Dim rows As DataTable = Preview(Sub() Handle(f, "butPrintSingle_Click"), heading)
            Assert.AreEqual("2025080901", rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DeliveryID"))).Distinct().Single())
            StringAssert.StartsWith("DeliveryReport", heading)

            ' Saving an edit raises one OK box and no question about adding more.
            Assert.IsEmpty(Handle(f, "bnEdit_Click"))
            Dim ds As DataSet = CType(Member(f, "dsDeliveryOrder"), DataSet)
            ' The returned quantity drops from 4 to 3: 3 × 250 = 750 plus 37.5 tax, shown as -788.
            ' The balance goes from 0 to 262, which is 1050 - 788, and stock goes from 0 to -1.
            ds.Tables("DeliveryDetail").Select("DeliveryID = '2025080901'")(0)("SalesQuantity") = 3
            Assert.AreEqual("OK 訊息", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()))
            Assert.AreEqual("-788 262 -1.00 2025/08/08", Exec(state))

            ' Once the return is deleted, the state query finds no master row, so Exec returns
            ' Nothing. The balance rises by a further 788 to 1050, and stock falls by 3 to -4.
            AnswerYes(Sub() Handle(f, "bnDelete_Click"))
        End Using
        Assert.IsNull(Exec(state))
        Assert.AreEqual("1050 -4.00", Exec("SELECT CONVERT(varchar, c.CreditBalance) + ' ' + CONVERT(varchar, p.Quantity) FROM Customer c, Product p WHERE c.CustomerID = 'TDL3' AND p.ProductID = 'TDLP4'"))
    End Sub

    ' A range of notes, one not yet invoiced, in both paper sizes, with and without the due date;
    ' the choices are kept.
    <Test>
    Public Sub DL200PrintsNotesInBothSizes()
        ' 2025081001 has a due date and an invoice date; 2025081002 has neither and is the note
        ' not yet invoiced. comPrintSize is set to 0 so the first dialog opens on that size.
        Exec("INSERT INTO DeliveryMaster (DeliveryID, DeliveryDate, CustomerID, DeliveryProperty, SubTotal, ValueAddTax, Amount, AccountReceivable, Received, TaxType, InvType, LimitDate, InvoiceDate) VALUES ('2025081001', '2025/08/10', 'TDL2', '1', 500, 25, 525, 525, 0, '1', '31', '2025/09/10', '2025/08/10')")
        Exec("INSERT INTO DeliveryMaster (DeliveryID, DeliveryDate, CustomerID, DeliveryProperty, SubTotal, ValueAddTax, Amount, AccountReceivable, Received, TaxType, InvType) VALUES ('2025081002', '2025/08/10', 'TDL2', '1', 250, 13, 263, 263, 0, '1', '31')")
        Exec("INSERT INTO DeliveryDetail (DeliveryID, SEQ, ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount) VALUES ('2025081001', 1, 'TDLP3', 10, 50, 10, 500)")
        Exec("INSERT INTO DeliveryDetail (DeliveryID, SEQ, ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount) VALUES ('2025081002', 1, 'TDLP3', 5, 50, 10, 250)")
        Exec("UPDATE SysParameter SET ParValue = '0' WHERE ParName = 'comPrintSize'")
        ' Each pass saves its size. The first pass expects index 0 from the parameter, picks 1 and
        ' leaves the parameter at "1". The second pass expects that 1, picks 0 and leaves "0".
        For Each size As Integer In New Integer() {1, 0}
            Using dlg As New SBPWin.frmDRDlg
                dlg.Show()
                Assert.AreEqual(If(size = 1, 0, 1), CType(Member(dlg, "cboPageSize"), ComboBox).SelectedIndex, "the size kept from last time")
                dlg.BegDeliveryID = "2025081001" : dlg.EndDeliveryID = "2025081002"
                CType(Member(dlg, "cboPageSize"), ComboBox).SelectedIndex = size
                CType(Member(dlg, "chkIsShosLimitDate"), CheckBox).Checked = (size = 1)
                Dim heading As String = ""
                Dim rows As DataTable = Preview(Sub() Handle(dlg, "bnOK_Click"), heading)
                Assert.AreEqual("2025081001,2025081002", String.Join(",", rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DeliveryID"))).Distinct().ToArray()))
                ' The first line of the heading is the report name: DeliveryReport2 for size 1 and
                ' DeliveryReport for size 0. The IsShowLimitDate formula is matched in the heading
                ' text.
                Assert.AreEqual(If(size = 1, "DeliveryReport2", "DeliveryReport"), heading.Split(ControlChars.Lf)(0).Trim())
                StringAssert.Contains("IsShowLimitDate = " & (size <> 1).ToString, heading)
            End Using
            Assert.AreEqual(size.ToString, Exec("SELECT ParValue FROM SysParameter WHERE ParName = 'comPrintSize'"))
        Next
        ' Sets the stored due-date choice back to True after the dialogs have saved theirs.
        Exec("UPDATE SysParameter SET ParValue = 'True' WHERE ParName = 'comIsShowLimitDate'")
    End Sub

    ' A quotation entered with lines, found through the query dialog, printed (only those not yet
    ' shifted when asked) and shifted to a sale that DL110 then shows; a second shift is refused.
    <Test>
    Public Sub QuotationEnterFindPrintShift()
        ' The quotation date 2025/08/20 gives number 2025082001. The delivery date 2025/8/21 is
        ' the date the shifted sale is numbered by later.
        Using f As New DorleBex.frmQuotation
            f.Show()
            Assert.IsEmpty(Handle(f, "bnAdd_Click"))
            Assert.IsTrue(Leave(f, "txQuotationDate", "2025/08/20", "txQuotationDate_Validating"))
            Assert.AreEqual("2025082001", CType(Member(f, "txQuotationNo"), TextBox).Text)
            Assert.IsTrue(Leave(f, "txCustomerID", "TDL2", "txQuotationDate_Validating"))
            Assert.AreEqual("TDLS", CType(Member(f, "txSalesManID"), TextBox).Text)
            Assert.IsTrue(Leave(f, "txDeliveryDate", "2025/8/21", "txQuotationDate_Validating"))
            Dim ds As DataSet = CType(Member(f, "dsQuotationOrder"), DataSet)
            ' As in AddLine, each row joins QuotationDetail before its product and quantity are
            ' set. Totals: 4 × 100 + 1 × 250 = 650, 5% tax of 32.5 shown as 33, and 683 in all.
            For Each line As Object() In New Object()() {New Object() {"TDLP1", 4}, New Object() {"TDLP2", 1}}
                Dim dr As DataRow = ds.Tables("QuotationDetail").NewRow()
                dr("QuotationNo") = "2025082001"
                ds.Tables("QuotationDetail").Rows.Add(dr)
                dr("ProductID") = line(0)
                dr("QTY") = line(1)
            Next
            Assert.AreEqual("650 33 683", CType(Member(f, "txSumSaleAMT"), TextBox).Text & " " & CType(Member(f, "txSumTax"), TextBox).Text & " " & CType(Member(f, "txSumAMT"), TextBox).Text)
            Assert.AreEqual("OK 訊息|Yes No 訊息", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()))

            ' bnLookup_Click opens frmQuotationQuery modally. The timer types customer TDL2 and
            ' presses OK, which leaves one quotation bound.
            WithDialog(Of DorleBex.frmQuotationQuery)(Sub() Handle(f, "bnLookup_Click"), Sub(q)
                                                                                                CType(Member(q, "txCustomerID"), TextBox).Text = "TDL2"
                                                                                                Handle(q, "bnOK_Click")
                                                                                            End Sub)
            Assert.AreEqual(1, CType(Member(f, "bmMaster"), BindingManagerBase).Count)
            Assert.AreEqual("2025082001", CType(Member(f, "txQuotationNo"), TextBox).Text)

            ' Each call prints 2025082001 through 2025082001 with chkNoDelivery checked and counts
            ' the report rows, one per quotation line. It gives 2 before the shift and 0 after.
            Dim printNotShifted As Func(Of Integer) = Function()
                                                          Dim rows As DataTable = Nothing
                                                          WithDialog(Of DorleBex.frmQuotationDlg)(Sub() Handle(f, "bnPrint_Click"), Sub(d)
                                                                                                                                           CType(Member(d, "txBegQuotationNo"), TextBox).Text = "2025082001"
                                                                                                                                           CType(Member(d, "txEndQuotationNo"), TextBox).Text = "2025082001"
                                                                                                                                           CType(Member(d, "chkNoDelivery"), CheckBox).Checked = True
                                                                                                                                           Handle(d, "bnOK_Click")
                                                                                                                                           ' The report window is read while the print dialog
                                                                                                                                           ' is still open, inside the timer's callback, and
                                                                                                                                           ' the dialog is closed afterwards.
                                                                                                                                           rows = ReportRows(Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType().Name = "ReportForm"), "")
                                                                                                                                           d.Close()
                                                                                                                                       End Sub)
                                                          Return rows.Rows.Count
                                                      End Function
            Assert.AreEqual(2, printNotShifted(), "its two lines")

            ' The first shift creates sale 2025082101 from the delivery date. The second raises
            ' only a single message and creates no sale, as the count of 20250821 sales after the
            ' block confirms.
            Assert.AreEqual("OK 訊息", String.Join("|", Handle(f, "butShift_Click").ToArray()), "結轉成功!!")
            Assert.AreEqual("2025082101", CType(Member(f, "txDeliveryID"), TextBox).Text)
            Assert.AreEqual("OK 訊息", String.Join("|", Handle(f, "butShift_Click").ToArray()), "結轉失敗!!")
            Assert.AreEqual(0, printNotShifted(), "shifted")

            Assert.IsEmpty(Handle(f, "bnEdit_Click"))
            ' Renumbering the quotation in edit mode moves both of its lines to 2025082002.
            Assert.IsTrue(Leave(f, "txQuotationNo", "2025082002", "txQuotationNo_Validating"))
            Handle(f, "bnUpdate_Click")
            Assert.AreEqual(2, Exec("SELECT COUNT(*) FROM QuotationDetail WHERE QuotationNo = '2025082002'"), "renumbered with its lines")
        End Using
        Assert.AreEqual(1, Exec("SELECT COUNT(*) FROM DeliveryMaster WHERE DeliveryID LIKE '20250821%'"))
        ' The new sale comes last in DL110's load, so moving to the last position shows it with
        ' the quotation's customer, the total of 683 and both lines.
        Using f As SBPWin.frmDeliveryOrder = OpenDL110()
            Dim bm As BindingManagerBase = CType(Member(f, "bmMaster"), BindingManagerBase)
            bm.Position = bm.Count - 1
            Assert.AreEqual("2025082101 TDL2 683", CType(Member(f, "txDeliveryID"), TextBox).Text & " " & CType(Member(f, "txCustomerID"), TextBox).Text & " " & CType(Member(f, "txAmount"), TextBox).Text)
            Assert.AreEqual(2, CType(Member(f, "dsDeliveryOrder"), DataSet).Tables("DeliveryDetail").Select("DeliveryID = '2025082101'").Length)
        End Using
    End Sub

    ''' <summary>Two sales on 2025/08/15 and a return on 2025/08/16, saved through DL110, for the reports.</summary>
    Private Shared Sub AddReportSales()
        ' Several report tests call this in any order, so the documents are not added again if all
        ' three for 2025/08/15 and 08/16 already exist. Figures: TDL1 buys 5 × 100 + 2 × 250 =
        ' 1000 plus 50 tax, 1050; TDL2 buys 1 × 100 = 100, 105 with tax; TDL1's return of 1 TDLP1
        ' is 100, 105 with tax.
        If CInt(Exec("SELECT COUNT(*) FROM DeliveryMaster WHERE DeliveryID >= '20250815' AND DeliveryID < '20250817'")) = 3 Then Return
        Using f As SBPWin.frmDeliveryOrder = OpenDL110()
            NewSale(f, "2025/08/15", "TDL1", "TDLP1", 5, "TDLP2", 2)
            NewSale(f, "2025/08/15", "TDL2", "TDLP1", 1)
            ' The return is entered step by step because NewSale cannot set property 2.
            Assert.IsEmpty(Handle(f, "bnAdd_Click"))
            Assert.IsTrue(Leave(f, "txDeliveryDate", "2025/08/16", "txDeliveryDate_Validating"))
            Assert.IsTrue(Leave(f, "txCustomerID", "TDL1", "txDeliveryDate_Validating"))
            Assert.IsTrue(Leave(f, "txDeliveryProperty", "2", "txDeliveryDate_Validating"))
            AddLine(f, "TDLP1", 1)
            Assert.AreEqual("OK 訊息|Yes No 訊息", String.Join("|", Handle(f, "bnUpdate_Click").ToArray()))
        End Using
    End Sub

    ''' <summary>Column col of the rows, as text, joined by commas.</summary>
    Private Shared Function Col(ByVal rows As DataTable, ByVal column As String, Optional ByVal filter As String = "", Optional ByVal sort As String = "") As String
        ' rows.Select filters and sorts with DataTable expression syntax. Each value is formatted
        ' with "0.##", so 500.00 reads "500" and a quantity of 1.00 reads "1". A DBNull in the
        ' column would make Convert.ToDecimal throw.
        Return String.Join(",", rows.Select(filter, sort).Select(Function(r) Convert.ToDecimal(r(column)).ToString("0.##")).ToArray())
    End Function

    ''' <summary>
    ''' One entry per detail line in number order: the two lines of 2025081501 at 500 each, then
    ''' 2025081502 and the return at 100 each. Amount repeats each document's total on every one of
    ''' its lines.
    ''' </summary>
    <Test>
    Public Sub DL210SalesBook()
        AddReportSales()
        Dim rows As DataTable = Print(New GalbeFen.frmDL210Dlg, "txBegDate", "2025/08/15", "txEndDate", "2025/08/16")
        Assert.AreEqual("500,500,100,100", Col(rows, "SalesAmount", "", "DeliveryID, SEQ"))
        Assert.AreEqual("1050,1050,105,105", Col(rows, "Amount", "", "DeliveryID, SEQ"))
    End Sub

    ''' <summary>
    ''' Both report types, combo index 0 and 1, give the same figures. TDL1 bought 500 of each
    ''' product and returned 1 TDLP1 and no TDLP2; TDL2 bought 100.
    ''' </summary>
    <Test>
    Public Sub DL220SalesByCustomerAndProduct()
        AddReportSales()
        For Each kind As String In New String() {"#0", "#1"}
            Dim rows As DataTable = Print(New GalbeFen.frmDL220Dlg, "txBegDate", "2025/08/15", "txEndDate", "2025/08/16", "cboReportType", kind)
            Assert.AreEqual("500,500", Col(rows, "SAAmount", "CustomerID = 'TDL1'", "ProductID"))
            Assert.AreEqual("1,0", Col(rows, "SRQty", "CustomerID = 'TDL1'", "ProductID"))
            Assert.AreEqual("100", Col(rows, "SAAmount", "CustomerID = 'TDL2'"))
        Next
    End Sub

    ''' <summary>
    ''' Customers come in descending order of sales net of returns: TDL1 with 1000 - 100 = 900, then
    ''' TDL2 with 100.
    ''' </summary>
    <Test>
    Public Sub DL230CustomerRanking()
        AddReportSales()
        Dim rows As DataTable = Print(New GalbeFen.frmDL230Dlg, "txBegDate", "2025/08/15", "txEndDate", "2025/08/16")
        Assert.AreEqual("TDL1,TDL2", String.Join(",", rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("CustomerID"))).ToArray()))
        Assert.AreEqual("900,100", Col(rows, "SalesAmount"))
    End Sub

    ''' <summary>
    ''' The whole year is printed, and the filter keeps only this fixture's three documents, in
    ''' number order.
    ''' </summary>
    <Test>
    Public Sub DL240SalesOfTheYear()
        AddReportSales()
        Dim rows As DataTable = Print(New GalbeFen.frmDL240Dlg, "cbYEAR", "2025")
        Assert.AreEqual("1050,105,105", Col(rows, "Amount", "DeliveryID >= '20250815' AND DeliveryID < '20250817'", "DeliveryID"))
    End Sub

    ''' <summary>
    ''' Limiting the range to 2025/08/15 leaves out the return of 08/16, giving 500, 500 and 100 for
    ''' both report types.
    ''' </summary>
    <Test>
    Public Sub DL250DailySales()
        AddReportSales()
        For Each kind As String In New String() {"#0", "#1"}
            Dim rows As DataTable = Print(New GalbeFen.frmDL250Dlg, "txBegDate", "2025/08/15", "txEndDate", "2025/08/15", "cboReportType", kind)
            Assert.AreEqual("500,500,100", Col(rows, "SalesAmount", "", "DeliveryID, SEQ"))
        Next
    End Sub

End Class
