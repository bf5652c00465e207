Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' Data access for the program modules (Modules, frmSY118): ModuleID is the two-letter prefix of
''' the ProgramIDs it holds, SequenceNo orders the menu trees. CreateDataSet builds the write
''' commands too.
''' </summary>
Public Class SY118
    Inherits DALBase
    Private sdaModules As SqlDataAdapter
    Private mstrBegID As String = ""
    ''' <summary>
    ''' Until EndID is set, the Chr(255) bound admits every ID whose first character ranks below it.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    Private mstrModuleName As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property
    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) after the end value keeps IDs that extend it, such as "IN2" for an end of
            ' "IN", inside the range; size 11 leaves room for 10 characters plus this mark.
            mstrEndID = Value + Chr(255)
        End Set
    End Property
    ''' <summary>Matches names containing Value; "" applies no filter.</summary>
    Public WriteOnly Property ModuleName() As String
        Set(ByVal Value As String)
            mstrModuleName = Value
        End Set
    End Property

    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As New dsSY118
        Dim sqlSELECT As New StringBuilder
        sqlSELECT.Append("SELECT ModuleID, ModuleName, SequenceNo FROM Modules ")
        sqlSELECT.Append("WHERE ModuleID>=@BegID AND ModuleID<=@EndID ")
        If mstrModuleName <> "" Then sqlSELECT.Append("AND ModuleName LIKE @ModuleName ")
        sqlSELECT.Append("ORDER BY ModuleID")
        sdaModules = New SqlDataAdapter(sqlSELECT.ToString, ConnectionString)
        With sdaModules.SelectCommand.Parameters
            .Add("@BegID", SqlDbType.VarChar, 10).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 11).Value = mstrEndID
            ' Sized 32 for a 30-character name and the two wildcards; the parameter is sent even
            ' when the name clause is absent.
            .Add("@ModuleName", SqlDbType.VarChar, 32).Value = "%" & mstrModuleName & "%"
        End With
        sdaModules.Fill(ds, "Modules")
        ' Builds the write commands for the adapter just created.
        SetSqlCommand()
        Return ds
    End Function

    Private Sub SetSqlCommand()
        Dim cmd As SqlCommand
        ' A new module joins the menu group of its name (as 簿冊設定 in group 8); other names get none.
        cmd = New SqlCommand("INSERT INTO Modules(ModuleID, ModuleName, SequenceNo, GroupCode) SELECT @ModuleID, @ModuleName, @SequenceNo, (SELECT MIN(GroupCode) FROM ModuleGroup WHERE GroupName = @ModuleName); SELECT ModuleID, ModuleName, SequenceNo FROM Modules WHERE (ModuleID = @ModuleID)")
        ' MIN gives NULL when no ModuleGroup row has this name, so GroupCode is then stored as
        ' NULL, and gives one value when several groups share the name; the trailing SELECT sends
        ' the saved row back to the DataRow.
        SetSQL(cmd)
        sdaModules.InsertCommand = cmd
        cmd = New SqlCommand("DELETE FROM Modules WHERE (ModuleID = @oldModuleID)")
        SetSQL(cmd)
        sdaModules.DeleteCommand = cmd
        ' Only ModuleID, ModuleName and SequenceNo change; GroupCode keeps the value set at
        ' insert.
        cmd = New SqlCommand("UPDATE Modules SET ModuleID = @ModuleID, ModuleName = @ModuleName, SequenceNo = @SequenceNo WHERE (ModuleID = @oldModuleID)")
        SetSQL(cmd)
        sdaModules.UpdateCommand = cmd
    End Sub

    Private Sub SetSQL(ByVal cmd As SqlCommand)
        cmd.Connection = New SqlConnection(ConnectionString)
        With cmd.Parameters
            .Add("@ModuleID", SqlDbType.VarChar, 10, "ModuleID")
            .Add("@ModuleName", SqlDbType.VarChar, 30, "ModuleName")
            .Add("@SequenceNo", SqlDbType.VarChar, 2, "SequenceNo")
            ' The original ModuleID locates the stored row, so changing a module's code still
            ' updates or deletes the right record.
            .Add("@oldModuleID", SqlDbType.VarChar, 10, "ModuleID").SourceVersion = DataRowVersion.Original
        End With
    End Sub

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
            If sdaModules Is Nothing Then CreateDataSet()
            ' A zero-row DELETE or UPDATE raises DBConcurrencyException, which here only reports
            ' its text through the general Catch; a database error keeps its number.
            sdaModules.Update(inDS, "Modules")
            Return True
        Catch expSQL As SqlException
            SetErrorMsg(expSQL.Message, expSQL.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try
        Return False
    End Function
End Class
