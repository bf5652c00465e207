Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' The menu a user may open: the programs whose UserAuthority.Running is set for the user. A
''' program belongs to the module named by the first two characters of its ProgramID, and a
''' module to the group of ModuleGroup named by Modules.GroupCode.
''' </summary>
Public Class UserAuth
    Inherits SBPDAL.DataObject

    ''' <summary>The groups holding at least one program the user may run, by group code.</summary>
    Public Function GetAuthModuleList(ByVal UserNo As String) As ModuleGroupInfo()
        Dim sqlStr As New StringBuilder
        sqlStr.Append("SELECT DISTINCT ModuleGroup.GroupCode, ModuleGroup.GroupName FROM UserAuthority ")
        sqlStr.Append("INNER JOIN Programs ON Programs.ProgramID = UserAuthority.ProgramID ")
        sqlStr.Append("INNER JOIN Modules ON Modules.ModuleID = LEFT(Programs.ProgramID, 2) ")
        sqlStr.Append("INNER JOIN ModuleGroup ON ModuleGroup.GroupCode = Modules.GroupCode ")
        sqlStr.Append("WHERE UserAuthority.UserID = @UserID AND UserAuthority.Running = 1 ")
        sqlStr.Append("ORDER BY ModuleGroup.GroupCode")
        Dim dt As DataTable = GetTable(sqlStr.ToString, UserNo)
        Dim groups(dt.Rows.Count - 1) As ModuleGroupInfo
        For i As Integer = 0 To dt.Rows.Count - 1
            groups(i) = New ModuleGroupInfo(CStr(dt.Rows(i)("GroupCode")).Trim, dt.Rows(i)("GroupName").ToString.Trim)
        Next
        Return groups
    End Function

    ''' <summary>
    ''' Two parallel lists: (0) one "groupCode|ModuleName" string per module, (1) for each an
    ''' ArrayList of TreeNodes reading "ProgramID ProgramName", only the programs the user may run.
    ''' </summary>
    Public Function GetAuthorization3(ByVal UserNo As String) As ArrayList()
        Dim sqlStr As New StringBuilder
        sqlStr.Append("SELECT Modules.GroupCode, Modules.ModuleID, Modules.ModuleName, Programs.ProgramID, Programs.ProgramName ")
        sqlStr.Append("FROM UserAuthority INNER JOIN Programs ON Programs.ProgramID = UserAuthority.ProgramID ")
        sqlStr.Append("INNER JOIN Modules ON Modules.ModuleID = LEFT(Programs.ProgramID, 2) ")
        sqlStr.Append("WHERE UserAuthority.UserID = @UserID AND UserAuthority.Running = 1 AND Modules.GroupCode IS NOT NULL ")
        sqlStr.Append("ORDER BY Modules.SequenceNo, Modules.ModuleID, Programs.ProgramID")
        Dim dt As DataTable = GetTable(sqlStr.ToString, UserNo)
        Dim titles As New ArrayList
        Dim trees As New ArrayList
        Dim strModule As String = Nothing
        Dim nodes As ArrayList = Nothing
        For Each dr As DataRow In dt.Rows
            If CStr(dr("ModuleID")) <> strModule Then
                strModule = CStr(dr("ModuleID"))
                nodes = New ArrayList
                titles.Add(CStr(dr("GroupCode")).Trim & "|" & dr("ModuleName").ToString.Trim)
                trees.Add(nodes)
            End If
            nodes.Add(New TreeNode(CStr(dr("ProgramID")).Trim & " " & dr("ProgramName").ToString.Trim))
        Next
        Return New ArrayList() {titles, trees}
    End Function

    Private Function GetTable(ByVal sql As String, ByVal UserNo As String) As DataTable
        Dim sda As New SqlDataAdapter(sql, ConnectionString)
        sda.SelectCommand.Parameters.Add("@UserID", SqlDbType.VarChar, 10).Value = IIf(UserNo Is Nothing, "", UserNo)
        Dim dt As New DataTable
        sda.Fill(dt)
        Return dt
    End Function
End Class
