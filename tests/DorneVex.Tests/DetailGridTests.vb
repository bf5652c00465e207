Imports System.ComponentModel
Imports System.Reflection
Imports NUnit.Framework

''' <summary>
''' The detail grids of the document screens under Mono, as MainForm opens them and a user types
''' into them. Supplier DG01, customer DG01 and products DG-A, DG-B are this fixture's; so are its
''' documents, dated 2035: purchase 2035010101 of DG-A then DG-B, and a sale, a quotation, a
''' payment and a receipt with one line each.
''' </summary>
<TestFixture>
Public Class DetailGridTests
    Inherits MidaToTestBase

    Private main As jalroNex.DorneVex.MainForm

    <OneTimeSetUp>
    Public Sub AddBaseData()
        Exec("INSERT INTO Supplier(SupplierID, SupplierAttribName, LastPurchaseDate) VALUES ('DG01', N'格線廠商', '1911/1/1')")
        Exec("INSERT INTO Customer(CustomerID, CustomerAttribName, LastDeliveryDate) VALUES ('DG01', N'格線客戶', '1911/1/1')")
        Exec("INSERT INTO Product(ProductID, ProductName, Unit, Price) VALUES ('DG-A', N'電扇', N'台', 100), ('DG-B', N'冰箱', N'箱', 250)")
        Exec("INSERT INTO PurchaseMaster(PurchaseID, PurchaseDate, SupplierID, PurchaseProperty, TaxType) VALUES ('2035010101', '2035/01/01', 'DG01', '1', '1')")
        Exec("INSERT INTO PurchaseDetail(PurchaseID, SEQ, ProductID, PurchaseQuantity, PurchaseUnitPrice, PurchaseAmount) VALUES ('2035010101', 1, 'DG-A', 10, 100, 1000), ('2035010101', 2, 'DG-B', 1, 250, 250)")
        AddDelivery("2035010101", "2035/01/01", "1", "DG-A", 1)
        Exec("INSERT INTO QuotationMaster(QuotationNo, QuotationDate, CustomerID) VALUES ('Q35010101', '2035/01/01', 'DG01')")
        Exec("INSERT INTO QuotationDetail(QuotationNo, SEQ, ProductID, Price, QTY) VALUES ('Q35010101', 1, 'DG-A', 100, 1)")
        Exec("INSERT INTO AccountPayableMaster(PaymentID, PayDate, SupplierID, PrepaidType) VALUES ('2035010101', '2035/01/01', 'DG01', '0')")
        Exec("INSERT INTO AccountPayableDetail(PaymentID, PurchaseID, Balance) VALUES ('2035010101', '2035010101', 100)")
        Exec("INSERT INTO AccountReceivableMaster(ReceiveID, ReceiveDate, CustomerID, ReceiveType) VALUES ('2035010101', '2035/01/01', 'DG01', '0')")
        Exec("INSERT INTO AccountReceivableDetail(ReceiveID, DeliveryID, Balance) VALUES ('2035010101', '2035010101', 100)")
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

    Private Function Open(ByVal code As String) As Form
        Return OpenMenu(main, code)
    End Function

    ''' <summary>A new purchase of supplier DG01 on the date typed, its number made from the date.</summary>
    Private Shared Sub NewPurchase(ByVal frm As Form, ByVal dt As String)
        Handle(frm, "bnAdd_Click")
        For Each box As String() In {New String() {"txPurchaseDate", dt}, New String() {"txSupplierID", "DG01"}}
            Dim ctl As Control = CType(Member(frm, box(0)), Control)
            ctl.Text = box(1)
            AnswerMessages(Sub() GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {New CancelEventArgs}))
        Next
    End Sub

    ''' <summary>
    ''' Enters the grid, types text into its current cell and presses Tab; the key goes to the cell
    ''' editor as Mono delivers it, a key-down and then its character.
    ''' </summary>
    Private Shared Sub TypeIntoGrid(ByVal grid As DataGrid, ByVal text As String)
        GetType(Control).GetMethod("OnEnter", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, New Object() {EventArgs.Empty})
        Dim editor As TextBox = CType(grid.TableStyles(0).GridColumnStyles(grid.CurrentCell.ColumnNumber), DataGridTextBoxColumn).TextBox
        editor.Text = text
        For Each msg As Integer In {&H100, &H102}
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(editor, New Object() {Message.Create(editor.Handle, msg, New IntPtr(Keys.Tab), IntPtr.Zero)})
        Next
    End Sub

    ' DL110, DL100, AP110, AR110: after 載入 the grid still has its columns to show the lines in.
    <Test>
    Public Sub LoadedDocumentsKeepTheirGridColumns()
        For Each code As String In {"DL110 銷貨單維護", "DL100 報價單維護", "AP110 付款沖帳維護", "AR110 收款沖帳維護"}
            Dim frm As Form = Open(code)
            Handle(frm, "bnLoad_Click")
            Dim grid As DataGrid = CType(Member(frm, If(code.StartsWith("A"), "gdDetail", "DataGrid1")), DataGrid)
            Assert.Greater(grid.TableStyles(0).GridColumnStyles.Count, 0, code)
            frm.Close()
        Next
    End Sub

    ' PR110: the first value typed into the empty grid of a new purchase makes its first line.
    <Test>
    Public Sub FirstValueTypedIntoNewPurchaseStays()
        Dim frm As Form = Open("PR110 進貨單維護")
        NewPurchase(frm, "2035/02/01")
        Dim grid As DataGrid = CType(Member(frm, "DataGrid1"), DataGrid)
        TypeIntoGrid(grid, "DG-A")
        Assert.AreEqual("DG-A", grid(0, 0))
        Handle(frm, "bnCancel_Click")
        frm.Close()
    End Sub

    ' PR110: a purchase typed and saved, then a new one copying purchase 2035010101 through the copy
    ' button's CopyBill: the copy holds DG-A and DG-B as the source does.
    <Test>
    Public Sub CopiedPurchaseHoldsTheSourceProducts()
        Dim frm As Form = Open("PR110 進貨單維護")
        NewPurchase(frm, "2035/03/01")
        TypeIntoGrid(CType(Member(frm, "DataGrid1"), DataGrid), "DG-B")
        Handle(frm, "bnUpdate_Click")
        NewPurchase(frm, "2035/03/01")
        frm.GetType().GetMethod("CopyBill", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {"2035010101"})
        Handle(frm, "bnUpdate_Click")
        Assert.AreEqual("DG-A", Scalar("SELECT ProductID FROM PurchaseDetail WHERE PurchaseID = '2035030102' And SEQ = 1"))
        Assert.AreEqual("DG-B", Scalar("SELECT ProductID FROM PurchaseDetail WHERE PurchaseID = '2035030102' And SEQ = 2"))
        frm.Close()
    End Sub

End Class
