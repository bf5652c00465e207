Imports System.ComponentModel
Imports System.Configuration
Imports System.IO
Imports NUnit.Framework

''' <summary>
''' Sales written by DL100's 結轉 and by TL400 follow as a DL110 save does; DL110 and PR110 set
''' the due date; IV100's reports join both sides. Customers FUC1-3, supplier FUS1, products
''' FUP1-4 and documents of 2064 are this fixture's.
''' </summary>
<TestFixture>
Public Class DocumentFollowUpTests
    Inherits MidaToTestBase

    ''' <summary>
    ''' Each detail table is cleared before its master, then the customers get PayDays 30 and the
    ''' supplier 45, which the due-date test adds to the document dates.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub AddBaseData()
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
        For Each strSQL As String In {"DELETE FROM QuotationDetail WHERE QuotationNo LIKE '2064%'", "DELETE FROM QuotationMaster WHERE QuotationNo LIKE '2064%'",
                                      "DELETE FROM DeliveryDetail WHERE DeliveryID LIKE '2064%'", "DELETE FROM DeliveryMaster WHERE DeliveryID LIKE '2064%'",
                                      "DELETE FROM PurchaseDetail WHERE PurchaseID LIKE '2064%'", "DELETE FROM PurchaseMaster WHERE PurchaseID LIKE '2064%'",
                                      "DELETE FROM InvoiceDetail WHERE InvoiceBill LIKE '2064%'", "DELETE FROM InvoiceMaster WHERE InvoiceBill LIKE '2064%'",
                                      "DELETE FROM Customer WHERE CustomerID LIKE 'FUC%'", "DELETE FROM Supplier WHERE SupplierID = 'FUS1'", "DELETE FROM Product WHERE ProductID LIKE 'FUP%'",
                                      "INSERT INTO Customer(CustomerID, CustomerAttribName, CustomerName, DeliveryAddress, PayDays, CreditBalance) VALUES ('FUC1', N'甲', N'甲公司', N'台北', 30, 0), ('FUC2', N'乙', N'乙公司', N'台北', 30, 0), ('FUC3', N'丙', N'丙公司', N'台北', 30, 0)",
                                      "INSERT INTO Supplier(SupplierID, SupplierAttribName, SupplierName, PayDays) VALUES ('FUS1', N'丁', N'丁公司', 45)",
                                      "INSERT INTO Product(ProductID, ProductName, Unit, Price, Quantity, HProductID) VALUES ('FUP1', N'筆', N'支', 100, 0, ''), ('FUP2', N'紙', N'包', 250, 0, ''), ('FUP3', N'尺', N'支', 120, 0, 'HWFU3')"}
            Exec(strSQL)
        Next
        ' One purchase of ten is added for each of FUP1 to FUP3; the stock figures asserted below
        ' start from these ten.
        For i As Integer = 1 To 3
            AddPurchase("206401010" & i, "2064/01/01", "1", "FUP" & i, 10, 10)
        Next
    End Sub

    ''' <summary>Types text into a box and leaves it: its Validating handlers run.</summary>
    Private Shared Sub Type(ByVal frm As Form, ByVal box As String, ByVal text As String)
        ' Setting Text and then raising Validating stands in for leaving the box; AnswerMessages
        ' wraps the call so any message box a handler opens is answered instead of blocking the
        ' test.
        Dim ctl As Control = CType(Member(frm, box), Control)
        ctl.Text = text
        AnswerMessages(Sub() GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ctl, New Object() {New CancelEventArgs}))
    End Sub

    ''' <summary>Runs an action, answering each message box with Yes; returns their texts.</summary>
    Private Shared Function AnswerYes(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        AnswerModals(action, Sub(f)
                                 ' A form that already has a result has been answered, so it is
                                 ' skipped rather than recorded twice.
                                 If f.DialogResult <> DialogResult.None Then Exit Sub
                                 shown.Add(CStr(Member(f, "msgbox_text")))
                                 f.DialogResult = DialogResult.Yes
                             End Sub)
        Return shown
    End Function

    ''' <summary>
    ''' Gives one row for a product and a customer: stock quantity, the product's last sale date,
    ''' the customer's last sale date and the credit balance, joined by spaces, with dates in style
    ''' 111.
    ''' </summary>
    Private Const State As String = "SELECT CONVERT(varchar, Product.Quantity) + ' ' + CONVERT(varchar, Product.LastDeliveryDate, 111) + ' ' + CONVERT(varchar, Customer.LastDeliveryDate, 111) + ' ' + CONVERT(varchar, Customer.CreditBalance) FROM Product, Customer WHERE ProductID = '{0}' AND CustomerID = '{1}'"

    ''' <summary>DL100 結轉: the sale moves stock, the last sale dates and the customer's balance.</summary>
    <Test>
    Public Sub QuotationShiftedToASaleFollowsLikeDL110()
        ' The quotation sells 4 of FUP1 and 3 of FUP2, with a total of 1050 and a DeliveryDate two
        ' days after its QuotationDate.
        Exec("INSERT INTO QuotationMaster(QuotationNo, QuotationDate, CustomerID, DeliveryDate, TaxType, InvType, SumSaleAMT, SumTax, SumAMT) VALUES ('2064020101', '2064/02/01', 'FUC1', '2064/02/03', '1', '31', 1000, 50, 1050)")
        Exec("INSERT INTO QuotationDetail(QuotationNo, SEQ, ProductID, Price, QTY, DiscountRate, SaleAMT) VALUES ('2064020101', 1, 'FUP1', 100, 4, 10, 400), ('2064020101', 2, 'FUP2', 250, 3, 8, 600)")
        Using f As New DorleBex.frmQuotation
            f.Show()
            Dim obj As DorleBex.QuotationOrder = CType(Member(f, "objQuotationOrder"), DorleBex.QuotationOrder)
            obj.BegID = "2064020101" : obj.EndID = "2064020101"
            Handle(f, "bnLoad_Click")
            ' Handle returns the messages shown, so exactly one must appear for the shift.
            Assert.AreEqual(1, Handle(f, "butShift_Click").Count, "結轉成功!!")
        End Using
        ' FUP1 holds 10 - 4 = 6, both last sale dates take the quotation's DeliveryDate, and the
        ' balance goes from 0 to SumAMT, 1050.
        Assert.AreEqual("6.00 2064/02/03 2064/02/03 1050", Scalar(String.Format(State, "FUP1", "FUC1")))
        Assert.AreEqual(7D, Scalar("SELECT Quantity FROM Product WHERE ProductID = 'FUP2'"))
    End Sub

    ''' <summary>TL400 orders → sales: the sale moves stock, the last sale dates and the customer's balance.</summary>
    <Test>
    Public Sub TL400OrderTransferredToASaleFollowsLikeDL110()
        ' The database name carries the process id, so concurrent runs do not write into the same
        ' order database.
        Dim cs As New SqlClient.SqlConnectionStringBuilder(ConfigurationManager.AppSettings("ConnectSQLString")) With {.InitialCatalog = "HyperWebFU" & Process.GetCurrentProcess().Id}
        Dim helper As New InstallDataBase.SQLHelper With {.AuthMode = "2", .LoginUser = "sa", .Password = "sa", .Server = cs.DataSource}
        ' AppendData runs the script held in sqlString, so it is set just before the call.
        InstallDataBase.sqlScript.sqlString = File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "stubs", "HyperWeb", "HyperWeb.sql"))
        Assert.IsTrue(helper.AppendData(cs.InitialCatalog, "HyperWeb.sql"))
        ' Stores the new database's connection string as a parameter, which is where TL400 reads
        ' the orders from.
        Dim param As New SBPDAL.SetParameter With {.HyperWebString = cs.ConnectionString}
        param.UpdateSingleParameter()
        Using cnn As New SqlClient.SqlConnection(cs.ConnectionString)
            cnn.Open()
            ' The order line names HWFU3, the HProductID given to FUP3, so the transfer must map
            ' it back to FUP3 for customer FUC2.
            Call New SqlClient.SqlCommand("INSERT INTO Orders VALUES ('ORDFU', '2064/03/01', 'FUC2', N'台北', ''); INSERT INTO OrderDetail VALUES ('ORDFU', 1, 'HWFU3', 2, 120)", cnn).ExecuteNonQuery()
        End Using
        Using f As New SBPWin.frmTL400
            f.Show()
            CType(Member(f, "TabControl1"), TabControl).SelectedIndex = 3
            CType(Member(f, "txOrderBegNo"), TextBox).Text = "ORDFU" : CType(Member(f, "txOrderEndNo"), TextBox).Text = "ORDFU"
            ' Every message box is answered Yes, and the last one reports how many orders were
            ' transferred.
            StringAssert.Contains("共轉了 1 張訂單", AnswerYes(Sub() CType(Member(f, "bnOK"), Button).PerformClick()).Last())
        End Using
        ' FUP3 holds 10 - 2 = 8, the balance is 2 × 120 = 240, and both last sale dates take the
        ' order date.
        Assert.AreEqual("8.00 2064/03/01 2064/03/01 240", Scalar(String.Format(State, "FUP3", "FUC2")))
        ' Pooled connections would keep the database open and make DROP DATABASE fail, so the
        ' pools are cleared first.
        SqlClient.SqlConnection.ClearAllPools()
        Exec("DROP DATABASE " & cs.InitialCatalog)
    End Sub

    ''' <summary>A new sale and a new purchase show their due date: the date + the customer's or supplier's PayDays.</summary>
    <Test>
    Public Sub NewSaleAndPurchaseGetTheirDueDate()
        Using f As New SBPWin.frmDeliveryOrder
            f.Show()
            Handle(f, "bnAdd_Click")
            Type(f, "txDeliveryDate", "2064/04/10")
            Type(f, "txCustomerID", "FUC3")
            Handle(f, "bnUpdate_Click")
            ' The delivery date plus FUC3's 30 PayDays.
            Assert.AreEqual("2064/05/10", CType(Member(f, "txLimitDate"), TextBox).Text)
        End Using
        ' The saved sale is numbered from its date plus a sequence of 01, and its stored LimitDate
        ' matches the box.
        Assert.AreEqual("2064/05/10", Scalar("SELECT CONVERT(varchar, LimitDate, 111) FROM DeliveryMaster WHERE DeliveryID = '2064041001'"))
        Using f As New SBPWin.frmPurchaseOrder
            f.Show()
            Handle(f, "bnAdd_Click")
            Type(f, "txPurchaseDate", "2064/04/10")
            Type(f, "txSupplierID", "FUS1")
            Handle(f, "bnUpdate_Click")
            ' The purchase date plus FUS1's 45 PayDays.
            Assert.AreEqual("2064/05/25", CType(Member(f, "txLimitDate"), TextBox).Text)
        End Using
    End Sub

    ''' <summary>IV100's reports in mode "0": the purchase and sales invoices together, by invoice number.</summary>
    <Test>
    Public Sub IV100ReportsBothSidesByInvoiceNumber()
        ' A sales invoice of type 3 and two purchase invoices of type 2 are inserted out of number
        ' order, so the report must sort them itself.
        Exec("INSERT INTO InvoiceMaster(InvoiceBill, InvoiceNo, DBType, InvoiceDate, CustomerID, SupplierID, SumAMT) VALUES ('206405010101', 'FU00000002', '3', '2064/05/01', 'FUC1', NULL, 105), ('206405010102', 'FU00000001', '2', '2064/05/01', NULL, 'FUS1', 210), ('206405010103', 'FU00000003', '2', '2064/05/01', NULL, 'FUS1', 315)")
        Exec("INSERT INTO InvoiceDetail(InvoiceBill, SEQ, ProductID, QTY, Price, SaleAMT) VALUES ('206405010101', 1, 'FUP1', 1, 100, 100), ('206405010102', 1, 'FUP1', 2, 100, 200), ('206405010103', 1, 'FUP2', 3, 100, 300)")
        For Each strReport As String In {"IV100T", "IV100D"}
            ' With "FU" as both ends of the range, all three invoice numbers are selected.
            Dim iv As New MidaTo.IV100 With {.BegInvNo = "FU", .EndInvNo = "FU"}
            Dim rows As DataTable = iv.CreateRPTDataSet(strReport).Tables("IV100")
            Assert.AreEqual({"FU00000001 2", "FU00000002 3", "FU00000003 2"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) r("InvoiceNo") & " " & r("DBType")).ToArray(), strReport)
        Next
    End Sub

End Class
