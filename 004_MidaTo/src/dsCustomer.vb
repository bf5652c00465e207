''' <summary>
''' Customers as Customer.CreateDataSet reads them; ChineseName is the salesman's name joined in and LastDeliveryDate the date as yyyy/MM/dd text.
''' </summary>
Public Class dsCustomer
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsCustomer"
        Dim tbl As DataTable = Tables.Add("Customer")
        For Each strName As String In "CustomerID,CustomerAttribName,CustomerName,InvoiceNo,Owner,RocID,ContactMan1,ContactMan2,ContactPhone1,ContactPhone2,Fax,SalesManID,ChineseName,CustomerAddress,DeliveryAddress,InvoiceAddress,LastDeliveryDate,Notes".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        For Each strName As String In "PayDays,CreditLine,CreditBalance,Advance".Split(","c)
            tbl.Columns.Add(strName, GetType(Decimal))
        Next
        tbl.Columns("CustomerID").AllowDBNull = False
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("CustomerID")}
    End Sub
End Class
