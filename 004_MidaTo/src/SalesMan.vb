' Reads SalesMan rows into a typed dsSalesMan, filtered by an ID range and an optional
' Chinese-name prefix, and writes changed rows back through the same SqlDataAdapter. CreateDataSet
' runs the query and then SetSqlCommand attaches INSERT, UPDATE and DELETE commands to that
' adapter. Because of this, the filter properties must be set before CreateDataSet runs. The three
' Run overrides all delegate to UpdateDataSet, which builds the adapter on demand. AddSalesManID
' proposes the next ID from the highest stored one, and CheckSalesManID asks a stored procedure
' whether an ID is free.
Imports SBPDAL
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text
Public Class SalesMan
    Inherits DALBase
    Private sdaSalesMan As SqlDataAdapter
    Private StrConnectionString As String = ConnectionString
    Private mstrBegID As String = ""
    ''' <summary>
    ''' With no EndID set, this single high character is the only upper bound on the ID range.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    Private mstrChineseName As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property
    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Appending Chr(255) keeps every ID that begins with the given text inside the range:
            ' "A2" becomes "A2" plus Chr(255), which still admits "A2015".
            mstrEndID = Value + Chr(255)
        End Set
    End Property

    Public WriteOnly Property ChineseName() As String
        Set(ByVal Value As String)
            ' Turns the value into a LIKE prefix pattern, so "Li" becomes "Li%". An empty value
            ' still becomes "%", which adds the filter and then matches any non-null name.
            mstrChineseName = Value + "%"
        End Set
    End Property

    Public Overrides Function CreateDataSet() As System.Data.DataSet
        Dim dsSalesMan As New dsSalesMan
        Dim sqlSELECT As New StringBuilder
        sqlSELECT.Remove(0, sqlSELECT.Length)
        sqlSELECT.Append("SELECT * FROM SalesMan ")
        sqlSELECT.Append("WHERE SalesManID>=@BegID And SalesManID<=@EndID ")
        If mstrChineseName <> "" Then
            sqlSELECT.Append("And ChineseName Like @ChineseName ")
        End If
        sqlSELECT.Append("ORDER BY SalesManID")

        sdaSalesMan = New SqlDataAdapter(sqlSELECT.ToString, StrConnectionString)

        With sdaSalesMan.SelectCommand
            .Parameters.Add("@BegID", SqlDbType.VarChar, 8)
            .Parameters.Add("@EndID", SqlDbType.VarChar, 8)
            .Parameters.Add("@ChineseName", SqlDbType.VarChar, 8)

            .Parameters("@BegID").Value = mstrBegID
            .Parameters("@EndID").Value = mstrEndID
            .Parameters("@ChineseName").Value = mstrChineseName
        End With

        ' SetSqlCommand must run after the adapter exists, because it assigns its commands onto
        ' sdaSalesMan.
        sdaSalesMan.Fill(dsSalesMan, "SalesMan")
        SetSqlCommand()
        Return dsSalesMan
    End Function
    ''' <summary>
    ''' Builds the three write commands on one shared connection that is closed again at the end;
    ''' DataAdapter.Update opens a closed connection itself while it works.
    ''' </summary>
    Private Sub SetSqlCommand()
        Dim _sqlCmd As SqlCommand
        Dim _sqlConn As SqlConnection
        Dim sqlUpdateBuilder As New StringBuilder
        _sqlConn = New SqlConnection(StrConnectionString)
        _sqlConn.Open()


        '* Insert Command
        sqlUpdateBuilder.Remove(0, sqlUpdateBuilder.Length)
        ' The trailing SELECT returns the stored row after the insert, so the adapter can refresh
        ' the DataRow with what the table now holds.
        sqlUpdateBuilder.Append("INSERT INTO SalesMan(SalesManID, ChineseName, EnglishName, ContactPhone, MobilePhone, ContactAddress, EMail) VALUES (@SalesManID, @ChineseName, @EnglishName, @ContactPhone, @MobilePhone, @ContactAddress, @EMail); SELECT SalesManID, ChineseName, EnglishName, ContactPhone, MobilePhone, ContactAddress, EMail FROM SalesMan ")
        sqlUpdateBuilder.Append("WHERE (SalesManID = @SalesManID)")
        _sqlCmd = New SqlCommand(sqlUpdateBuilder.ToString, _sqlConn)
        SetSQL(_sqlCmd)
        sdaSalesMan.InsertCommand = _sqlCmd

        '*Delete Command
        sqlUpdateBuilder.Remove(0, sqlUpdateBuilder.Length)
        ' A row is deleted only when every listed column equals its parameter, with each nullable
        ' column also matching when both sides are NULL. If no row matches, the adapter treats the
        ' zero count as a concurrency failure, which UpdateDataSet records as an error.
        sqlUpdateBuilder.Append("DELETE FROM SalesMan WHERE (SalesManID = @oldSalesManID) AND (ChineseName = @oldChineseName) AND (ContactAddress = @oldContactAddress OR @oldContactAddress IS NULL AND ContactAddress IS NULL) AND (ContactPhone = @oldContactPhone OR @oldContactPhone IS NULL AND ContactPhone IS NULL) AND (EMail = @oldEMail OR @oldEMail IS NULL AND EMail IS NULL) AND (EnglishName = @oldEnglishName OR @oldEnglishName IS NULL AND EnglishName IS NULL) AND (MobilePhone = @oldMobilePhone OR @oldMobilePhone IS NULL AND MobilePhone IS NULL)")
        _sqlCmd = New SqlCommand(sqlUpdateBuilder.ToString, _sqlConn)
        SetSQL(_sqlCmd)
        _sqlCmd.Parameters("@SalesManID").SourceVersion = DataRowVersion.Original
        sdaSalesMan.DeleteCommand = _sqlCmd

        '*Update Command
        sqlUpdateBuilder.Remove(0, sqlUpdateBuilder.Length)
        sqlUpdateBuilder.Append("UPDATE SalesMan SET SalesManID = @SalesManID, ChineseName = @ChineseName, EnglishName = @EnglishName, ContactPhone = @ContactPhone, MobilePhone = @MobilePhone, ContactAddress = @ContactAddress, EMail = @EMail ")
        ' The SET list takes current values, while the WHERE key reads the original version set
        ' below, so a row whose SalesManID was edited is still found by its old key.
        sqlUpdateBuilder.Append("WHERE (SalesManID = @oldSalesManID) ")
        _sqlCmd = New SqlCommand(sqlUpdateBuilder.ToString, _sqlConn)
        SetSQL(_sqlCmd)
        _sqlCmd.Parameters("@oldSalesManID").SourceVersion = DataRowVersion.Original
        sdaSalesMan.UpdateCommand = _sqlCmd

        _sqlConn.Close()

    End Sub
    Private Sub SetSQL(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@SalesManID", SqlDbType.VarChar, 8, "SalesManID")
            .Add("@ChineseName", SqlDbType.VarChar, 8, "ChineseName")
            .Add("@EnglishName", SqlDbType.VarChar, 15, "EnglishName")
            .Add("@ContactPhone", SqlDbType.VarChar, 20, "ContactPhone")
            .Add("@MobilePhone", SqlDbType.VarChar, 10, "MobilePhone")
            .Add("@ContactAddress", SqlDbType.VarChar, 50, "ContactAddress")
            .Add("@EMail", SqlDbType.VarChar, 30, "EMail")

            .Add("@oldSalesManID", SqlDbType.VarChar, 8, "SalesManID")
            .Add("@oldChineseName", SqlDbType.VarChar, 8, "ChineseName")
            .Add("@oldEnglishName", SqlDbType.VarChar, 15, "EnglishName")
            .Add("@oldContactPhone", SqlDbType.VarChar, 20, "ContactPhone")
            .Add("@oldMobilePhone", SqlDbType.VarChar, 10, "MobilePhone")
            .Add("@oldContactAddress", SqlDbType.VarChar, 50, "ContactAddress")
            .Add("@oldEMail", SqlDbType.VarChar, 30, "EMail")
        End With
    End Sub

    ''' <summary>
    ''' Proposes the next SalesManID by reading the highest ID, optionally only among IDs that start
    ''' with strCriterial, and passing it to AutoIncreseNo. With no stored match it falls back to
    ''' "0001", or to FullString of the criterion with 4.
    ''' </summary>
    Public Function AddSalesManID(ByVal strCriterial As String) As String
        Dim sqlCmd As SqlCommand
        Dim u As New Utility
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlStr As New StringBuilder
        Dim sqlReader As SqlDataReader
        Dim nReturnID As String = ""
        sqlStr.Remove(0, sqlStr.Length)
        sqlStr.Append("SELECT MAX(SalesManID) AS MaxID ")
        sqlStr.Append(" From SalesMan  ")
        strCriterial = strCriterial.Trim
        If strCriterial <> "" Then
            ' Only the criterion's length goes into the SQL text, so "A1" gives
            ' LEFT(SalesManID,2)=@Criterial while the text itself travels as a parameter.
            sqlStr.Append("WHERE LEFT(SalesManID," & strCriterial.Length.ToString & ")=@Criterial")
        End If
        Try
            sqlCon.Open()
            sqlCmd = New Sqlclient.SqlCommand(sqlStr.ToString, sqlCon)
            If strCriterial <> "" Then
                sqlCmd.Parameters.AddWithValue("@Criterial", strCriterial)
            End If
            sqlReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' MAX over no rows still returns one row holding NULL, so this DBNull test is what
            ' detects an empty table or no prefix match.
            If sqlReader.Read AndAlso Not TypeOf sqlReader("MaxID") Is DBNull Then
                nReturnID = CType(sqlReader("MaxID"), String).Trim()
                nReturnID = u.AutoIncreseNo(nReturnID)
            End If
            sqlReader.Close()
            sqlCon.Close()
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            If sqlReader IsNot Nothing Then sqlReader.Close()
            sqlCon.Close()
        End Try
        If nReturnID = "" Then
            If strCriterial = "" Then
                nReturnID = "0001"
            Else
                nReturnID = strCriterial
                nReturnID = u.FullString(nReturnID, 4)
            End If
        End If
        Return nReturnID
    End Function

    ''' <summary>
    ''' Returns True when sp_INVCheckSalesManID yields 0; an empty result comes back as Nothing,
    ''' which CInt also turns into 0. Open runs before the Try, so a connection failure propagates
    ''' to the caller.
    ''' </summary>
    Public Function CheckSalesManID(ByVal CurrentID As String) As Boolean
        Dim sqlCmd As SqlCommand
        Dim strSpName As String = "sp_INVCheckSalesManID"
        Dim sqlCon As New SqlConnection(ConnectionString)
        sqlCmd = New SqlCommand(strSpName, sqlCon)
        sqlCon.Open()
        Dim bolResult As Boolean
        Try
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Parameters.Add("@SalesManID", SqlDbType.VarChar, 8)
            sqlCmd.Parameters("@SalesManID").Value = CurrentID
            bolResult = CInt(sqlCmd.ExecuteScalar) = 0
        Finally
            sqlCon.Close()
        End Try
        Return bolResult
    End Function

    ''' <summary>
    ''' Add, delete and modify all use UpdateDataSet, because the adapter picks the INSERT, UPDATE
    ''' or DELETE command for each row from its RowState.
    ''' </summary>
    Protected Overrides Function RunAddData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try

    End Function

    Protected Overrides Function RunDeleteData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function

    Protected Overrides Function RunModifyData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Writes the SalesMan table of inDS back and returns True only if Update finished; a Nothing
    ''' dataset returns False with no message.
    ''' </summary>
    Protected Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean
        Dim TableName As String
        Dim bolResult As Boolean
        If Not inDS Is Nothing Then
            TableName = "SalesMan"
            bolResult = False
            Try
                ' Without an earlier CreateDataSet, the full query runs with the current filter
                ' fields into a discarded dataset, only to obtain the write commands.
                If sdaSalesMan Is Nothing Then
                    CreateDataSet()
                End If
                sdaSalesMan.Update(inDS, TableName)
                bolResult = True
            Catch expSQL As SqlException
                SetErrorMsg(expSQL.Message, expSQL.Number)
            Catch ex As Exception
                SetErrorMsg(ex.Message)
            End Try
        End If
        Return bolResult
    End Function
End Class
