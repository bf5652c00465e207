Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' Data access for the Users table (frmSY110). CreateDataSet builds the write commands too. An
''' administrator (IsAdmin) cannot be deleted: the DELETE skips such rows, and the adapter's
''' concurrency failure is reported as "管理者不可刪除!". IsAdmin itself is never written here.
''' </summary>
Public Class SY110
    Inherits DALBase
    ''' <summary>
    ''' Built by CreateDataSet and kept for UpdateDataSet, so the write commands belong to the
    ''' adapter of the last read; UpdateDataSet builds it when no read has happened yet.
    ''' </summary>
    Private sdaUsers As SqlDataAdapter
    Private mstrBegID As String = ""
    ''' <summary>
    ''' Until EndID is set, the upper bound is Chr(255) alone, which lets through every ID whose
    ''' first character ranks below it.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    Private mstrUserName As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property
    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' The trailing Chr(255) keeps IDs that extend the end value, such as "U05A" for an end
            ' of "U05", at or below the bound when the collation ranks Chr(255) above their
            ' characters; the parameter is sized 11 for a 10-character ID plus this mark.
            mstrEndID = Value + Chr(255)
        End Set
    End Property
    ''' <summary>Matches names containing Value; "" applies no filter.</summary>
    Public WriteOnly Property UserName() As String
        Set(ByVal Value As String)
            mstrUserName = Value
        End Set
    End Property

    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As New dsSY110
        Dim sqlSELECT As New StringBuilder
        sqlSELECT.Append("SELECT UserID, UserName, PasswordCode, IsAdmin FROM Users ")
        sqlSELECT.Append("WHERE UserID>=@BegID AND UserID<=@EndID ")
        ' @UserName is added on every call, but the query only names it when a name was given.
        If mstrUserName <> "" Then sqlSELECT.Append("AND UserName LIKE @UserName ")
        sqlSELECT.Append("ORDER BY UserID")
        sdaUsers = New SqlDataAdapter(sqlSELECT.ToString, ConnectionString)
        With sdaUsers.SelectCommand.Parameters
            .Add("@BegID", SqlDbType.VarChar, 10).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 11).Value = mstrEndID
            ' Sized 22 for a 20-character name between the two % wildcards.
            .Add("@UserName", SqlDbType.VarChar, 22).Value = "%" & mstrUserName & "%"
        End With
        sdaUsers.Fill(ds, "Users")
        ' The write commands are rebuilt after each fill because sdaUsers was just replaced.
        SetSqlCommand()
        Return ds
    End Function

    Private Sub SetSqlCommand()
        Dim cmd As SqlCommand
        ' The trailing SELECT returns the saved row, so the adapter copies IsAdmin, which the
        ' INSERT leaves to the database, back into the new DataRow.
        cmd = New SqlCommand("INSERT INTO Users(UserID, UserName, PasswordCode) VALUES (@UserID, @UserName, @PasswordCode); SELECT UserID, UserName, PasswordCode, IsAdmin FROM Users WHERE (UserID = @UserID)")
        SetSQL(cmd)
        sdaUsers.InsertCommand = cmd
        ' The user's rights (UserAuthority) follow through the foreign key's ON DELETE CASCADE.
        cmd = New SqlCommand("DELETE FROM Users WHERE (UserID = @oldUserID) AND (IsAdmin = 0 OR IsAdmin IS NULL)")
        SetSQL(cmd)
        ' For an administrator row the DELETE affects no rows; the adapter raises that as
        ' DBConcurrencyException, which UpdateDataSet turns into the administrator message.
        sdaUsers.DeleteCommand = cmd
        cmd = New SqlCommand("UPDATE Users SET UserID = @UserID, UserName = @UserName, PasswordCode = @PasswordCode WHERE (UserID = @oldUserID)")
        SetSQL(cmd)
        sdaUsers.UpdateCommand = cmd
    End Sub

    Private Sub SetSQL(ByVal cmd As SqlCommand)
        ' Each command has its own connection, which the adapter opens and closes around its
        ' statement.
        cmd.Connection = New SqlConnection(ConnectionString)
        With cmd.Parameters
            .Add("@UserID", SqlDbType.VarChar, 10, "UserID")
            .Add("@UserName", SqlDbType.VarChar, 20, "UserName")
            .Add("@PasswordCode", SqlDbType.VarChar, 10, "PasswordCode")
            ' All four parameters go on each command, bound to columns by name; @oldUserID takes
            ' the value as read, so a user whose UserID was changed is still found by its stored
            ' key.
            .Add("@oldUserID", SqlDbType.VarChar, 10, "UserID").SourceVersion = DataRowVersion.Original
        End With
    End Sub

    ''' <summary>The next ID after the highest one starting with strCriterial that ends in digits.</summary>
    Public Function AddUserID(ByVal strCriterial As String) As String
        Dim sqlStr As New StringBuilder
        Dim strID As String = ""
        strCriterial = strCriterial.Trim
        sqlStr.Append("SELECT UserID FROM Users ")
        ' Only the prefix length is put into the SQL text; the prefix itself goes in as
        ' @Criterial.
        If strCriterial <> "" Then sqlStr.Append("WHERE LEFT(UserID," & strCriterial.Length.ToString & ")=@Criterial ")
        ' Descending order makes the first row with trailing digits the highest such ID by string
        ' comparison: "U010", "U009", "admin" with prefix "U" gives "U011".
        sqlStr.Append("ORDER BY UserID DESC")
        Dim sqlCon As New SqlConnection(ConnectionString)
        Try
            Dim sqlCmd As New SqlCommand(sqlStr.ToString, sqlCon)
            sqlCmd.Parameters.Add("@Criterial", SqlDbType.VarChar, 10).Value = strCriterial
            sqlCon.Open()
            Dim dr As SqlDataReader = sqlCmd.ExecuteReader()
            ' IDs with no trailing digits (such as "admin") give no next number and are passed over.
            While strID = "" AndAlso dr.Read()
                strID = IncreaseNo(CStr(dr(0)).Trim)
            End While
            dr.Close()
        Catch ex As Exception
            ' A failed query leaves strID empty, so the fallback values below are still returned
            ' after the error is recorded.
            SetErrorMsg(ex.Message)
        Finally
            sqlCon.Close()
        End Try
        If strID = "" Then
            ' With no prefix and no numbered ID at all, numbering starts at "0001".
            If strCriterial = "" Then Return "0001"
            ' A prefix shorter than 4 is filled out to 4 ending in 1 ("AB" gives "AB01").
            If strCriterial.Length < 4 Then Return strCriterial.PadRight(3, "0"c) & "1"
            ' A prefix of four or more characters is returned as it stands.
            Return strCriterial
        End If
        Return strID
    End Function

    ''' <summary>Adds one to the trailing digits ("A09" gives "A10"); "" when there are none.</summary>
    Private Function IncreaseNo(ByVal strID As String) As String
        Dim i As Integer = strID.Length
        ' Walks back over the trailing digits; for "A09" i stops at 1.
        While i > 0 AndAlso strID.Chars(i - 1) >= "0"c AndAlso strID.Chars(i - 1) <= "9"c
            i -= 1
        End While
        ' No trailing digit leaves i at the full length.
        If i = strID.Length Then Return ""
        Dim strDigits As String = strID.Substring(i)
        ' CDec keeps long digit runs exact; padding keeps the width, but a carry widens it, so
        ' "A99" gives "A100".
        Return strID.Substring(0, i) & (CDec(strDigits) + 1).ToString.PadLeft(strDigits.Length, "0"c)
    End Function

    ''' <summary>True when no user has this ID.</summary>
    Public Function CheckUserID(ByVal UserID As String) As Boolean
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlCmd As New SqlCommand("sp_INVCheckUserID", sqlCon)
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.Parameters.Add("@UserID", SqlDbType.VarChar, 10).Value = UserID
        Try
            sqlCon.Open()
            ' Errors reach the caller, as there is no Catch.
            Return CInt(sqlCmd.ExecuteScalar) = 0
        Finally
            sqlCon.Close()
        End Try
    End Function

    Protected Overrides Function RunAddData(ByRef inDS As DataSet) As Boolean
        ' All three actions go through one adapter Update, which applies each row's insert, delete
        ' or change according to its RowState.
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
            ' Without a prior read, CreateDataSet runs with the current filters only to build the
            ' adapter and its commands; the data it reads is discarded.
            If sdaUsers Is Nothing Then CreateDataSet()
            sdaUsers.Update(inDS, "Users")
            Return True
        Catch ex As DBConcurrencyException
            ' A deleted row that affected no rows is the administrator case; a zero-row UPDATE
            ' gets the adapter's own message.
            If ex.Row IsNot Nothing AndAlso ex.Row.RowState = DataRowState.Deleted Then
                SetErrorMsg("管理者不可刪除!")
            Else
                SetErrorMsg(ex.Message)
            End If
        Catch expSQL As SqlException
            ' The SQL error number is passed on with the text.
            SetErrorMsg(expSQL.Message, expSQL.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try
        Return False
    End Function
End Class
