''' <summary>
''' Suppliers as Supplier.CreateDataSet reads them; LastPurchaseDate is the date as yyyy/MM/dd text.
''' </summary>
Public Class dsSupplier
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsSupplier"
        Dim tbl As DataTable = Tables.Add("Supplier")
        For Each strName As String In "SupplierID,SupplierAttribName,SupplierName,InvoiceNo,Owner,RocID,Phone1,Phone2,Fax,ContactName1,ContactName2,CompanyAddress,DeliveryAddress,InvoiceAddress,LastPurchaseDate,Notes".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        ' Only PayDays and Prepaid are numeric; every other column, LastPurchaseDate included, is
        ' text.
        For Each strName As String In "PayDays,Prepaid".Split(","c)
            tbl.Columns.Add(strName, GetType(Decimal))
        Next
        tbl.Columns("SupplierID").AllowDBNull = False
        ' With SupplierID as the key, duplicate supplier rows are refused and
        ' Rows.Find(SupplierID) locates a supplier.
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("SupplierID")}
    End Sub
End Class
