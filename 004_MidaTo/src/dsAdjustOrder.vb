''' <summary>
''' Stock-count sheets as AdjustOrder.CreateDataSet reads them: AdjustMaster with its
''' AdjustDetail lines through the relation "AdjustOrder" (book FinalQTY, counted AdjustQTY).
''' </summary>
Public Class dsAdjustOrder
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsAdjustOrder"
        Dim tblMaster As DataTable = Tables.Add("AdjustMaster")
        For Each strName As String In "AdjustNo,AdjustDate,Notes".Split(","c)
            tblMaster.Columns.Add(strName, GetType(String))
        Next
        ' Setting AdjustNo as the key makes it unique, so adding a second sheet with the same
        ' number raises a ConstraintException.
        tblMaster.Columns("AdjustNo").AllowDBNull = False
        tblMaster.PrimaryKey = New DataColumn() {tblMaster.Columns("AdjustNo")}

        Dim tblDetail As DataTable = Tables.Add("AdjustDetail")
        For Each strName As String In "AdjustNo,ProductID,ProductName".Split(","c)
            tblDetail.Columns.Add(strName, GetType(String))
        Next
        For Each strName As String In "FinalQTY,FinalCost,AdjustQTY,AdjustCost".Split(","c)
            ' With a default of 0, a line added without quantities or costs reads 0 instead of
            ' DBNull.
            tblDetail.Columns.Add(strName, GetType(Decimal)).DefaultValue = 0
        Next
        tblDetail.Columns.Add("Notes", GetType(String))
        ' Relations.Add also creates a foreign-key constraint, so each line's AdjustNo must
        ' already exist as a master row: load masters before lines.
        Relations.Add("AdjustOrder", tblMaster.Columns("AdjustNo"), tblDetail.Columns("AdjustNo"))
    End Sub
End Class
