' Builds the DataSet for one of two user reports, chosen by report code: SY210 lists users, and
' SY230 lists each user's program permissions with the program and module names. The write-only
' properties set the filter fields first; CreateDataSet then adds an SQL condition only for the
' filters that are set and fills one table named after the report's subject. No exception is
' handled here, so every failure reaches the caller.
Imports SBPDAL
Imports System.Text
Imports System.Data.SqlClient
Public Class SYReport
    Inherits DataObject
    Private sdaSY As SqlDataAdapter
    ''' <summary>
    ''' The user-ID bounds default to "" and Chr(255), so when BegID and EndID are not set, every ID
    ''' that sorts below Chr(255) falls in range.
    ''' </summary>
    Private mStrBegID As String = ""
    Private mStrEndID As String = Chr(255)
    ''' <summary>
    ''' The name fields start as Nothing, which VB's &lt;&gt; treats like "", so their LIKE
    ''' conditions stay out of the query until set, and "%" &amp; Nothing &amp; "%" gives "%%".
    ''' </summary>
    Private mStrName As String
    Private mStrBegModuleID As String = ""
    Private mStrEndModuleID As String = ""
    Private mStrModuleName As String
    '-----------------------------------
    'Purpose:設定起始帳號
    '-----------------------------------
    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mStrBegID = Value
        End Set
    End Property

    '-----------------------------------
    'Purpose:設定截至帳號
    '-----------------------------------
    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) is appended so IDs that extend the given end, such as U0011 for an end of
            ' U001, still pass UserID<=@EndID.
            mStrEndID = Value & Chr(255)
        End Set
    End Property

    '-----------------------------------
    'Purpose:設定所關聯的用戶名稱
    '-----------------------------------
    Public WriteOnly Property UserName() As String
        Set(ByVal Value As String)
            mStrName = Value
        End Set
    End Property

    '-----------------------------------
    'Purpose:設定起始模組編號
    '-----------------------------------
    Public WriteOnly Property BegModuleID() As String
        Set(ByVal Value As String)
            mStrBegModuleID = Value
        End Set
    End Property

    '-----------------------------------
    'Purpose:設定截至模組編號
    '-----------------------------------
    Public WriteOnly Property EndModuleID() As String
        Set(ByVal Value As String)
            ' Stored as given, without the Chr(255) suffix that EndID gets, so
            ' ModuleID<=@EndModuleID compares against exactly this text.
            mStrEndModuleID = Value
        End Set
    End Property

    '-----------------------------------
    'Purpose:設定所關聯的模組名稱
    '-----------------------------------
    Public WriteOnly Property ModuleName() As String
        Set(ByVal Value As String)
            mStrModuleName = Value
        End Set
    End Property

    '-----------------------------------
    'Purpose:	產生符合條件資料的DataSet，
    '			2. 若設定mStrBegID為""
    '-----------------------------------
    Public Function CreateDataSet(ByVal strReportName As String) As DataSet
        Dim dts As New DataSet, sbQuery As New StringBuilder
        Dim strDtmName As String
        Dim strSQLWhere As String
        Try
            sbQuery.Remove(0, sbQuery.Length)
            strSQLWhere = "" '設定WHERE子句

            Select Case strReportName
                '用戶名稱條列表
                Case "SY210"
                    strDtmName = "Users"
                    sbQuery.Append("SELECT UserID, UserName, PasswordCode FROM Users ")
                    ' The ID range is always in the query, so each optional condition begins with
                    ' AND.
                    sbQuery.Append("WHERE UserID>=@BegID And UserID<=@EndID ")
                    If mStrName <> "" Then
                        sbQuery.Append("AND UserName LIKE @UserName ")
                    End If
                    sbQuery.Append("ORDER BY UserID;")

                    sdaSY = New SqlDataAdapter(sbQuery.ToString, ConnectionString)
                    With sdaSY.SelectCommand
                        .Parameters.Add("@BegID", SqlDbType.VarChar, 10)
                        .Parameters.Add("@EndID", SqlDbType.VarChar, 10)
                        ' The pattern carries two "%" characters, so a 20-character name becomes
                        ' a 22-character pattern, which the size keeps whole.
                        .Parameters.Add("@UserName", SqlDbType.VarChar, 22)

                        .Parameters("@BegID").Value = mStrBegID
                        .Parameters("@EndID").Value = mStrEndID
                        .Parameters("@UserName").Value = "%" & mStrName & "%"
                    End With

                    '用戶權限表列表
                Case "SY230"
                    strDtmName = "UserAuthority"
                    sbQuery.Append("SELECT Modules.ModuleID, Modules.ModuleName,UserAuthority.UserID, UserAuthority.ProgramID, UserAuthority.Running, Programs.ProgramName, Users.UserName ")
                    sbQuery.Append("FROM UserAuthority INNER JOIN Programs ON UserAuthority.ProgramID = Programs.ProgramID ")
                    sbQuery.Append("INNER JOIN Users ON UserAuthority.UserID  = Users.UserID ")
                    ' Modules are matched on the first two characters of ProgramID, so a program
                    ' belongs to the module whose ID is its prefix; for example, a ProgramID
                    ' beginning "SY" joins ModuleID "SY".
                    sbQuery.Append("INNER JOIN Modules ON Left(UserAuthority.ProgramID,2) = Modules.ModuleID ")
                    sbQuery.Append("WHERE UserAuthority.UserID>=@BegID And UserAuthority.UserID<=@EndID ")
                    If mStrName <> "" Then
                        sbQuery.Append("AND UserName LIKE @UserName ")
                    End If
                    If mStrBegModuleID <> "" Then
                        sbQuery.Append("AND ModuleID>=@BegModuleID ")
                    End If
                    If mStrEndModuleID <> "" Then
                        sbQuery.Append("AND ModuleID<=@EndModuleID ")
                    End If
                    If mStrModuleName <> "" Then
                        sbQuery.Append("AND ModuleName LIKE @ModuleName ")
                    End If
                    sbQuery.Append("ORDER BY UserAuthority.UserID;")

                    sdaSY = New SqlDataAdapter(sbQuery.ToString, ConnectionString)
                    With sdaSY.SelectCommand
                        .Parameters.Add("@BegID", SqlDbType.VarChar, 10)
                        .Parameters.Add("@EndID", SqlDbType.VarChar, 10)
                        .Parameters.Add("@UserName", SqlDbType.VarChar, 22)
                        .Parameters.Add("@BegModuleID", SqlDbType.VarChar, 10)
                        .Parameters.Add("@EndModuleID", SqlDbType.VarChar, 10)
                        ' With the two wildcards, module names up to 30 characters fit the
                        ' 32-character size.
                        .Parameters.Add("@ModuleName", SqlDbType.VarChar, 32)

                        .Parameters("@BegID").Value = mStrBegID
                        .Parameters("@EndID").Value = mStrEndID
                        .Parameters("@UserName").Value = "%" & mStrName & "%"
                        .Parameters("@BegModuleID").Value = mStrBegModuleID
                        .Parameters("@EndModuleID").Value = mStrEndModuleID
                        .Parameters("@ModuleName").Value = "%" & mStrModuleName & "%"
                    End With
            End Select
            '作業名稱=strReportName
            sdaSY.Fill(dts, strDtmName)
        Catch sqlEx As SqlException
            ' SQL errors are passed on to the caller.
            Throw
        End Try

        Return dts
    End Function


End Class
