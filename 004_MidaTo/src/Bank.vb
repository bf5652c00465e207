Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Data access for the Bank table. CreateDataSet builds the commands the updates use.
''' </summary>
Public Class Bank
    Inherits DALBase
    ''' <summary>
    ''' CreateDataSet builds this adapter. UpdateDataSet rebuilds it when it is Nothing.
    ''' </summary>
    Private sdaBank As SqlDataAdapter
    Private mstrBegID As String = ""
    Private mstrEndID As String = Chr(255)
    Private mstrBankAttribName As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) is appended so that codes starting with the given text pass the <= test.
            ' For example, "B1" also takes in "B100".
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public WriteOnly Property BankAttribName() As String
        Set(ByVal Value As String)
            mstrBankAttribName = Value
        End Set
    End Property

    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As New dsBank, sb As New StringBuilder
        sb.Append("SELECT BankID, BankAttribName, BankName, AccItemID FROM Bank WHERE BankID>=@BegID And BankID<=@EndID ")
        ' The name filter is added to the SQL only when it is set. The parameter is added either
        ' way, wrapped in % so that it matches anywhere in the name.
        If mstrBankAttribName <> "" Then sb.Append("And BankAttribName LIKE @BankAttribName ")
        sb.Append("ORDER BY BankID")
        sdaBank = New SqlDataAdapter(sb.ToString, ConnectionString)
        With sdaBank.SelectCommand.Parameters
            ' The range parameters are 9 characters long, so an 8-character BankID plus the
            ' appended Chr(255) still fits.
            .Add("@BegID", SqlDbType.VarChar, 9).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 9).Value = mstrEndID
            .Add("@BankAttribName", SqlDbType.VarChar, 100).Value = "%" & mstrBankAttribName & "%"
        End With
        Try
            sdaBank.Fill(ds, "Bank")
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        End Try

        ' The write commands are built even when Fill failed, so a later Update can still run.
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand
        cmd = New SqlCommand("INSERT INTO Bank(BankID, BankAttribName, BankName, AccItemID) VALUES (@BankID, @BankAttribName, @BankName, @AccItemID)", cnn)
        AddParameters(cmd)
        sdaBank.InsertCommand = cmd
        cmd = New SqlCommand("UPDATE Bank SET BankID = @BankID, BankAttribName = @BankAttribName, BankName = @BankName, AccItemID = @AccItemID WHERE BankID = @oldBankID", cnn)
        AddParameters(cmd)
        ' The WHERE clause uses the Original BankID, so a bank whose code was edited still finds
        ' its stored row.
        cmd.Parameters.Add("@oldBankID", SqlDbType.VarChar, 8, "BankID").SourceVersion = DataRowVersion.Original
        sdaBank.UpdateCommand = cmd
        cmd = New SqlCommand("DELETE FROM Bank WHERE BankID = @BankID", cnn)
        cmd.Parameters.Add("@BankID", SqlDbType.VarChar, 8, "BankID")
        sdaBank.DeleteCommand = cmd
        Return ds
    End Function

    Private Sub AddParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@BankID", SqlDbType.VarChar, 8, "BankID")
            .Add("@BankAttribName", SqlDbType.VarChar, 50, "BankAttribName")
            .Add("@BankName", SqlDbType.VarChar, 50, "BankName")
            .Add("@AccItemID", SqlDbType.VarChar, 10, "AccItemID")
        End With
    End Sub

    ''' <summary>True when the code is free.</summary>
    Public Function CheckBankID(ByVal CurrentID As String) As Boolean
        ' The stored procedure returns a count for the code, and 0 means the code is not in use.
        ' Open runs outside the Try, so a connection failure reaches the caller.
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("sp_INVCheckBankID", cnn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@BankID", SqlDbType.VarChar, 8).Value = CurrentID
        cnn.Open()
        Dim iNo As Integer
        Try
            iNo = CInt(cmd.ExecuteScalar)
        Finally
            cnn.Close()
        End Try
        Return iNo = 0
    End Function

    ''' <summary>
    ''' Adding, deleting and modifying all run the same single Update. It sends every inserted,
    ''' changed and deleted row of the Bank table.
    ''' </summary>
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
            If sdaBank Is Nothing Then CreateDataSet()
            sdaBank.Update(inDS, "Bank")
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
        Return True
    End Function
End Class
