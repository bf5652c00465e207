Imports NUnit.Framework

''' <summary>
''' CS100 costing through frmCostProcess, the CS210-CS240 reports through their dialogs, the CS300
''' year-end close and a quotation turned into a sales document, on product CS11A in 2047 (figures
''' worked out by hand below).
''' </summary>
<TestFixture>
Public Class CSJobsTests
    Inherits MidaToTestBase

    ''' <summary>
    ''' The costing and every report range cover only this product, so no other product's documents
    ''' enter the figures.
    ''' </summary>
    Private Const Product As String = "CS11A"

    ''' <summary>
    ''' January: 10 at 10 and 30 at 16 bought, 4 at 16 returned: 36 for 516, average 14.3333;
    ''' 20 sold, 2 returned: 18 at 258 cost, 286.67 and 28.67 a line, 18 left for 258.
    ''' February: 12 at 20 bought: 30 for 498, average 16.6; a count slip of -3 costs -49.80; 15 sold
    ''' cost 249, leaving 12 for 199.20. Yearly: 48 for 756, average 15.75 for every line.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub AddDocuments()
        For Each strTable As String In {"Purchase", "Delivery", "Quotation"}
            ' IIf picks "No" for Quotation and "ID" for the others, so the quotation tables are
            ' filtered on QuotationNo; details are deleted before their masters.
            Exec(String.Format("DELETE FROM {0}Detail WHERE {0}{1} LIKE '2047%'", strTable, IIf(strTable = "Quotation", "No", "ID")))
            Exec(String.Format("DELETE FROM {0}Master WHERE {0}{1} LIKE '2047%'", strTable, IIf(strTable = "Quotation", "No", "ID")))
        Next
        ' Both products are deleted and inserted again, so earlier runs leave no row of them
        ' behind.
        Exec("DELETE FROM Product WHERE ProductID IN ('CS11A', 'CS19B')")
        Exec("INSERT INTO Product(ProductID, ProductName, Unit) VALUES ('CS11A', N'成本測試', N'個'), ('CS19B', N'結轉測試', N'個')")
        AddPurchase("2047010501", "2047/01/05", "1", Product, 10, 10)
        AddPurchase("2047011001", "2047/01/10", "1", Product, 30, 16)
        ' The third argument is the document kind: "1" for a purchase or sale, "2" for a return
        ' and "4" for a count slip, as the summary's figures treat them.
        AddPurchase("2047011201", "2047/01/12", "2", Product, 4, 16)
        AddDelivery("2047012001", "2047/01/20", "1", Product, 20)
        AddDelivery("2047012501", "2047/01/25", "2", Product, 2)
        AddPurchase("2047020301", "2047/02/03", "1", Product, 12, 20)
        AddPurchase("2047021501", "2047/02/15", "4", Product, -3, 10)
        AddDelivery("2047022001", "2047/02/20", "1", Product, 15)
        ' The February sale's amount is fixed at 450, which gives a profit of 450 - 249 = 201 in
        ' the margin reports.
        Exec("UPDATE DeliveryDetail SET SalesAmount = 450 WHERE DeliveryID = '2047022001'")
    End Sub

    Private Sub RunCosting(ByVal costType As Integer, ByVal monthEnd As Integer)
        Dim frm As New AvgCost.frmCostProcess()
        frm.Show()
        Try
            ' Index 0 costs monthly and index 1 yearly, matching the MAvgCost and YAvgCost columns
            ' checked below.
            CType(Member(frm, "cboCostType"), ComboBox).SelectedIndex = costType
            CType(Member(frm, "nYearBeg"), NumericUpDown).Value = 2047
            CType(Member(frm, "nYearEnd"), NumericUpDown).Value = 2047
            CType(Member(frm, "nMonthBeg"), NumericUpDown).Value = 1
            ' The start year and month are fixed; monthEnd 2 costs January and February, and 12
            ' costs the whole year.
            CType(Member(frm, "nMonthEnd"), NumericUpDown).Value = monthEnd
            CType(Member(frm, "txBegProductID"), TextBox).Text = Product
            CType(Member(frm, "txEndProductID"), TextBox).Text = Product
            ' AnswerMessages presses OK and answers any messages the run raises.
            AnswerMessages(Sub() CType(Member(frm, "bnOK"), Button).PerformClick())
        Finally
            frm.Close()
        End Try
    End Sub

    Private Function Cost(ByVal column As String, ByVal table As String, ByVal id As String) As Decimal
        ' For example, Cost("MAvgCost", "Delivery", id) runs "SELECT MAvgCost FROM DeliveryDetail
        ' WHERE DeliveryID = '" & id & "'".
        Return CDec(Scalar(String.Format("SELECT {0} FROM {1}Detail WHERE {1}ID = '{2}'", column, table, id)))
    End Function

    <Test, Order(1)>
    Public Sub CS100CostsTwoMonthsAndAYearByWeightedAverage()
        RunCosting(0, 2)
        ' The January average is 516 / 36 = 14.3333; times 20 sold that gives 286.67, and the
        ' return of 2 gives 28.67.
        Assert.AreEqual(286.67D, Cost("MAvgCost", "Delivery", "2047012001"))
        Assert.AreEqual(28.67D, Cost("MAvgCost", "Delivery", "2047012501"))
        ' The count slip of -3 is costed at February's 16.6 to give -49.8, and the 15 sold at 16.6
        ' give 249.
        Assert.AreEqual(-49.8D, Cost("MAvgCost", "Purchase", "2047021501"))
        Assert.AreEqual(-50D, Cost("PurchaseAmount", "Purchase", "2047021501"))
        Assert.AreEqual(249D, Cost("MAvgCost", "Delivery", "2047022001"))
        ' running it again gives the same costs
        RunCosting(0, 2)
        Assert.AreEqual(249D, Cost("MAvgCost", "Delivery", "2047022001"))

        ' The yearly average is (100 + 480 - 64 + 240) / (10 + 30 - 4 + 12) = 756 / 48 = 15.75 for
        ' every line: 20 × 15.75 = 315, 2 × 15.75 = 31.5, 15 × 15.75 = 236.25, -3 × 15.75 =
        ' -47.25.
        RunCosting(1, 12)
        ' The yearly run also stores cost type "1" in the company data.
        Assert.AreEqual("1", New SBPDAL.SetParameter().GetCompanyData("comCostType"))
        Assert.AreEqual(315D, Cost("YAvgCost", "Delivery", "2047012001"))
        Assert.AreEqual(31.5D, Cost("YAvgCost", "Delivery", "2047012501"))
        Assert.AreEqual(236.25D, Cost("YAvgCost", "Delivery", "2047022001"))
        Assert.AreEqual(-47.25D, Cost("YAvgCost", "Purchase", "2047021501"))
        Assert.AreEqual(286.67D, Cost("MAvgCost", "Delivery", "2047012001"), "the monthly costs stay")
    End Sub

    ''' <summary>Fills a report dialog as MainForm opens it, presses OK and returns the table its viewer shows.</summary>
    Private Shared Function Report(ByVal dlg As Form, ByVal costType As Integer, ByVal ParamArray fields() As String) As DataTable
        dlg.Show()
        Try
            ' fields come in name/value pairs, so the loop steps by two; Find searches nested
            ' containers, and the first match gets the text.
            For i As Integer = 0 To fields.Length - 1 Step 2
                dlg.Controls.Find(fields(i), True)(0).Text = fields(i + 1)
            Next
            CType(dlg.Controls.Find("cboCostType", True)(0), ComboBox).SelectedIndex = costType
            ' OK must raise no message; the viewer is then looked up among the open forms once the
            ' click returns.
            Assert.IsEmpty(AnswerMessages(Sub() CType(Member(dlg, "bnOK"), Button).PerformClick()), "no report error")
            ' Last takes the newest ReportFormCS among the open forms.
            Dim rf As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) TypeOf f Is GalbeFen.ReportFormCS)
            Dim rpt As Object = CType(Member(rf, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource
            Dim data As DataTable = CType(Member(rpt, "Data"), DataSet).Tables(0)
            ' The viewer is closed here and the dialog in Finally, so each call leaves no form of
            ' its own open.
            rf.Close()
            Return data
        Finally
            dlg.Close()
        End Try
    End Function

    <Test, Order(2)>
    Public Sub CS210To240ShowFiguresThatAgreeWithTheCosting()
        Dim ids() As String = {"txBegProductID", Product, "txEndProductID", Product}
        ' Monthly, the stock at the end of February is 12 at 16.6 = 199.2.
        Dim dr As DataRow = Report(New GalbeFen.frmCS210Dlg, 0, ids.Concat({"txEndDate", "2047/02/28"}).ToArray()).Rows(0)
        Assert.AreEqual({12D, 16.6D, 199.2D}, {dr("QTY"), dr("AvgCost"), dr("Amount")})
        dr = Report(New GalbeFen.frmCS210Dlg, 1, ids.Concat({"txEndDate", "2047/02/28"}).ToArray()).Rows(0)
        ' Yearly, the same 12 are valued at 15.75 = 189.
        Assert.AreEqual({12D, 15.75D, 189D}, {dr("QTY"), dr("AvgCost"), dr("Amount")})
        Dim feb() As String = ids.Concat({"txBegDate", "2047/02/01", "txEndDate", "2047/02/28"}).ToArray()
        Dim tbl As DataTable = Report(New GalbeFen.frmCS220Dlg, 0, feb)
        ' February gives four rows in date order: the opening balance, the purchase, the count
        ' slip and the sale; the opening 18 for 258 is what January left.
        Assert.AreEqual(4, tbl.Rows.Count)
        Assert.AreEqual({"期初", 18D, 258D}, {tbl.Rows(0)("BillType"), tbl.Rows(0)("QTY"), tbl.Rows(0)("Amount")})
        Assert.AreEqual({"盤點", -3D, -49.8D}, {tbl.Rows(2)("BillType"), tbl.Rows(2)("QTY"), tbl.Rows(2)("Amount")})
        dr = Report(New GalbeFen.frmCS230Dlg, 0, feb).Rows(0)
        ' Profit is 450 - 249 = 201, and the rate is 201 / 450 = 44.67 percent, rounded to two
        ' places.
        Assert.AreEqual({15D, 450D, 249D, 201D, 44.67D}, {dr("QTY"), dr("SalesAMT"), dr("CostAMT"), dr("Profit"), dr("Rate")})
        ' CS240 is given only a date range, and its first row matches the single February sale.
        dr = Report(New GalbeFen.frmCS240Dlg, 0, "txBegDate", "2047/02/01", "txEndDate", "2047/02/28").Rows(0)
        Assert.AreEqual({450D, 249D, 201D}, {dr("NetSalesAMT"), dr("CostAMT"), dr("GrossProfit")})
    End Sub

    ''' <summary>
    ''' CS300 in 1995 on product CS19B: 10 bought with the payable open, 10 paid; 4 sold with the
    ''' receivable open, 2 received. Each account choice keeps its documents and carries the stock
    ''' of the rest as one count slip on 1995/12/31, so that the book stock stays 14.
    ''' </summary>
    <Test>
    Public Sub CS300ClosesTheYearOnlyWithEveryStepTicked()
        Dim frm As New SBPWin.frmCS300Dlg
        frm.Show()
        Dim bnOK As Button = CType(Member(frm, "bnOK"), Button)
        ' The assertion runs before each tick, so OK is proven disabled through the first five
        ' boxes and is checked enabled only after chk6.
        For i As Integer = 1 To 6
            Assert.IsFalse(bnOK.Enabled, "refused until all six are ticked")
            CType(Member(frm, "chk" & i), CheckBox).Checked = True
        Next
        Assert.IsTrue(bnOK.Enabled)
        CType(Member(frm, "txEndDate"), TextBox).Text = "1995/12/31"
        ' Each account choice rebuilds the same four documents, because a previous close may have
        ' deleted some of them and written a count slip.
        For intType As Integer = 1 To 4
            For Each strTable As String In {"Purchase", "Delivery"}
                Exec(String.Format("DELETE FROM {0}Detail WHERE {0}ID LIKE '1995%'", strTable))
                Exec(String.Format("DELETE FROM {0}Master WHERE {0}ID LIKE '1995%'", strTable))
            Next
            AddPurchase("1995030101", "1995/03/01", "1", "CS19B", 10, 5)
            AddPurchase("1995030201", "1995/03/02", "1", "CS19B", 10, 7)
            AddDelivery("1995040101", "1995/04/01", "1", "CS19B", 4)
            AddDelivery("1995040201", "1995/04/02", "1", "CS19B", 2)
            ' The first purchase stays unpaid and the second is paid in full; the first sale has
            ' 100 receivable with nothing set as received, and the second is fully received.
            Exec("UPDATE PurchaseMaster SET AccountPayable = 50, Paid = 0 WHERE PurchaseID = '1995030101'")
            Exec("UPDATE PurchaseMaster SET AccountPayable = 70, Paid = 70 WHERE PurchaseID = '1995030201'")
            Exec("UPDATE DeliveryMaster SET AccountReceivable = 100 WHERE DeliveryID = '1995040101'")
            Exec("UPDATE DeliveryMaster SET AccountReceivable = 50, Received = 50 WHERE DeliveryID = '1995040201'")
            CType(Member(frm, "cboAccountType"), ComboBox).SelectedIndex = intType - 1
            ' what OK runs once its question is answered
            Dim cst As New MidaTo.CSAccounting
            ' These lines copy the dialog's three settings into CSAccounting, adding 1 to the
            ' account index to give choices 1 to 4.
            cst.AvgCostType = CType(Member(frm, "cboCostType"), ComboBox).SelectedIndex
            cst.AccountType = CType(Member(frm, "cboAccountType"), ComboBox).SelectedIndex + 1
            cst.EndDate = CType(Member(frm, "txEndDate"), TextBox).Text
            ' An empty string from CreateDataset means success.
            Assert.AreEqual("", cst.CreateDataset())
            ' Two digits are built: the open purchase's count, then the open sale's, so "11" keeps
            ' both, "01" only the sale, "10" only the purchase and "00" neither.
            Dim kept As String = CStr(Scalar("SELECT COUNT(*) FROM PurchaseMaster WHERE PurchaseID = '1995030101'")) & CStr(Scalar("SELECT COUNT(*) FROM DeliveryMaster WHERE DeliveryID = '1995040101'"))
            Assert.AreEqual({"11", "01", "10", "00"}(intType - 1), kept, "open documents kept, choice " & intType)
            ' The carried quantity is the stock of the documents removed: choice 1 removes the
            ' paid 10 and the received 2, giving 8; choice 2 both purchases and the received sale,
            ' 20 - 2 = 18; choice 3 the paid purchase and both sales, 10 - 6 = 4; choice 4
            ' everything, 20 - 6 = 14. Kept plus carried comes to 14 each time.
            Assert.AreEqual({8D, 18D, 4D, 14D}(intType - 1), Scalar("SELECT PurchaseQuantity FROM PurchaseDetail WHERE PurchaseID = '1995123101' AND ProductID = 'CS19B'"), "carried, choice " & intType)
        Next
        frm.Close()
    End Sub

    <Test>
    Public Sub QuotationBecomesASalesDocumentOnce()
        Exec("INSERT INTO QuotationMaster(QuotationNo, QuotationDate, CustomerID, DeliveryDate, TaxType, InvType, SumSaleAMT, SumTax, SumAMT) " &
             "VALUES ('204703010101', '2047/03/01', 'CS11', '2047/03/05', '1', '32', 300, 15, 315)")
        ' The detail rows are inserted with SEQ 2 before SEQ 1, and the check below expects them
        ' back in SEQ order, 8 before 5.
        Exec("INSERT INTO QuotationDetail(QuotationNo, SEQ, ProductID, Price, QTY, SaleAMT) VALUES ('204703010101', 2, 'CS11A', 20, 5, 100), ('204703010101', 1, 'CS11A', 25, 8, 200)")
        Dim qo As New DorleBex.QuotationOrder
        Dim tbl As DataTable = qo.SelectQuotationDetail("204703010101").Tables(0)
        Assert.AreEqual({8D, 5D}, {tbl.Rows(0)("QTY"), tbl.Rows(1)("QTY")})
        Assert.IsTrue(qo.ShiftDelivery("204703010101", "2047/03/05"))
        ' The quotation records the new delivery ID, made here from the delivery date's digits
        ' followed by 01.
        Assert.AreEqual("2047030501", Scalar("SELECT DeliveryID FROM QuotationMaster WHERE QuotationNo = '204703010101'"))
        ' The receivable holds the quotation's total with tax, 315, while the detail sales amounts
        ' add up to 200 + 100 = 300 without it.
        Assert.AreEqual(315D, Scalar("SELECT AccountReceivable FROM DeliveryMaster WHERE DeliveryID = '2047030501' AND DeliveryProperty = '1'"))
        Assert.AreEqual(300D, Scalar("SELECT SUM(SalesAmount) FROM DeliveryDetail WHERE DeliveryID = '2047030501'"))
        ' A second call on the same quotation returns False.
        Assert.IsFalse(qo.ShiftDelivery("204703010101", "2047/03/05"), "already turned into a sales document")
    End Sub

End Class
