Imports System.Configuration
Imports System.Data.SqlClient
Imports NUnit.Framework
Imports MidaTo

''' <summary>Rows for the MidaTo tests, written straight into the test database.</summary>
Public MustInherit Class MidaToTestBase
    ''' <summary>
    ''' Each call opens its own connection from the ConnectSQLString app setting and closes it when
    ''' the Using block ends, so consecutive Exec calls do not share a transaction.
    ''' </summary>
    Protected Shared Sub Exec(ByVal strSQL As String)
        Using cnn As New SqlConnection(ConfigurationManager.AppSettings("ConnectSQLString"))
            cnn.Open()
            Dim cmd As New SqlCommand(strSQL, cnn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when the query returns no rows; it
    ''' uses a fresh connection just as Exec does.
    ''' </summary>
    Protected Shared Function Scalar(ByVal strSQL As String) As Object
        Using cnn As New SqlConnection(ConfigurationManager.AppSettings("ConnectSQLString"))
            cnn.Open()
            Return New SqlCommand(strSQL, cnn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>A one-line purchase (property 1, 2 or 4) of qty at unitPrice.</summary>
    Protected Shared Sub AddPurchase(ByVal id As String, ByVal dt As String, ByVal prop As String, ByVal product As String, ByVal qty As Decimal, ByVal unitPrice As Decimal)
        ' Invariant culture makes decimal values such as 2.5 print with a period on any machine;
        ' the master row must be written before its detail row.
        Exec(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO PurchaseMaster(PurchaseID, PurchaseDate, PurchaseProperty) VALUES ('{0}', '{1}', '{2}')", id, dt, prop))
        ' Each purchase gets one detail line, SEQ 1, whose amount is qty × unitPrice, e.g. 4 × 2.5
        ' = 10.
        Exec(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO PurchaseDetail(PurchaseID, SEQ, ProductID, PurchaseQuantity, PurchaseUnitPrice, PurchaseAmount) VALUES ('{0}', 1, '{1}', {2}, {3}, {4})", id, product, qty, unitPrice, qty * unitPrice))
    End Sub

    ''' <summary>A one-line sale (property 1) or sales return (2).</summary>
    Protected Shared Sub AddDelivery(ByVal id As String, ByVal dt As String, ByVal prop As String, ByVal product As String, ByVal qty As Decimal)
        Exec(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO DeliveryMaster(DeliveryID, DeliveryDate, DeliveryProperty) VALUES ('{0}', '{1}', '{2}')", id, dt, prop))
        ' A delivery line records only a quantity and no price.
        Exec(String.Format(Globalization.CultureInfo.InvariantCulture, "INSERT INTO DeliveryDetail(DeliveryID, SEQ, ProductID, SalesQuantity) VALUES ('{0}', 1, '{1}', {2})", id, product, qty))
    End Sub
End Class

<TestFixture>
Public Class PurchaseOrderTests
    Inherits MidaToTestBase

    <Test>
    Public Sub SavesPurchaseWithTwoLinesAndReadsItBack()
        Exec("INSERT INTO Product(ProductID, ProductName, Unit) VALUES ('PO-A', N'螺絲', N'盒'), ('PO-B', N'螺帽', N'包')")
        Dim po As New PurchaseOrder
        ' This PurchaseOrder has no BegID or EndID set, and the data set is used here for its
        ' table shapes; the new master and line rows are added to them.
        Dim ds As DataSet = po.CreateDataSet()
        ' The number is the date as yyyyMMdd plus a two-digit running number that follows the
        ' day's highest, so a day with no purchases gets 2030010501.
        Dim strID As String = po.AddPurchaseID("2030/01/05")
        Dim m As DataRow = ds.Tables("PurchaseMaster").NewRow()
        m("PurchaseID") = strID : m("PurchaseDate") = "2030/01/05" : m("PurchaseProperty") = "1" : m("TaxType") = "1"
        ' These totals are entered by hand to match the lines: 100 + 200 = 300, 5% tax is 15, and
        ' 300 + 15 = 315.
        m("SubTotal") = 300 : m("ValueAddTax") = 15 : m("Amount") = 315 : m("AccountPayable") = 315 : m("Paid") = 0 : m("InvoiceDate") = ""
        ds.Tables("PurchaseMaster").Rows.Add(m)
        For i As Integer = 1 To 2
            Dim d As DataRow = ds.Tables("PurchaseDetail").NewRow()
            d("PurchaseID") = strID : d("SEQ") = i : d("ProductID") = IIf(i = 1, "PO-A", "PO-B")
            ' Line i has quantity 10 × i at a price of 10, giving amounts of 100 and 200.
            d("PurchaseQuantity") = 10 * i : d("PurchaseUnitPrice") = 10 : d("DiscountRate") = 10 : d("PurchaseAmount") = 100 * i
            ds.Tables("PurchaseDetail").Rows.Add(d)
        Next
        ' GetMessage(True) becomes the failure text, so a refused save shows its reason.
        Assert.IsTrue(po.UpdateData(ds), po.GetMessage(True))

        Dim po2 As New PurchaseOrder
        ' Setting the range to a single number makes the second object read back only this
        ' purchase.
        po2.BegID = strID : po2.EndID = strID
        Dim ds2 As DataSet = po2.CreateDataSet()
        Assert.AreEqual(1, ds2.Tables("PurchaseMaster").Rows.Count)
        Assert.AreEqual("2030/01/05", ds2.Tables("PurchaseMaster").Rows(0)("PurchaseDate"))
        ' "PurchaseOrder" is the relation from a master row to its detail rows; the detail rows
        ' also carry ProductName from Product.
        Dim lines() As DataRow = ds2.Tables("PurchaseMaster").Rows(0).GetChildRows("PurchaseOrder")
        Assert.AreEqual(2, lines.Length)
        Assert.AreEqual("螺帽", lines(1)("ProductName"))
        Assert.AreEqual(200D, CDec(lines(1)("PurchaseAmount")))
        ' CheckPurchaseID is expected to return False for a number that is already in use.
        Assert.IsFalse(po2.CheckPurchaseID(strID))
    End Sub

    <Test>
    Public Sub NextNumberFollowsTheLastOfTheDay()
        AddPurchase("2030011001", "2030/01/10", "1", "PO-X", 1, 1)
        ' The second purchase has property 4, and the next number is still 03, so numbering covers
        ' every property of the day.
        AddPurchase("2030011002", "2030/01/10", "4", "PO-X", 1, 1)
        Assert.AreEqual("2030011003", New PurchaseOrder().AddPurchaseID("2030/01/10"))
    End Sub
End Class

<TestFixture>
Public Class DeliveryOrderTests
    Inherits MidaToTestBase

    <Test>
    Public Sub NextNumberFollowsTheLastOfTheDay()
        ' A single delivery numbered 07 yields 08, so the next number follows the highest of the
        ' day rather than the count of documents.
        AddDelivery("2030011107", "2030/01/11", "1", "PO-X", 1)
        Assert.AreEqual("2030011108", New DeliveryOrder().AddDeliveryID("2030/01/11"))
    End Sub
End Class

<TestFixture>
Public Class AdjustOrderTests
    Inherits MidaToTestBase

    <Test>
    Public Sub CountDifferencesArePostedAsStockCountSlip()
        AddPurchase("2030020101", "2030/02/01", "1", "ADJ-A", 10, 5)
        AddPurchase("2030020102", "2030/02/01", "1", "ADJ-B", 4, 2.5D)
        AddDelivery("2030020201", "2030/02/02", "1", "ADJ-A", 3)
        Dim ao As New AdjustOrder
        Dim strNo As String = ao.AddAdjustNo("2030/02/10")
        ' The master must exist before InsertAdjustData fills its lines for the product range and
        ' end date set below.
        Assert.IsTrue(ao.InsertAdjustMaster(strNo, "2030/02/10"))
        ao.BegProductID = "ADJ-A" : ao.EndProductID = "ADJ-B" : ao.EndDate = "2030/02/10"
        Assert.IsTrue(ao.InsertAdjustData(strNo))

        ao.BegID = strNo : ao.EndID = strNo
        Dim ds As DataSet = ao.CreateDataSet()
        Dim lines() As DataRow = ds.Tables("AdjustMaster").Rows(0).GetChildRows("AdjustOrder")
        Assert.AreEqual(7D, CDec(lines(0)("FinalQTY")))
        Assert.AreEqual(4D, CDec(lines(1)("FinalQTY")))
        ' The counts differ by 5 − 7 = −2 for ADJ-A and 4 − 4 = 0 for ADJ-B.
        lines(0)("AdjustQTY") = 5 : lines(1)("AdjustQTY") = 4
        Assert.IsTrue(ao.UpdateData(ds), ao.GetMessage(True))

        Dim strIssue As String = ""
        ' An empty return means success, and the number of the posted purchase comes back through
        ' strIssue; its single line, with quantity −2, shows that only nonzero differences are
        ' posted.
        Assert.AreEqual("", ao.InsertInventory(strNo, strIssue))
        Assert.AreEqual("4", Scalar("SELECT PurchaseProperty FROM PurchaseMaster WHERE PurchaseID = '" & strIssue & "'"))
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM PurchaseDetail WHERE PurchaseID = '" & strIssue & "'")))
        Assert.AreEqual(-2D, CDec(Scalar("SELECT PurchaseQuantity FROM PurchaseDetail WHERE PurchaseID = '" & strIssue & "' AND ProductID = 'ADJ-A'")))
    End Sub
End Class

<TestFixture>
Public Class ProductTests
    Inherits MidaToTestBase

    <Test>
    Public Sub UpdateLastQTYRecomputesStockFromDocuments()
        ' The starting Quantity of 99 must be replaced, not added to, by UpdateLastQTY.
        Exec("INSERT INTO Product(ProductID, ProductName, Quantity) VALUES ('QTY-1', N'測試', 99)")
        AddPurchase("2030030101", "2030/03/01", "1", "QTY-1", 20, 1)
        AddPurchase("2030030102", "2030/03/01", "2", "QTY-1", 5, 1)
        ' A property-4 purchase is added with its sign, so −1 lowers the stock.
        AddPurchase("2030030103", "2030/03/01", "4", "QTY-1", -1, 1)
        AddDelivery("2030030101", "2030/03/01", "1", "QTY-1", 8)
        AddDelivery("2030030102", "2030/03/01", "2", "QTY-1", 2)
        Assert.IsTrue(New Product().UpdateLastQTY())
        ' 20 bought - 5 returned - 1 short in the count - 8 sold + 2 returned by customers
        Assert.AreEqual(8D, CDec(Scalar("SELECT Quantity FROM Product WHERE ProductID = 'QTY-1'")))
    End Sub
End Class
