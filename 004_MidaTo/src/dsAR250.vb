''' <summary>
''' Receivables aged by month per customer (report AR250), summed by ARReport.CreateDsAR250.
''' </summary>
Public Class dsAR250
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsAR250"
        Dim tbl As DataTable = Tables.Add("AR250")
        For Each strName As String In "CustomerID,CustomerAttribName".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        For Each strName As String In "AR0030,AR3160,AR6190,AR9120,AR1200,ARBalance".Split(","c)
            tbl.Columns.Add(strName, GetType(Decimal))
        Next
    End Sub
End Class
