Imports System.ComponentModel
Imports System.Reflection
Imports NUnit.Framework

''' <summary>
''' The purchasing jobs PR110-PR250 as MainForm opens them, driven through their own controls and
''' handlers. Supplier PJ01 and products PJ-A, PJ-B are this fixture's; it enters purchases in 2033
''' and reports on two it writes for 2031/11.
''' </summary>
<TestFixture>
Public Class PurchaseJobsTests
    Inherits MidaToTestBase

    Private main As jalroNex.DorneVex.MainForm

    <OneTimeSetUp>
    Public Sub AddBaseData()
        Exec("DELETE FROM PurchaseDetail WHERE ProductID LIKE 'PJ-%'")
        Exec("DELETE FROM PurchaseMaster WHERE SupplierID = 'PJ01'")
        Exec("DELETE FROM Supplier WHERE SupplierID = 'PJ01'")
        Exec("DELETE FROM Product WHERE ProductID LIKE 'PJ-%'")
        Exec("INSERT INTO Supplier(SupplierID, SupplierAttribName, LastPurchaseDate) VALUES ('PJ01', N'測試廠商', '1911/1/1')")
        Exec("INSERT INTO Product(ProductID, ProductName, Unit, Price) VALUES ('PJ-A', N'電扇', N'台', 1000), ('PJ-B', N'冰箱', N'台', 15000)")
        ' For the reports: in 2031/11 a purchase of 4 PJ-A for 400 (+20 tax) and a return of 1 PJ-B for 500.
        Exec("INSERT INTO PurchaseMaster(PurchaseID, PurchaseDate, SupplierID, PurchaseProperty, TaxType, SubTotal, ValueAddTax, Amount, InvoiceDate) VALUES ('2031110101', '2031/11/01', 'PJ01', '1', '1', 400, 20, 420, '2031/11/01'), ('2031110201', '2031/11/02', 'PJ01', '2', '1', 500, 25, 525, '2031/11/02')")
        Exec("INSERT INTO PurchaseDetail(PurchaseID, SEQ, ProductID, PurchaseQuantity, PurchaseUnitPrice, PurchaseAmount) VALUES ('2031110101', 1, 'PJ-A', 4, 100, 400), ('2031110201', 1, 'PJ-B', 1, 500, 500)")
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
    End Sub

    <SetUp>
    Public Sub OpenMain()
        ' The program starts in its own folder, where its Resources folder is.
        Environment.CurrentDirectory = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "jalroNexDorneVex")
        main = New jalroNex.DorneVex.MainForm
        main.Show()
    End Sub

    <TearDown>
    Public Sub CloseMain()
        main.Dispose()
    End Sub

    ''' <summary>Double-clicks the menu node of a code and returns the screen it opened.</summary>
    Private Function Open(Of T As Form)(ByVal code As String) As T
        OpenMenu(main, code)
        Return main.MdiChildren.OfType(Of T)().First()
    End Function

    ''' <summary>Types text into a box of the form and leaves it (its Validating handlers run).</summary>
    Private Shared Function Type(ByVal frm As Form, ByVal box As String, ByVal text As String) As List(Of String)
        Dim ctl As Control = CType(Member(frm, box), Control)
        ctl.Text = text
        Dim onValidating As MethodInfo = GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return AnswerMessages(Sub() onValidating.Invoke(ctl, New Object() {New CancelEventArgs}))
    End Function

    ''' <summary>A new purchase of the date typed, with its supplier; returns its number.</summary>
    Private Shared Function NewPurchase(ByVal frm As Form, ByVal dt As String, ByVal kind As String) As String
        Handle(frm, "bnAdd_Click")
        Type(frm, "txPurchaseDate", dt)
        Type(frm, "txPurchaseProperty", kind)
        Type(frm, "txSupplierID", "PJ01")
        Return CType(Member(frm, "txPurchaseID"), TextBox).Text
    End Function

    ''' <summary>A grid line as typed: the product, then quantity, price and discount.</summary>
    Private Shared Sub AddLine(ByVal frm As Form, ByVal product As String, ByVal qty As Decimal, ByVal price As Decimal, ByVal rate As Decimal)
        Dim bm As BindingManagerBase = CType(Member(frm, "bmDetail"), BindingManagerBase)
        bm.AddNew()
        Dim line As DataRowView = CType(bm.Current, DataRowView)
        line("ProductID") = product : line("PurchaseQuantity") = qty
        line("DiscountRate") = rate : line("PurchaseUnitPrice") = price
        bm.EndCurrentEdit()
    End Sub

    Private Shared Function Save(ByVal frm As Form) As List(Of String)
        Return Handle(frm, "bnUpdate_Click")
    End Function

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Runs an action that opens report windows: each one's viewer tables are added to tables and
    ''' it is closed; a message box gets its button named answer pressed, or is closed. Returns the
    ''' titles and texts of the windows seen.
    ''' </summary>
    Private Shared Function Run(ByVal action As Action, ByVal answer As String, ByVal tables As List(Of DataTable), Optional ByVal fill As Action(Of Form) = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) Not before.Contains(x) AndAlso x.Visible)
                                   If f Is Nothing Then Exit Sub
                                   before.Add(f)
                                   shown.Add(f.Text & " " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                   tables.AddRange(AllControls(f).OfType(Of DataGridView)().Select(Function(g) CType(g.DataSource, DataTable)))
                                   If fill IsNot Nothing Then fill(f) : Exit Sub
                                   Dim b As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(x) x.Text = answer)
                                   If b IsNot Nothing Then b.PerformClick() Else f.Close()
                               End Sub
        timer.Start()
        Try
            action()
            ' Report windows opened without ShowDialog are waited for, up to 8 seconds.
            Dim until As Date = Now.AddSeconds(8)
            Do While Now < until AndAlso (shown.Count = 0 OrElse Application.OpenForms.Cast(Of Form)().Any(Function(x) Not before.Contains(x) AndAlso x.Visible))
                Application.DoEvents()
            Loop
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return shown
    End Function

    ' PR110: a purchase of two lines picked by code gets its number from the date; the totals and
    ' 5% tax are worked out as the lines are typed; it is saved, found again through the query,
    ' and the supplier's and products' last purchase dates and stock follow.
    <Test>
    Public Sub PR110EntersPurchaseWithTaxAndFindsItAgain()
        Dim frm As SBPWin.frmPurchaseOrder = Open(Of SBPWin.frmPurchaseOrder)("PR110 進貨單維護")
        Dim strID As String = NewPurchase(frm, "2033/07/05", "1")
        Assert.AreEqual("2033070501", strID)
        Assert.AreEqual("測試廠商", CType(Member(frm, "lblSupplierName"), Label).Text)
        AddLine(frm, "PJ-A", 3, 1000, 10)
        AddLine(frm, "PJ-B", 2, 2500, 8)
        Assert.AreEqual("7,000.00", CType(Member(frm, "txSubTotal"), TextBox).Text)
        Assert.AreEqual("350.00", CType(Member(frm, "txValueAddTax"), TextBox).Text)
        Assert.AreEqual("7,350.00", CType(Member(frm, "txAmount"), TextBox).Text)
        Save(frm)

        Assert.AreEqual(7350D, Scalar("SELECT Amount FROM PurchaseMaster WHERE PurchaseID = '2033070501'"))
        Assert.AreEqual(4000D, Scalar("SELECT PurchaseAmount FROM PurchaseDetail WHERE PurchaseID = '2033070501' And SEQ = 2"))
        Assert.AreEqual("2033/07/05", Scalar("SELECT CONVERT(varchar, LastPurchaseDate, 111) FROM Supplier WHERE SupplierID = 'PJ01'"))
        Assert.AreEqual("2033/07/05", Scalar("SELECT CONVERT(varchar, LastPurchaseDate, 111) FROM Product WHERE ProductID = 'PJ-B'"))
        Assert.AreEqual(7D, Scalar("SELECT Quantity FROM Product WHERE ProductID = 'PJ-A'"), "4 bought in 2031 and 3 now")

        Dim lookup As MethodInfo = GetType(WINBase.SingleFormBase).GetMethod("bnLookup_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        Run(Sub() lookup.Invoke(frm, New Object() {frm, EventArgs.Empty}), "", New List(Of DataTable), Sub(q)
                                                                                  CType(Member(q, "txBegPurchaseID"), TextBox).Text = strID
                                                                                  CType(Member(q, "txEndPurchaseID"), TextBox).Text = strID
                                                                                  q.DialogResult = DialogResult.OK
                                                                              End Sub)
        Assert.AreEqual(strID, CType(Member(frm, "txPurchaseID"), TextBox).Text)
        Assert.AreEqual(2, CType(Member(frm, "bmDetail"), BindingManagerBase).Count)
        Assert.AreEqual("7350", CType(Member(frm, "txAmount"), TextBox).Text)
        frm.Close()
    End Sub

    ' PR110 rules: the next number of the same date; tax only for tax type 1; copying an earlier
    ' purchase appends its lines; a line with no product and a number in use are refused; a return
    ' takes stock off; a purchase is changed and deleted.
    <Test>
    Public Sub PR110NumbersTaxCopyReturnChangeDelete()
        Dim frm As SBPWin.frmPurchaseOrder = Open(Of SBPWin.frmPurchaseOrder)("PR110 進貨單維護")
        Dim first As String = NewPurchase(frm, "2033/08/01", "1")
        AddLine(frm, "PJ-B", 2, 250, 10)
        Save(frm)
        Assert.AreEqual("2033080102", NewPurchase(frm, "2033/08/01", "1"))
        frm.GetType().GetMethod("CopyBill", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {first})
        Assert.AreEqual("525.00", CType(Member(frm, "txAmount"), TextBox).Text)
        Type(frm, "txTaxType", "2")
        Assert.AreEqual("0.00", CType(Member(frm, "txValueAddTax"), TextBox).Text)
        AddLine(frm, "", 1, 100, 10)
        Assert.That(Save(frm), Has.Some.Contains("編輯錯誤"), "a line with no product is refused")
        CType(Member(frm, "bmDetail"), BindingManagerBase).RemoveAt(1)
        Save(frm)
        Assert.AreEqual(500D, Scalar("SELECT Amount FROM PurchaseMaster WHERE PurchaseID = '2033080102'"))

        Dim stock As Decimal = CDec(Scalar("SELECT Quantity FROM Product WHERE ProductID = 'PJ-B'"))
        NewPurchase(frm, "2033/08/02", "2")
        AddLine(frm, "PJ-B", 1, 250, 10)
        Save(frm)
        Assert.AreEqual(stock - 1, Scalar("SELECT Quantity FROM Product WHERE ProductID = 'PJ-B'"), "a return takes stock off")

        Handle(frm, "bnEdit_Click")
        CType(CType(Member(frm, "bmDetail"), BindingManagerBase).Current, DataRowView)("PurchaseQuantity") = 2
        Save(frm)
        Assert.AreEqual(stock - 2, Scalar("SELECT Quantity FROM Product WHERE ProductID = 'PJ-B'"))
        Dim delete As MethodInfo = GetType(WINBase.SingleFormBase).GetMethod("bnDelete_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        Run(Sub() delete.Invoke(frm, New Object() {frm, EventArgs.Empty}), "Yes", New List(Of DataTable))
        Assert.AreEqual(0, Scalar("SELECT COUNT(*) FROM PurchaseMaster WHERE PurchaseID = '2033080201'"))
        Assert.AreEqual(stock, Scalar("SELECT Quantity FROM Product WHERE ProductID = 'PJ-B'"))

        Handle(frm, "bnAdd_Click")
        Assert.AreEqual(1, Type(frm, "txPurchaseID", first).Count, "a number in use is refused")
        Assert.AreEqual("", CType(Member(frm, "txPurchaseID"), TextBox).Text)
        Handle(frm, "bnCancel_Click")
        frm.Close()
    End Sub

    ''' <summary>Opens a report dialog from the menu, sets the dates of 2031/11, presses OK and returns what the viewer showed.</summary>
    Private Function Report(ByVal code As String, ByVal answer As String, ByVal shown As List(Of String), Optional ByVal setup As Action(Of Form) = Nothing) As List(Of DataTable)
        Dim dlg As Form = Open(Of Form)(code)
        dlg = main.MdiChildren.Last()
        For Each c As Control In AllControls(dlg)
            If c.Name = "txBegDate" Then c.Text = "2031/11/01"
            If c.Name = "txEndDate" Then c.Text = "2031/11/30"
        Next
        If setup IsNot Nothing Then setup(dlg)
        Dim tables As New List(Of DataTable)
        Dim ok As MethodInfo = GetType(WINBase.PrintFormBase).GetMethod("bnOK_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
        shown.AddRange(Run(Sub() ok.Invoke(dlg, New Object() {dlg, EventArgs.Empty}), answer, tables))
        dlg.Close()
        Return tables
    End Function

    Private Shared Function Rows(ByVal tables As List(Of DataTable), ByVal filter As String) As DataRow()
        Return tables.SelectMany(Function(t) t.Select(filter)).ToArray()
    End Function

    ' PR200: the purchases of the range in the viewer; printing straight to the printer, with no
    ' printer here, ends in the report's error message.
    <Test>
    Public Sub PR200PrintsPurchasesToViewerAndPrinter()
        Dim shown As New List(Of String)
        Dim tables As List(Of DataTable) = Report("PR200 進貨單列印", "No", shown)
        Assert.AreEqual(420D, Rows(tables, "PurchaseID = '2031110101'")(0)("Amount"))
        Assert.AreEqual(1, Rows(tables, "PurchaseID = '2031110201' And ProductID = 'PJ-B'").Length)
        shown.Clear()
        Report("PR200 進貨單列印", "Yes", shown)
        Assert.That(shown, Has.Some.Contains("報表準備錯誤"))
    End Sub

    ' PR210 進貨簿 and PR250 進貨日報表: one row a line of the range, the return with its property.
    <Test>
    Public Sub PR210AndPR250ListTheLinesOfTheRange()
        For Each code As String In {"PR210 進貨簿", "PR250 進貨日報表"}
            Dim tables As List(Of DataTable) = Report(code, "No", New List(Of String))
            Assert.AreEqual(400D, Rows(tables, "PurchaseID = '2031110101'")(0)("PurchaseAmount"), code)
            Assert.AreEqual("2", Rows(tables, "PurchaseID = '2031110201'")(0)("PurchaseProperty"), code)
        Next
    End Sub

    ' PR220 by supplier and by product, PR230 supplier ranking (returns count against), PR240 the year.
    <Test>
    Public Sub PR220ToPR240SumTheRange()
        For Each kind As Integer In {0, 1}
            Dim tables As List(Of DataTable) = Report("PR220 進貨統計表", "No", New List(Of String), Sub(d) CType(Member(d, "cboReportType"), ComboBox).SelectedIndex = kind)
            Assert.AreEqual(400D, Rows(tables, "ProductID = 'PJ-A'")(0)("PAAmount"))
            Assert.AreEqual(-500D, Rows(tables, "ProductID = 'PJ-B'")(0)("PRAmount"))
        Next
        Dim rank As List(Of DataTable) = Report("PR230 廠商進貨排行榜", "No", New List(Of String))
        Assert.AreEqual(-100D, Rows(rank, "SupplierID = 'PJ01'")(0)("PurchaseAmount"))
        Dim year As List(Of DataTable) = Report("PR240 進貨年統計表", "No", New List(Of String), Sub(d) CType(Member(d, "cbYEAR"), ComboBox).SelectedItem = 2031)
        Assert.AreEqual(420D, Rows(year, "PurchaseID = '2031110101'")(0)("Amount"))
        Assert.IsEmpty(Rows(year, "PurchaseDate < #2031-01-01# Or PurchaseDate > #2031-12-31#"))
    End Sub

End Class
