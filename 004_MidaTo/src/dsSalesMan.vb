''' <summary>
''' Salesmen as SalesMan.CreateDataSet reads them.
''' </summary>
Public Class dsSalesMan
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsSalesMan"
        Dim tbl As DataTable = Tables.Add("SalesMan")
        For Each strName As String In "SalesManID,ChineseName,EnglishName,ContactPhone,MobilePhone,ContactAddress,EMail".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        tbl.Columns("SalesManID").AllowDBNull = False
        ' The SalesManID key rejects a second row with the same ID and makes Rows.Find(SalesManID)
        ' return that salesman.
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("SalesManID")}
    End Sub
End Class
