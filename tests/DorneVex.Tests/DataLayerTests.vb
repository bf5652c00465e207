Imports System.Data.SqlClient
Imports NUnit.Framework
Imports MidaTo
Imports SBPIDAL

''' <summary>
''' The DALBase rules the maintenance forms rest on, checked through MidaTo.Customer as
''' SingleFormBase drives it: a form saves through IDAL.UpdateData and shows GetMessage when
''' that fails.
''' </summary>
<TestFixture>
Public Class DataLayerTests
    ''' <summary>
    ''' Both IDs carry the TDL prefix that RemoveTestCustomers deletes, so every test starts with
    ''' neither customer in the table.
    ''' </summary>
    Private Const ID1 As String = "TDL001"
    Private Const ID2 As String = "TDL002"

    <SetUp>
    Public Sub RemoveTestCustomers()
        ' Runs before each test and goes straight through SqlClient on the DataObject's connection
        ' string, so the cleanup does not depend on Customer, the class under test.
        Using cnn As New SqlConnection(New SBPDAL.DataObject().ConnectionString)
            cnn.Open()
            Dim cmd As New SqlCommand("DELETE FROM Customer WHERE CustomerID LIKE @ID", cnn)
            ' The parameter holds a pattern rather than an ID, so LIKE matches every customer
            ' whose ID begins with TDL, both constants included.
            cmd.Parameters.Add("@ID", SqlDbType.VarChar, 8).Value = "TDL%"
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The customers ID1..ID2 as frmCustomer loads them, with its defaults.</summary>
    Private Function Load(ByVal obj As Customer) As DataSet
        ' The BegID..EndID range decides which stored customers CreateDataSet brings in; with both
        ' constants it covers every row these tests write.
        obj.BegID = ID1
        obj.EndID = ID2
        Dim ds As DataSet = obj.CreateDataSet()
        With ds.Tables("Customer")
            ' These defaults let a row that sets only CustomerID and CustomerAttribName, as
            ' AddCustomer builds, still carry values in these columns when saved.
            .Columns("PayDays").DefaultValue = 0
            .Columns("CreditLine").DefaultValue = 0
            .Columns("Advance").DefaultValue = 0
            .Columns("CreditBalance").DefaultValue = 0
            .Columns("LastDeliveryDate").DefaultValue = "1911/1/1"
            .Columns("Notes").DefaultValue = ""
        End With
        Return ds
    End Function

    Private Function AddCustomer(ByVal obj As Customer, ByVal ds As DataSet, ByVal id As String, ByVal name As String) As Boolean
        Dim row As DataRow = ds.Tables("Customer").NewRow()
        row("CustomerID") = id
        row("CustomerAttribName") = name
        ds.Tables("Customer").Rows.Add(row)
        ' The result is UpdateData's own, so a caller can tell a refused save from a good one; the
        ' added row stays in ds either way.
        Return CType(obj, IDAL).UpdateData(ds)
    End Function

    <Test>
    Public Sub AddedRowIsSavedAndAccepted()
        Dim obj As New Customer
        ' CheckCustomerID is True while the ID is unused and False once a fresh Customer finds it
        ' stored, so the two checks bracket the insert.
        Assert.IsTrue(obj.CheckCustomerID(ID1))
        Dim ds As DataSet = Load(obj)
        Assert.IsTrue(AddCustomer(obj, ds, ID1, "新客戶"))
        Assert.IsFalse(ds.HasChanges)
        Assert.IsFalse(New Customer().CheckCustomerID(ID1))
    End Sub

    <Test>
    Public Sub ModifiedRowIsSaved()
        Dim obj As New Customer
        Dim ds As DataSet = Load(obj)
        AddCustomer(obj, ds, ID1, "舊名")
        ' The row was accepted by the save, so this edit marks it Modified and the next UpdateData
        ' must send an update, not an insert.
        ds.Tables("Customer").Rows(0)("CustomerAttribName") = "新名"
        Assert.IsTrue(CType(obj, IDAL).UpdateData(ds))
        Assert.IsFalse(ds.HasChanges)
        Assert.AreEqual("新名", Load(New Customer).Tables("Customer").Rows(0)("CustomerAttribName"))
    End Sub

    <Test>
    Public Sub DeletedRowIsRemoved()
        Dim obj As New Customer
        Dim ds As DataSet = Load(obj)
        AddCustomer(obj, ds, ID1, "刪除")
        ds.Tables("Customer").Rows(0).Delete()
        Assert.IsTrue(CType(obj, IDAL).UpdateData(ds))
        Assert.IsTrue(New Customer().CheckCustomerID(ID1))
        Assert.AreEqual(0, Load(New Customer).Tables("Customer").Rows.Count)
    End Sub

    <Test>
    Public Sub FailedSaveIsReportedThroughGetMessage()
        Dim obj As New Customer
        ' Stores ID1 first, so the insert of the same ID below can only fail on the server.
        AddCustomer(obj, Load(obj), ID1, "第一")
        ' A second set that does not hold ID1, so only the server can refuse the duplicate.
        Dim other As New Customer
        other.BegID = ID2
        other.EndID = ID2
        Dim ds As DataSet = other.CreateDataSet()
        ds.Tables("Customer").Columns("LastDeliveryDate").DefaultValue = "1911/1/1"
        Assert.IsFalse(AddCustomer(other, ds, ID1, "重複"))
        ' A refused save keeps the row pending, so a form can show the message and let the user
        ' try again.
        Assert.IsTrue(ds.HasChanges)
        ' The first read with True returns the failure text and the second returns empty, so
        ' reading this way consumes the message.
        Assert.IsNotEmpty(CType(other, IDAL).GetMessage(True))
        Assert.IsEmpty(CType(other, IDAL).GetMessage(True))
    End Sub

    <Test>
    Public Sub ReportReadsSavedRows()
        Dim obj As New Customer
        AddCustomer(obj, Load(obj), ID2, "報表")
        Dim report As New BAReport
        report.BegID = ID1
        report.EndID = ID2
        ' After SetUp only ID2 exists in the range, so the first row of the BA220 data must be the
        ' customer just saved.
        Dim ds As DataSet = report.CreateDataSet("BA220")
        Assert.AreEqual(ID2, ds.Tables("Customer").Rows(0)("CustomerID"))
    End Sub

    <Test>
    Public Sub ParameterIsStoredAndReadBack()
        Assert.AreEqual("更新成功!!", New MidaToObj().UpdateSingleParameter("comLabelSize", "1"))
        Assert.AreEqual("1", New SBPDAL.SetParameter().GetCompanyData("comLabelSize"))
        Assert.AreEqual("更新成功!!", New SBPDAL.SetParameter().UpdateSingleParameter("TestDataLayer", "x"))
        Assert.AreEqual("x", New SBPDAL.SetParameter().GetCompanyData("TestDataLayer"))
        ' An unknown parameter name reads back as an empty string.
        Assert.AreEqual("", New SBPDAL.SetParameter().GetCompanyData("NoSuchParameter"))
    End Sub
End Class
