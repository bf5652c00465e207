Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' Data access for the users' program rights (frmSY130): "Users" with their "UserAuthority" rows
''' (module and program names joined in; a program's module is the first two characters of its
''' ProgramID). Only the Running flag is written back.
''' </summary>
Public Class SY130
    Inherits DALBase
    ''' <summary>
    ''' Only the rights adapter is kept; the Users adapter is local to CreateDataSet, so user rows
    ''' are never written here.
    ''' </summary>
    Private sdaAuthority As SqlDataAdapter
    Private mstrBegID As String = ""
    Private mstrEndID As String = Chr(255)
    Private mstrUserName As String = ""
    Private mstrBegModuleID As String = ""
    Private mstrEndModuleID As String = Chr(255)
    Private mstrModuleName As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property
    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) after the end ID keeps IDs that extend it inside the range; size 11 allows
            ' ten characters plus the mark.
            mstrEndID = Value + Chr(255)
        End Set
    End Property
    Public WriteOnly Property UserName() As String
        Set(ByVal Value As String)
            mstrUserName = Value
        End Set
    End Property
    Public WriteOnly Property BegModuleID() As String
        Set(ByVal Value As String)
            mstrBegModuleID = Value
        End Set
    End Property
    Public WriteOnly Property EndModuleID() As String
        Set(ByVal Value As String)
            ' The same trailing mark for module codes, which are compared with the first two
            ' characters of ProgramID.
            mstrEndModuleID = Value + Chr(255)
        End Set
    End Property
    Public WriteOnly Property ModuleName() As String
        Set(ByVal Value As String)
            mstrModuleName = Value
        End Set
    End Property

    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As New dsSY130
        Dim sqlUsers As New StringBuilder
        ' This WHERE clause is reused in the rights query, so both tables cover the same users.
        sqlUsers.Append("WHERE Users.UserID>=@BegID AND Users.UserID<=@EndID ")
        If mstrUserName <> "" Then sqlUsers.Append("AND Users.UserName LIKE @UserName ")
        Dim sda As New SqlDataAdapter("SELECT UserID, UserName FROM Users " & sqlUsers.ToString & "ORDER BY UserID", ConnectionString)
        ' Every filter parameter goes on both commands, including ones a query does not name.
        SetFilter(sda.SelectCommand)
        sda.Fill(ds, "Users")

        ' Rights are read for the same users only, so every row has its parent in "Users".
        Dim sqlSELECT As New StringBuilder
        sqlSELECT.Append("SELECT UserAuthority.UserID, UserAuthority.ProgramID, Modules.ModuleID, Modules.ModuleName, Programs.ProgramName, UserAuthority.Running ")
        sqlSELECT.Append("FROM UserAuthority INNER JOIN Users ON Users.UserID = UserAuthority.UserID ")
        sqlSELECT.Append("LEFT OUTER JOIN Programs ON Programs.ProgramID = UserAuthority.ProgramID ")
        ' Programs and Modules are outer joined, so a right stays listed with empty names when its
        ' program or module row is missing.
        sqlSELECT.Append("LEFT OUTER JOIN Modules ON Modules.ModuleID = LEFT(UserAuthority.ProgramID, 2) ")
        sqlSELECT.Append(sqlUsers.ToString)
        ' The module range compares two-character prefixes, so an end of "IN" becomes "IN" plus
        ' Chr(255) and still takes in "IN" programs.
        sqlSELECT.Append("AND LEFT(UserAuthority.ProgramID, 2)>=@BegModuleID AND LEFT(UserAuthority.ProgramID, 2)<=@EndModuleID ")
        ' With a module name given, rights without a matching module drop out, because a NULL name
        ' never satisfies LIKE.
        If mstrModuleName <> "" Then sqlSELECT.Append("AND Modules.ModuleName LIKE @ModuleName ")
        sqlSELECT.Append("ORDER BY UserAuthority.UserID, UserAuthority.ProgramID")
        sdaAuthority = New SqlDataAdapter(sqlSELECT.ToString, ConnectionString)
        SetFilter(sdaAuthority.SelectCommand)
        sdaAuthority.Fill(ds, "UserAuthority")

        ' Only an UpdateCommand is set; added or deleted rights rows make the adapter throw, which
        ' UpdateDataSet reports as a message.
        Dim cmd As New SqlCommand("UPDATE UserAuthority SET Running = @Running WHERE UserID = @UserID AND ProgramID = @ProgramID", New SqlConnection(ConnectionString))
        cmd.Parameters.Add("@Running", SqlDbType.Bit, 1, "Running")
        ' The key columns are matched by their values as read, so only Running is changed.
        cmd.Parameters.Add("@UserID", SqlDbType.VarChar, 10, "UserID").SourceVersion = DataRowVersion.Original
        cmd.Parameters.Add("@ProgramID", SqlDbType.VarChar, 10, "ProgramID").SourceVersion = DataRowVersion.Original
        sdaAuthority.UpdateCommand = cmd
        Return ds
    End Function

    Private Sub SetFilter(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@BegID", SqlDbType.VarChar, 10).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 11).Value = mstrEndID
            ' Sizes 22 and 32 fit names of 20 and 30 characters between the two wildcards.
            .Add("@UserName", SqlDbType.VarChar, 22).Value = "%" & mstrUserName & "%"
            .Add("@BegModuleID", SqlDbType.VarChar, 10).Value = mstrBegModuleID
            .Add("@EndModuleID", SqlDbType.VarChar, 11).Value = mstrEndModuleID
            .Add("@ModuleName", SqlDbType.VarChar, 32).Value = "%" & mstrModuleName & "%"
        End With
    End Sub

    ''' <summary>
    ''' Gives the user a right row (not running) for every program of the module ("" = every
    ''' module) that the user has none for yet.
    ''' </summary>
    Public Function InsertUserAuthority(ByVal UserID As String, ByVal ModuleID As String) As Boolean
        ' An empty UserID reports failure without touching the database.
        If UserID = "" Then Return False
        Dim sqlStr As New StringBuilder
        sqlStr.Append("INSERT INTO UserAuthority (UserID, ProgramID, Running) SELECT @UserID, ProgramID, 0 FROM Programs ")
        ' An empty ModuleID makes the second test true for every program, so rights are added
        ' across all modules.
        sqlStr.Append("WHERE (LEFT(ProgramID, 2) = @ModuleID OR @ModuleID = '') ")
        ' NOT IN keeps one row per user and program: module "IN" with programs "IN01" and "IN02",
        ' for a user holding "IN01", adds only "IN02".
        sqlStr.Append("AND ProgramID NOT IN (SELECT ProgramID FROM UserAuthority WHERE UserID = @UserID)")
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlCmd As New SqlCommand(sqlStr.ToString, sqlCon)
        sqlCmd.Parameters.Add("@UserID", SqlDbType.VarChar, 10).Value = UserID
        sqlCmd.Parameters.Add("@ModuleID", SqlDbType.VarChar, 10).Value = ModuleID
        Try
            sqlCon.Open()
            sqlCmd.ExecuteNonQuery()
            ' True also when no rows were added.
            Return True
        Catch expSQL As SqlException
            ' Only SqlException is caught; other errors reach the caller.
            SetErrorMsg(expSQL.Message, expSQL.Number)
            Return False
        Finally
            sqlCon.Close()
        End Try
    End Function

    Protected Overrides Function RunAddData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    Protected Overrides Function RunDeleteData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    Protected Overrides Function RunModifyData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    Protected Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean
        If inDS Is Nothing Then Return False
        Try
            ' Without a prior read, CreateDataSet runs once to build the adapter and its
            ' UpdateCommand; the data it reads is discarded.
            If sdaAuthority Is Nothing Then CreateDataSet()
            ' Only "UserAuthority" is written; changes to "Users" rows are not sent.
            sdaAuthority.Update(inDS, "UserAuthority")
            Return True
        Catch expSQL As SqlException
            SetErrorMsg(expSQL.Message, expSQL.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try
        Return False
    End Function
End Class
