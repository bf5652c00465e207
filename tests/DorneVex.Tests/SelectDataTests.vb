Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports NUnit.Framework
Imports WINBase

''' <summary>
''' WINBase.frmSelectData as the lookup buttons use it: the kind is the calling control's name
''' without its prefix, the list comes from SelectData, and a pick hands back DataID and DataName.
''' </summary>
<TestFixture>
Public Class SelectDataTests

    ''' <summary>
    ''' One key serves the customer, supplier, product and bank rows; the module row uses TZ because
    ''' its key column is ModuleID.
    ''' </summary>
    Private Const ID As String = "TSD001"

    <OneTimeSetUp>
    Public Sub InsertRows()
        ' Leftovers from an aborted run are removed first, so the inserts do not collide with
        ' existing keys.
        RemoveRows()
        ' @p2 is bound twice, so InvoiceAddress equals CustomerAddress; the delivery-address list
        ' then holds two distinct addresses, not three.
        Exec("INSERT INTO Customer (CustomerID, CustomerAttribName, CustomerAddress, DeliveryAddress, InvoiceAddress) VALUES (@p0, @p1, @p2, @p3, @p2)", ID, "選單客戶", "台北市一路1號", "台北市二路2號")
        Exec("INSERT INTO Supplier (SupplierID, SupplierAttribName) VALUES (@p0, @p1)", ID, "選單廠商")
        ' HProductID and HItemSpec hand back TSDH01 as the ID and the spec as the name, not the
        ' product row's ID.
        Exec("INSERT INTO Product (ProductID, ProductName, HProductID, HItemSpec) VALUES (@p0, @p1, @p2, @p3)", ID, "選單產品", "TSDH01", "紅色")
        Exec("INSERT INTO Modules (ModuleID, ModuleName) VALUES (@p0, @p1)", "TZ", "選單模組")
        Exec("INSERT INTO Bank (BankID, BankAttribName) VALUES (@p0, @p1)", ID, "選單銀行")
    End Sub

    <OneTimeTearDown>
    Public Sub RemoveRows()
        ' The key column is the table name plus "ID", so Customer gives CustomerID; Modules is
        ' left out because its key is TZ, not ID.
        For Each table As String In New String() {"Customer", "Supplier", "Product", "Bank"}
            Exec("DELETE FROM " & table & " WHERE " & table & "ID = @p0", ID)
        Next
        Exec("DELETE FROM Modules WHERE ModuleID = @p0", "TZ")
    End Sub

    Private Shared Sub Exec(ByVal sql As String, ByVal ParamArray values() As String)
        Using cn As New SqlConnection(New SBPDAL.DataObject().ConnectionString)
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.Add("@p" & i, SqlDbType.NVarChar, 60).Value = values(i)
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Opens the popup as a caller does; Show runs its Load, which fills the list.</summary>
    Private Shared Function Open(ByVal kind As String, Optional ByVal oriDataID As String = "") As frmSelectData
        ' The kind is passed exactly as a caller passes its control name; the form works out the
        ' list from it.
        Dim frm As New frmSelectData(0, 0, kind)
        frm.OriDataID = oriDataID
        ' Show runs Load, which fills the grid; without it the list would be empty.
        frm.Show()
        Return frm
    End Function

    Private Shared Function List(ByVal frm As frmSelectData) As DataTable
        ' The grid is found by name among the form's top-level controls, and its DataSource is the
        ' DataTable that Load filled.
        Return CType(CType(frm.Controls("dgvData"), DataGridView).DataSource, DataTable)
    End Function

    ''' <summary>Selects the row whose first column is id and presses OK.</summary>
    Private Shared Sub Pick(ByVal frm As frmSelectData, ByVal id As String)
        Dim rows As DataTable = List(frm)
        For i As Integer = 0 To rows.Rows.Count - 1
            ' Setting the binding position moves the grid's current row; if no first column
            ' matches, the current row stays where it was.
            If rows.Rows(i)(0).ToString.Trim = id Then frm.BindingContext(rows).Position = i
        Next
        ' PerformClick runs the same handler as a click on OK, which copies the current row into
        ' DataID and DataName.
        CType(frm.Controls("bnOK"), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The Beg and End forms and the _QTY and 2 suffixes must resolve to the same list and hand
    ''' back the same ID and name as the plain kind.
    ''' </summary>
    <TestCase("CustomerID", "TSD001", "選單客戶")>
    <TestCase("BegCustomerID", "TSD001", "選單客戶")>
    <TestCase("EndCustomerID", "TSD001", "選單客戶")>
    <TestCase("CustomerName", "TSD001", "選單客戶")>
    <TestCase("SupplierID", "TSD001", "選單廠商")>
    <TestCase("BegSupplierID", "TSD001", "選單廠商")>
    <TestCase("SupplierName", "TSD001", "選單廠商")>
    <TestCase("ProductID", "TSD001", "選單產品")>
    <TestCase("EndProductID", "TSD001", "選單產品")>
    <TestCase("ProductID_QTY", "TSD001", "選單產品")>
    <TestCase("HProductID", "TSDH01", "紅色")>
    <TestCase("HItemSpec", "TSDH01", "紅色")>
    <TestCase("Modules", "TZ", "選單模組")>
    <TestCase("ModuleID", "TZ", "選單模組")>
    <TestCase("BegModuleID", "TZ", "選單模組")>
    <TestCase("BankID", "TSD001", "選單銀行")>
    <TestCase("BankID2", "TSD001", "選單銀行")>
    Public Sub EachKindListsItsRowsAndHandsBackThePick(ByVal kind As String, ByVal id As String, ByVal name As String)
        Using frm As frmSelectData = Open(kind)
            Pick(frm, id)
            Assert.AreEqual(DialogResult.OK, frm.DialogResult)
            Assert.AreEqual(id, frm.DataID)
            Assert.AreEqual(name, frm.DataName)
        End Using
    End Sub

    <Test>
    Public Sub OriDataIDIsShownSelected()
        ' With OriDataID set the row starts out selected, so OK without a pick returns it.
        Using frm As frmSelectData = Open("SupplierID", "TSD001")
            CType(frm.Controls("bnOK"), Button).PerformClick()
            Assert.AreEqual("TSD001", frm.DataID)
        End Using
    End Sub

    <Test>
    Public Sub DeliveryAddressListsTheCustomersAddressesOnce()
        ' For this kind OriDataID is a customer ID, and the list holds that customer's addresses;
        ' duplicate addresses are listed once.
        Using frm As frmSelectData = Open("DeliveryAddress", "TSD001")
            Assert.AreEqual(2, List(frm).Rows.Count)
            Pick(frm, "台北市一路1號")
            ' The first column here is the address itself, so DataID hands back the address text.
            Assert.AreEqual("台北市一路1號", frm.DataID)
        End Using
    End Sub

    ''' <summary>
    ''' An unknown customer and an unknown kind both give an empty list, and OK then leaves DataID
    ''' empty.
    ''' </summary>
    <TestCase("DeliveryAddress", "TSD999")>
    <TestCase("NoSuchKind", "")>
    Public Sub AnEmptyListPicksNothing(ByVal kind As String, ByVal oriDataID As String)
        Using frm As frmSelectData = Open(kind, oriDataID)
            Assert.AreEqual(0, List(frm).Rows.Count)
            CType(frm.Controls("bnOK"), Button).PerformClick()
            Assert.AreEqual("", frm.DataID)
        End Using
    End Sub

    <Test>
    Public Sub CancelPicksNothing()
        Using frm As frmSelectData = Open("CustomerID", "TSD001")
            ' Cancel leaves DataID empty even though the OriDataID row was shown selected.
            CType(frm.Controls("bnCancel"), Button).PerformClick()
            Assert.AreEqual("", frm.DataID)
        End Using
    End Sub
End Class
