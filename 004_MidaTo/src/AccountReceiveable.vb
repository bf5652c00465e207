' Loads receivable receipts and their detail lines into a two-table DataSet, then writes edits
' back and refreshes customer balances. The write-only properties fill filter fields. SetSQL turns
' those fields into a WHERE fragment, and AddSelectCommand turns them into matching parameters;
' both SELECTs in CreateDataSet share the two. CreateDataSet must run first because it creates
' both adapters and, via SetSqlcommand, their insert, update and delete commands, which the Run*
' and Update* methods reuse. Each write path collects the affected customers before writing and
' recalculates their balances after the adapters finish.
Imports System.Text
Imports System.Data.SqlClient

Imports SBPDAL.DALBase


Public Class AccountReceiveable
  Inherits SBPDAL.DALBase

  ''' <summary>
  ''' These names are the DataTable names inside the DataSet as well as the SQL tables, and the
  ''' write methods look tables up by them.
  ''' </summary>
  Private Const MasterTableName As String = "AccountReceivableMaster"
  Private Const DetailTableName As String = "AccountReceivableDetail"

  ''' <summary>
  ''' Created by CreateDataSet and reused by every write method; they stay Nothing until
  ''' CreateDataSet has run on this instance.
  ''' </summary>
  Private sdaReceivableMaster As SqlDataAdapter
  Private sdaReceivableDetail As SqlDataAdapter

  Private mstrBegID As String = ""
  ''' <summary>
  ''' Chr(255) as the default upper bound sorts above ordinary characters, so with no EndID set the
  ''' ID range is effectively open.
  ''' </summary>
  Private mstrEndID As String = Chr(255)
  ''' <summary>
  ''' These defaults act as an open date range, and the setters never leave them empty, so SetSQL
  ''' always adds both ReceiveDate clauses.
  ''' </summary>
  Private mstrBegDate As String = "1911/1/1"
  Private mstrEndDate As String = "9999/12/31"
  Private mstrCustomerName As String = ""
  Private mstrBankID As String = ""
  ''' <summary>
  ''' Due-date and check-number bounds start empty, which keeps their clauses out of SetSQL and the
  ''' due-date parameters out of AddSelectCommand.
  ''' </summary>
  Private mstrBegDueDate As String = ""
  Private mstrEndDueDate As String = ""
  Private mstrBegCheckNo As String = ""
  Private mstrEndCheckNo As String = ""

  Public WriteOnly Property BegDate() As String
    Set(ByVal Value As String)
      mstrBegDate = Value
      ' A value that is not a date falls back to the open lower bound; for example, "abc" becomes
      ' "1911/1/1".
      mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
    End Set
  End Property

  Public WriteOnly Property EndDate() As String
    Set(ByVal Value As String)
      mstrEndDate = Value
      mstrEndDate = IIf(IsDate(Value), Value, "9999/12/31").ToString
    End Set
  End Property

  Public WriteOnly Property BegID() As String
    Set(ByVal Value As String)
      mstrBegID = Value
    End Set
  End Property

  Public WriteOnly Property EndID() As String
    Set(ByVal Value As String)
      ' The appended Chr(255) keeps IDs that begin with the given value inside the range; for
      ' example, EndID "R1" allows "R105" because "R105" sorts before "R1" & Chr(255).
      mstrEndID = Value & Chr(255)
    End Set
  End Property

  Public WriteOnly Property CustomerName() As String
    Set(ByVal Value As String)
      mstrCustomerName = Value
    End Set
  End Property

  Public WriteOnly Property BankID() As String
    Set(ByVal Value As String)
      mstrBankID = Value
    End Set
  End Property

  Public WriteOnly Property BegDueDate() As String
    Set(ByVal Value As String)
      mstrBegDueDate = Value
    End Set
  End Property

  Public WriteOnly Property EndDueDate() As String
    Set(ByVal Value As String)
      mstrEndDueDate = Value
    End Set
  End Property

  Public WriteOnly Property BegNo() As String
    Set(ByVal Value As String)
      mstrBegCheckNo = Value
    End Set
  End Property

  Public WriteOnly Property EndNo() As String
    Set(ByVal Value As String)
      mstrEndCheckNo = Value
    End Set
  End Property

  ''' <summary>
  ''' Fills the master table with receipts matching the filters, then fills the detail table with
  ''' lines whose receipts match the same filters, and relates the two. Errors are recorded through
  ''' SetErrorMsg rather than thrown, so the caller may get a partly filled DataSet.
  ''' </summary>
  Public Overrides Function CreateDataSet() As DataSet
    Dim strConnectionString As String = ConnectionString
    Dim strSQL As StringBuilder = New StringBuilder
    Dim dsReceiveable As DataSet = New DataSet
    Dim strCriterial As String = SetSQL()

    Try
      With strSQL
        .Remove(0, strSQL.Length)
        .Append("SELECT  ReceiveID, CONVERT(Varchar,ReceiveDate,111) AS ReceiveDate, AccountReceivableMaster.CustomerID, ReceiveCash, ReceiveCheck, NoteNo,CONVERT(Varchar, DueDate,111) AS DueDate, BankID, AccountNo, Discount, Remittance, AccountReceivableMaster.Advance, Others, ReceiveAmount, TotalBalance, VoucID, ReceiveType , Customer.CustomerAttribName,AccountReceivableMaster.Notes  FROM  AccountReceivableMaster ")
        .Append("LEFT JOIN Customer ON AccountReceivableMaster.CustomerID = Customer.CustomerID ")
        ' The ID range is always applied; SetSQL's fragment follows it, which is why every
        ' fragment clause starts with "And".
        .Append("WHERE ReceiveID>=@BegID And ReceiveID <=@EndID ")
        .Append(strCriterial)
        .Append("ORDER BY AccountReceivableMaster.ReceiveID")
      End With
      sdaReceivableMaster = New SqlDataAdapter(strSQL.ToString, strConnectionString)
      AddSelectCommand(sdaReceivableMaster.SelectCommand)
      sdaReceivableMaster.Fill(dsReceiveable, MasterTableName)
      With strSQL
        .Remove(0, strSQL.Length)
        .Append("SELECT AccountReceivableDetail.* FROM AccountReceivableDetail ")
        .Append("INNER JOIN AccountReceivableMaster ON AccountReceivableDetail.ReceiveID =AccountReceivableMaster.ReceiveID ")
        .Append("LEFT JOIN Customer ON AccountReceivableMaster.CustomerID = Customer.CustomerID ")
        ' The detail query joins the master and Customer tables so that the same criteria
        ' fragment, which refers to master and Customer columns, can be reused unchanged.
        .Append("WHERE AccountReceivableDetail.ReceiveID>=@BegID And AccountReceivableDetail.ReceiveID<=@EndID ")
        .Append(strCriterial)
        .Append("ORDER BY AccountReceivableDetail.ReceiveID , AccountReceivableDetail.DeliveryID")
      End With
      sdaReceivableDetail = New SqlDataAdapter(strSQL.ToString, strConnectionString)
      AddSelectCommand(sdaReceivableDetail.SelectCommand)
      sdaReceivableDetail.Fill(dsReceiveable, DetailTableName)

      Dim dtSource As DataTable = dsReceiveable.Tables(MasterTableName)
      Dim dtTarget As DataTable = dsReceiveable.Tables(DetailTableName)
      ' The relation on ReceiveID links each master row to its detail rows under the name
      ' AccountReceive.
      Dim dr As DataRelation = _
            CreateDataRelation(dtSource, dtTarget, "ReceiveID", "AccountReceive")
      dsReceiveable.Relations.Add(dr)

      sdaReceivableDetail.Fill(dsReceiveable, "AccountReceivableMaster.AccountReceive")

    Catch ex As Exception
      SetErrorMsg(ex.Message)
    End Try
    ' Write commands are attached only once both adapters exist, because SetSqlcommand assigns
    ' commands on both.
    If Not sdaReceivableMaster Is Nothing And Not sdaReceivableDetail Is Nothing Then SetSqlcommand()
    Return dsReceiveable
  End Function

  ''' <summary>
  ''' Builds the optional part of the WHERE clause, adding one condition for each non-empty filter
  ''' field and skipping empty ones. The result is appended after the ID range in both SELECTs, and
  ''' AddSelectCommand must provide a parameter for every placeholder used here.
  ''' </summary>
  Private Function SetSQL() As String
    Dim strSQL As StringBuilder = New StringBuilder

    With strSQL
      If mstrBegDate <> "" Then .Append("And ReceiveDate>=@BegDate ")
      If mstrEndDate <> "" Then .Append("And ReceiveDate<=@EndDate ")
      If mstrCustomerName <> "" Then .Append("And Customer.CustomerAttribName Like @CustomerName ")
      If mstrBankID <> "" Then .Append("And BankID=@BankID ")
      If mstrBegDueDate <> "" Then .Append("And DueDate>=@BegDueDate ")
      If mstrEndDueDate <> "" Then .Append("And DueDate<=@EndDueDate ")
      If mstrBegCheckNo <> "" Then .Append("And CheckNo>=@BegCheckNo ")
      If mstrEndCheckNo <> "" Then .Append("And CheckNo<=@EndCheckNo ")
    End With
    Return strSQL.ToString
  End Function

  ''' <summary>
  ''' Parameters for the ID, date, name, bank and check filters are added whether or not SetSQL used
  ''' them. The due-date parameters are added only when their values are non-empty, which matches
  ''' the only cases in which SetSQL writes those placeholders.
  ''' </summary>
  Private Sub AddSelectCommand(ByVal cmd As SqlCommand)
    With cmd
      .Parameters.Add("@BegID", SqlDbType.VarChar, 10)
      .Parameters.Add("@EndID", SqlDbType.VarChar, 10)
      .Parameters.Add("@BegDate", SqlDbType.DateTime, 10)
      .Parameters.Add("@EndDate", SqlDbType.DateTime, 10)
      .Parameters.Add("@CustomerName", SqlDbType.NVarChar, 22)
      .Parameters.Add("@BankID", SqlDbType.VarChar, 8)
      .Parameters.Add("@BegCheckNo", SqlDbType.VarChar, 10)
      .Parameters.Add("@EndCheckNo", SqlDbType.VarChar, 10)

      .Parameters("@BegID").Value = mstrBegID
      .Parameters("@EndID").Value = mstrEndID
      .Parameters("@BegDate").Value = mstrBegDate
      .Parameters("@EndDate").Value = mstrEndDate
      ' Wrapping the name in % turns the Like into a contains match; for example, "abc" matches
      ' any name containing "abc", and an empty name matches all names.
      .Parameters("@CustomerName").Value = "%" & mstrCustomerName & "%"
      .Parameters("@BankID").Value = mstrBankID
      .Parameters("@BegCheckNo").Value = mstrBegCheckNo
      .Parameters("@EndCheckNo").Value = mstrEndCheckNo

      If mstrBegDueDate <> "" Then
        .Parameters.Add("@BegDueDate", SqlDbType.DateTime)
        .Parameters("@BegDueDate").Value = mstrBegDueDate
      End If
      If mstrEndDueDate <> "" Then
        .Parameters.Add("@EndDueDate", SqlDbType.DateTime)
        .Parameters("@EndDueDate").Value = mstrEndDueDate
      End If
    End With
  End Sub

  ''' <summary>
  ''' Gives both adapters their insert, delete and update commands, each built on one shared
  ''' connection. That connection is closed again at the end; DataAdapter.Update opens a closed
  ''' connection itself when it runs the commands.
  ''' </summary>
  Private Sub SetSqlcommand()
    Dim strSQL As StringBuilder = New StringBuilder
    Dim cn As SqlConnection = New SqlConnection(ConnectionString)
    cn.Open()

    Dim cmd As SqlCommand
    'INSERT Command
    With strSQL
      .Remove(0, strSQL.Length)
      .Append("INSERT INTO AccountReceivableMaster (ReceiveID, ReceiveDate, CustomerID, ReceiveCash, ReceiveCheck, NoteNo, DueDate, BankID, AccountNo, Discount, Remittance, Advance, Others, ReceiveAmount, TotalBalance, VoucID, ReceiveType,Notes) VALUES (@ReceiveID, @ReceiveDate, @CustomerID, @ReceiveCash, @ReceiveCheck, @NoteNo, @DueDate, @BankID, @AccountNo, @Discount, @Remittance, @Advance, @Others, @ReceiveAmount, @TotalBalance, @VoucID, @ReceiveType,@Notes)")
    End With
    cmd = New SqlCommand(strSQL.ToString, cn)
    AddMasterParameters(cmd)
    sdaReceivableMaster.InsertCommand = cmd

    'Delete Command
    With strSQL
      .Remove(0, strSQL.Length)
      .Append("DELETE FROM AccountReceivableMaster WHERE ReceiveID = @ReceiveID")
    End With
    cmd = New SqlCommand(strSQL.ToString, cn)
    AddMasterParameters(cmd)
    sdaReceivableMaster.DeleteCommand = cmd

    'Update Command
    With strSQL
      .Remove(0, strSQL.Length)
      .Append("UPDATE AccountReceivableMaster SET ReceiveID = @ReceiveID, ReceiveDate = @ReceiveDate, CustomerID = @CustomerID, ReceiveCash = @ReceiveCash, ReceiveCheck = @ReceiveCheck, NoteNo = @NoteNo, DueDate = @DueDate, BankID = @BankID, AccountNo = @AccountNo, Discount = @Discount, Remittance = @Remittance, Advance = @Advance, Others = @Others, ReceiveAmount = @ReceiveAmount, TotalBalance = @TotalBalance, VoucID = @VoucID, ReceiveType = @ReceiveType,Notes=@Notes ")
      ' The row is located by its original key, so a receipt whose ReceiveID was edited in the
      ' DataSet still updates the correct database row.
      .Append("WHERE ReceiveID = @oldReceiveID ")
    End With
    cmd = New SqlCommand(strSQL.ToString, cn)
    AddMasterParameters(cmd)
    ' This parameter reads the Original row version, while @ReceiveID from AddMasterParameters
    ' supplies the new value.
    cmd.Parameters.Add("@oldReceiveID", SqlDbType.VarChar, 10, "ReceiveID")
    cmd.Parameters("@oldReceiveID").SourceVersion = DataRowVersion.Original
    sdaReceivableMaster.UpdateCommand = cmd

    ' Detail Table
    'INSERT Command
    With strSQL
      .Remove(0, strSQL.Length)
      .Append("INSERT INTO AccountReceivableDetail(ReceiveID, DeliveryID, Balance) VALUES (@ReceiveID, @DeliveryID, @Balance) ")
    End With
    cmd = New SqlCommand(strSQL.ToString, cn)
    AddDetailParameters(cmd)
    sdaReceivableDetail.InsertCommand = cmd

    'Delete Command
    With strSQL
      .Remove(0, strSQL.Length)
      .Append("DELETE FROM AccountReceivableDetail WHERE DeliveryID = @DeliveryID AND ReceiveID = @ReceiveID")
    End With
    cmd = New SqlCommand(strSQL.ToString, cn)
    AddDetailParameters(cmd)
    sdaReceivableDetail.DeleteCommand = cmd

    'Update Command
    With strSQL
      .Remove(0, strSQL.Length)
      ' Detail rows are keyed by ReceiveID and DeliveryID together, so both parts of the old key
      ' come from the Original row version.
      .Append("UPDATE AccountReceivableDetail SET ReceiveID = @ReceiveID, DeliveryID = @DeliveryID, Balance = @Balance WHERE (DeliveryID = @oldDeliveryID) AND (ReceiveID = @oldReceiveID)")
    End With
    cmd = New SqlCommand(strSQL.ToString, cn)
    AddDetailParameters(cmd)
    cmd.Parameters.Add("@oldReceiveID", SqlDbType.VarChar, 10, "ReceiveID")
    cmd.Parameters.Add("@oldDeliveryID", SqlDbType.VarChar, 10, "DeliveryID")
    cmd.Parameters("@oldReceiveID").SourceVersion = DataRowVersion.Original
    cmd.Parameters("@oldDeliveryID").SourceVersion = DataRowVersion.Original
    sdaReceivableDetail.UpdateCommand = cmd
    cn.Close()
  End Sub

  ''' <summary>
  ''' Each parameter is bound to the DataTable column of the same name, so the adapter takes its
  ''' value from the row it is writing.
  ''' </summary>
  Private Sub AddMasterParameters(ByVal cmd As SqlCommand)
    With cmd.Parameters
      .Add("@ReceiveID", SqlDbType.VarChar, 10, "ReceiveID")
      .Add("@ReceiveDate", SqlDbType.DateTime, 10, "ReceiveDate")
      .Add("@CustomerID", SqlDbType.VarChar, 8, "CustomerID")
      .Add("@ReceiveCash", SqlDbType.Decimal, 9, "ReceiveCash")
      .Add("@ReceiveCheck", SqlDbType.Decimal, 9, "ReceiveCheck")
      .Add("@NoteNo", SqlDbType.VarChar, 10, "NoteNo")
      .Add("@DueDate", SqlDbType.DateTime, 10, "DueDate")
      .Add("@BankID", SqlDbType.VarChar, 8, "BankID")
      .Add("@AccountNo", SqlDbType.VarChar, 10, "AccountNo")
      .Add("@Discount", SqlDbType.Decimal, 9, "Discount")
      .Add("@Remittance", SqlDbType.Decimal, 9, "Remittance")
      .Add("@Advance", SqlDbType.Decimal, 9, "Advance")
      .Add("@Others", SqlDbType.Decimal, 9, "Others")
      .Add("@ReceiveAmount", SqlDbType.Decimal, 9, "ReceiveAmount")
      .Add("@TotalBalance", SqlDbType.Decimal, 9, "TotalBalance")
      .Add("@ReceiveType", SqlDbType.VarChar, 1, "ReceiveType")
      .Add("@VoucID", SqlDbType.VarChar, 10, "VoucID")
      .Add("@Notes", SqlDbType.VarChar, 100, "Notes")
    End With
  End Sub

  Private Sub AddDetailParameters(ByVal cmd As SqlCommand)
    With cmd.Parameters
      .Add("@ReceiveID", SqlDbType.VarChar, 10, "ReceiveID")
      .Add("@DeliveryID", SqlDbType.VarChar, 10, "DeliveryID")
      .Add("@Balance", SqlDbType.Decimal, 9, "Balance")
    End With
  End Sub

  ''' <summary>
  ''' Proposes the next receipt ID for a prefix. An empty argument uses today's date, and a date
  ''' string is turned into its date prefix through Utility.AutoDateToString. If no stored ID has
  ''' the prefix, the result is the prefix followed by "01"; otherwise it is the largest matching ID
  ''' passed through Utility.AutoIncreseNo.
  ''' </summary>
  Public Function AddReceiveID(ByVal strCriterial As String) As String
    Dim strReceiveID As String = ""
    Dim objUtility As Utility = New Utility

    If strCriterial = "" Then
      strCriterial = objUtility.AutoDateToString(Today)
    ElseIf IsDate(strCriterial) Then
      strCriterial = objUtility.AutoDateToString(CDate(strCriterial))
    End If
    strReceiveID = strCriterial & "01"
    Dim intCodeLen As Integer = Len(strCriterial)

    Dim strSQL As String
    Dim cn As SqlConnection = Nothing
    Try
      cn = New SqlConnection(ConnectionString)
      cn.Open()
      strSQL = ""
      strSQL &= "SELECT Max(ReceiveID) As MaxID FROM AccountReceivableMaster "
      ' The prefix match compares the first Len(prefix) characters of each ReceiveID with the
      ' prefix.
      If strCriterial <> "" Then strSQL &= "WHERE LEFT(ReceiveID," & intCodeLen.ToString & ") = @Criterial "
      Dim cmd As SqlCommand = New SqlCommand(strSQL, cn)
      If strCriterial <> "" Then cmd.Parameters.Add("@Criterial", SqlDbType.VarChar).Value = strCriterial
      Dim dr As SqlDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
      If dr.Read Then
        ' A NULL maximum means no ID has this prefix yet, so the prefix-plus-"01" default is kept.
        If Not TypeOf (dr("MaxID")) Is DBNull Then
          strReceiveID = dr.GetString(0)
          Dim objUtility1 As Utility = New Utility
          strReceiveID = objUtility1.AutoIncreseNo(strReceiveID)
        End If
      End If
      dr.Close()
      cn.Close()
    Catch ex As Exception
      ' Errors are swallowed, and the method still returns the default ID built before the query.
      If Not cn Is Nothing Then cn.Close()
      Dim errStr As String = ex.Message
    End Try
    Return strReceiveID
  End Function

  ''' <summary>
  ''' Returns True when sp_INVCheckReceiveID returns 0 for the given ID. Query errors are not caught
  ''' here; the Finally block only closes the connection before the exception reaches the caller.
  ''' </summary>
  Public Function CheckReceiveID(ByVal CurrentID As String) As Boolean
    Dim cn As SqlConnection = New SqlConnection(ConnectionString)
    Dim cmd As SqlCommand = New SqlCommand("sp_INVCheckReceiveID", cn)
    cn.Open()
    cmd.CommandType = CommandType.StoredProcedure
    cmd.Parameters.Add("@ReceiveID", SqlDbType.NVarChar, 10)
    cmd.Parameters("@ReceiveID").Value = CurrentID
    Try
      CheckReceiveID = (CInt(cmd.ExecuteScalar()) = 0)
    Finally
      cn.Close()
    End Try
  End Function

  ''' <summary>
  ''' Adding rows goes through the full UpdateDataSet path, so new masters and details are written
  ''' in the same order and balances are refreshed in the same way.
  ''' </summary>
  Protected Overrides Function RunAddData(ByRef inDS As DataSet) As Boolean
    Try
      Return UpdateDataSet(inDS)
    Catch ex As Exception
      SetErrorMsg(ex.Message)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Detail rows are sent before master rows, so child lines are deleted before the receipts they
  ''' belong to.
  ''' </summary>
  Protected Overrides Function RunDeleteData(ByRef inDS As DataSet) As Boolean
    Dim customers As ArrayList = ChangedCustomers(inDS)
    Try
      If Not inDS.Tables(DetailTableName).GetChanges Is Nothing Then
        sdaReceivableDetail.Update(inDS, DetailTableName)
      End If

      If Not inDS.Tables(MasterTableName).GetChanges Is Nothing Then
        sdaReceivableMaster.Update(inDS, MasterTableName)
      End If
      UpdateBalances(customers)
    Catch exSql As SqlException
      SetErrorMsg(exSql.Message, exSql.Number)
      Return False
    Catch ex As Exception
      SetErrorMsg(ex.Message)
      Return False
    End Try
    Return True
  End Function

  ''' <summary>
  ''' Sends only rows in the Modified state, masters first, and leaves added or deleted rows
  ''' untouched.
  ''' </summary>
  Protected Overrides Function RunModifyData(ByRef inDS As DataSet) As Boolean
    Dim customers As ArrayList = ChangedCustomers(inDS)
    Try
      Dim dtSource As DataTable = inDS.Tables(MasterTableName).GetChanges(DataRowState.Modified)
      If Not dtSource Is Nothing Then
        sdaReceivableMaster.Update(dtSource)
      End If

      Dim dtTarget As DataTable = inDS.Tables(DetailTableName).GetChanges(DataRowState.Modified)
      If Not dtTarget Is Nothing Then
        sdaReceivableDetail.Update(dtTarget)
      End If
      UpdateBalances(customers)
    Catch exSql As SqlException
      SetErrorMsg(exSql.Message, exSql.Number)
      Return False
    Catch ex As Exception
      SetErrorMsg(ex.Message)
      Return False
    End Try
    Return True
  End Function

  ''' <summary>
  ''' Writes only the master table and reports success when the adapter reports at least one
  ''' affected row. Errors are recorded and give False; CreateDataSet must already have created the
  ''' master adapter.
  ''' </summary>
  Public Function UpdateMaster(ByRef inDS As DataSet) As Boolean
    Dim blnUpdated As Boolean = False
    Dim intCount As Integer
    Try
      Dim dtMaster As DataTable = inDS.Tables(MasterTableName)
      If Not dtMaster Is Nothing Then
        intCount = sdaReceivableMaster.Update(dtMaster)
        UpdateBalances(ChangedCustomers(inDS))
      End If
      blnUpdated = (intCount > 0)
    Catch exSql As SqlException
      SetErrorMsg(exSql.Message, exSql.Number)
    Catch ex As Exception
      SetErrorMsg(ex.Message)
    End Try
    Return blnUpdated
  End Function

  ''' <summary>
  ''' Writes all pending master changes before detail changes, so a new receipt exists before its
  ''' lines are inserted. Balances are refreshed only after both tables are written. A Nothing
  ''' DataSet falls through to the Boolean default, which is False.
  ''' </summary>
  Protected Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean

    If Not inDS Is Nothing Then
      Dim blnUpdated As Boolean = False, customers As ArrayList = ChangedCustomers(inDS)
      Try
        ' Missing adapters are created by running CreateDataSet, which also reruns the query with
        ' the current filter fields; its result is discarded.
        If sdaReceivableMaster Is Nothing Or sdaReceivableDetail Is Nothing Then CreateDataSet()
        If Not inDS.Tables(MasterTableName).GetChanges Is Nothing Then
          sdaReceivableMaster.Update(inDS, MasterTableName)
        End If
        If Not inDS.Tables(DetailTableName).GetChanges Is Nothing Then
          sdaReceivableDetail.Update(inDS, DetailTableName)
        End If
        UpdateBalances(customers)
        blnUpdated = True

      Catch exSql As SqlException
        SetErrorMsg(exSql.Message, exSql.Number)
      Catch ex As Exception
        SetErrorMsg(ex.Message)
      End Try
      Return blnUpdated
    End If

  End Function

  ''' <summary>The customers of the receipts held in inDS, taken before a write removes deleted rows.</summary>
  Private Function ChangedCustomers(ByVal inDS As DataSet) As ArrayList
    Return ChangedParties(inDS.Tables(MasterTableName), "Customer")
  End Function

  ''' <summary>
  ''' Brings the customers' sales (Received), advance and credit balance in line with their
  ''' receipts (sp_ARBalance).
  ''' </summary>
  Private Sub UpdateBalances(ByVal customers As ArrayList)
    UpdatePartyBalances(ConnectionString, "sp_ARBalance", "Customer", customers)
  End Sub

End Class
