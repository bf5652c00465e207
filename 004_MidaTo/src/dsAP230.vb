''' <summary>
''' Accounts payable per supplier (report AP230), summed by APReport.CreateDsAP230.
''' </summary>
Public Class dsAP230
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsAP230"
        Dim tbl As DataTable = Tables.Add("AP230")
        For Each strName As String In "SupplierID,SupplierAttribName".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        For Each strName As String In "APBeginning,APPeriod,APPay,APBalance".Split(","c)
            tbl.Columns.Add(strName, GetType(Decimal))
        Next
    End Sub
End Class
