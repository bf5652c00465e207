''' <summary>
''' Users and their program rights as SY130.CreateDataSet reads them, joined by the relation
''' "UsersUserAuthority" on UserID.
''' </summary>
Public Class dsSY130
    Inherits DataSet

    Public Sub New()
        DataSetName = "dsSY130"
        Dim tblUsers As DataTable = Tables.Add("Users")
        tblUsers.Columns.Add("UserID", GetType(String)).AllowDBNull = False
        tblUsers.Columns.Add("UserName", GetType(String))
        tblUsers.PrimaryKey = New DataColumn() {tblUsers.Columns("UserID")}
        Dim tbl As DataTable = Tables.Add("UserAuthority")
        For Each strName As String In "UserID,ProgramID,ModuleID,ModuleName,ProgramName".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        tbl.Columns.Add("Running", GetType(Boolean))
        ' The key is UserID and ProgramID together, so a user holds at most one row per program.
        tbl.PrimaryKey = New DataColumn() {tbl.Columns("UserID"), tbl.Columns("ProgramID")}
        ' The relation also adds a foreign-key constraint: each UserAuthority row must name a
        ' UserID already in Users, and deleting a user deletes their rights with it.
        Relations.Add("UsersUserAuthority", tblUsers.Columns("UserID"), tbl.Columns("UserID"))
    End Sub
End Class
