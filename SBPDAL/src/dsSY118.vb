''' <summary>
''' Program modules as SY118.CreateDataSet reads them.
''' </summary>
Public Class dsSY118
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsSY118"
        Dim tbl As DataTable = Tables.Add("Modules")
        For Each strName As String In "ModuleID,ModuleName,SequenceNo".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        ' ModuleID must be set and be unique on every row; SequenceNo is a string column, so a
        ' DataView sort on it orders "10" before "9".
        tbl.Columns("ModuleID").AllowDBNull = False
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("ModuleID")}
    End Sub
End Class
