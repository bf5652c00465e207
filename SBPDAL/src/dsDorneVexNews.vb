''' <summary>
''' The product news not yet closed, as DorneVexNews.CreateDataset reads them (News_Date as
''' yyyy/MM/dd text; News_LinkType "1" = a web page, else a download).
''' </summary>
Public Class dsDorneVexNews
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsDorneVexNews"
        Dim tbl As DataTable = Tables.Add("DorneVexNews")
        tbl.Columns.Add("News_ID", GetType(Integer))
        For Each strName As String In "News_Date,News_Description,News_LinkUrl,News_LinkType".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("News_ID")}
    End Sub
End Class
