''' <summary>
''' Banks as Bank.CreateDataSet reads them.
''' </summary>
Public Class dsBank
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsBank"
        Dim tbl As DataTable = Tables.Add("Bank")
        For Each strName As String In "BankID,BankAttribName,BankName,AccItemID".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        tbl.Columns("BankID").AllowDBNull = False
        ' Keying on BankID rejects duplicate banks and lets Rows.Find(BankID) return one row.
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("BankID")}
    End Sub
End Class
