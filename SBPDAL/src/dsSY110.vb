''' <summary>
''' Users as SY110.CreateDataSet reads them.
''' </summary>
Public Class dsSY110
    Inherits DataSet

    ''' <summary>
    ''' UserID must be set on every row, and as the primary key it is also unique, so adding a
    ''' second row with the same UserID throws.
    ''' </summary>
    Public Sub New()
        DataSetName = "dsSY110"
        Dim tbl As DataTable = Tables.Add("Users")
        For Each strName As String In "UserID,UserName,PasswordCode".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        tbl.Columns.Add("IsAdmin", GetType(Boolean))
        tbl.Columns("UserID").AllowDBNull = False
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("UserID")}
    End Sub
End Class
