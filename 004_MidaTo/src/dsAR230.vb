''' <summary>
''' Accounts receivable per customer (report AR230), summed by ARReport.CreateDsAR230.
''' </summary>
Public Class dsAR230
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsAR230"
        Dim tbl As DataTable = Tables.Add("AR230")
        For Each strName As String In "CustomerID,CustomerAttribName".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        For Each strName As String In "ARBeginning,ARPeriod,ARReceive,ARBalance".Split(","c)
            tbl.Columns.Add(strName, GetType(Decimal))
        Next
    End Sub
End Class
