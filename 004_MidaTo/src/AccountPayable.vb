' Loads accounts-payable payments and their detail lines from SQL Server into one DataSet,
' filtered by the values set through the write-only properties, and writes changes back.
' CreateDataSet builds both select adapters with the same filter text from SetSQL and the same
' parameters from AddSelectCommand, relates the two tables on PaymentID, and then calls
' SetSqlCommand to give each adapter its insert, update and delete commands. RunDeleteData,
' RunModifyData and UpdateMaster reuse those adapters, so they depend on CreateDataSet having run
' first, while UpdateDataSet builds the adapters itself when they are missing. The write paths
' then recompute the balances of the suppliers in the master table through sp_APBalance.
Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL
Public Class AccountPayable
    Inherits DALBase
    ''' <summary>
    ''' Each name is both the SQL table and the DataSet table key, so the relation and the Update
    ''' calls find the filled tables under these names.
    ''' </summary>
    Private Const MasterTableName As String = "AccountPayableMaster"
    Private Const DetailTableName As String = "AccountPayableDetail"
    ''' <summary>
    ''' Built by CreateDataSet and given write commands by SetSqlCommand; they stay Nothing until
    ''' CreateDataSet has run.
    ''' </summary>
    Private sdaPayableMaster As SqlDataAdapter
    Private sdaPayableDetail As SqlDataAdapter

    ''' <summary>
    ''' The ID and pay-date fields start at wide bounds so an unset filter still gives valid SQL,
    ''' while the empty-string fields leave their condition out of SetSQL.
    ''' </summary>
    Private mstrBegID As String = ""
    Private mstrEndID As String = Chr(255)
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "9999/12/31"
    Private mstrSupplierName As String = ""
    Private mstrBankID As String = ""
    Private mstrBegDueDate As String = ""
    Private mstrEndDueDate As String = ""
    Private mstrBegCheckNo As String = ""
    Private mstrEndCheckNo As String = ""

    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            mstrBegDate = Value
            ' Text that IsDate rejects, the empty string included, falls back to the default, so
            ' this field is never empty and SetSQL always adds the lower PayDate bound; for
            ' example "abc" becomes "1911/1/1".
            mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
        End Set
    End Property

    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            mstrEndDate = Value
            ' Same fallback as BegDate: non-date text becomes "9999/12/31", which keeps the upper
            ' PayDate bound in the query.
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
            ' The appended Chr(255) sorts after IDs that begin with the given text, so an end of
            ' "P001" still admits "P0015" wherever the collation places Chr(255) after those
            ' characters.
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public WriteOnly Property SupplierName() As String
        Set(ByVal Value As String)
            ' Matched as a substring with LIKE, because AddSelectCommand wraps the value in %
            ' signs; an empty value leaves the supplier condition out.
            mstrSupplierName = Value
        End Set
    End Property

    Public WriteOnly Property BankID() As String
        Set(ByVal Value As String)
            mstrBankID = Value
        End Set
    End Property

    Public WriteOnly Property BegDueDate() As String
        Set(ByVal Value As String)
            ' Empty means no lower due-date condition, and AddSelectCommand then adds no
            ' @BegDueDate parameter either.
            mstrBegDueDate = Value
        End Set
    End Property

    Public WriteOnly Property EndDueDate() As String
        Set(ByVal Value As String)
            ' Empty means no upper due-date condition and no @EndDueDate parameter.
            mstrEndDueDate = Value
        End Set
    End Property

    Public WriteOnly Property BegNo() As String
        Set(ByVal Value As String)
            ' NoteNo is compared as text, so "100" sorts below "99" in this range.
            mstrBegCheckNo = Value
        End Set
    End Property

    Public WriteOnly Property EndNo() As String
        Set(ByVal Value As String)
            mstrEndCheckNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the master query, then the detail query with the same filter, relates the two tables
    ''' and attaches the write commands. Errors are recorded with SetErrorMsg rather than thrown, so
    ''' the caller receives whatever tables were filled before the failure.
    ''' </summary>
    Public Overrides Function CreateDataSet() As DataSet
        Dim strCon As String = ConnectionString, dts As DataSet
        Dim sb As New StringBuilder
        dts = New DataSet
        ' The filter is built once from the current fields, so properties set after this point do
        ' not affect this load.
        Dim strCriterial As String = SetSQL()

        Try
            sb.Remove(0, sb.Length)
            '設定主檔的SelectCommand
            sb.Append("SELECT PaymentID, CONVERT(Varchar,PayDate,111) AS PayDate, AccountPayableMaster.SupplierID, PayCash, PayCheck, NoteNo, CONVERT(Varchar,DueDate,111) AS DueDate, BankID, AccountNo, Discount, Remittance, AccountPayableMaster.Prepaid, Others, PayAmount, TotalBalance, VoucID, PrepaidType , Supplier.SupplierAttribName,AccountPayableMaster.Notes FROM AccountPayableMaster ")
            sb.Append("LEFT JOIN Supplier ON AccountPayableMaster.SupplierID = Supplier.SupplierID ")
            ' The ID range is always present, so every piece SetSQL returns can begin with And.
            sb.Append("WHERE PaymentID>=@BegID And PaymentID<=@EndID ")
            sb.Append(strCriterial)
            sdaPayableMaster = New SqlDataAdapter(sb.ToString(), strCon)
            ' Both select commands receive the full parameter set, including parameters for
            ' conditions SetSQL left out, which the SQL text then simply does not reference.
            AddSelectCommand(sdaPayableMaster.SelectCommand)
            sdaPayableMaster.Fill(dts, MasterTableName)

            '設定明細檔的SelectCommand
            sb.Remove(0, sb.Length)
            sb.Append("SELECT AccountPayableDetail.* From AccountPayableDetail ")
            ' These joins let the shared filter text, which names PayDate, DueDate, BankID, NoteNo
            ' and SupplierAttribName, resolve against the detail query as well.
            sb.Append("INNER JOIN AccountPayableMaster ON AccountPayableDetail.PaymentID = AccountPayableMaster.PaymentID ")
            sb.Append("LEFT JOIN Supplier ON AccountPayableMaster.SupplierID = Supplier.SupplierID ")
            sb.Append("WHERE AccountPayableDetail.PaymentID>=@BegID And AccountPayableDetail.PaymentID<=@EndID ")
            sb.Append(strCriterial)
            sdaPayableDetail = New SqlDataAdapter(sb.ToString(), strCon)
            AddSelectCommand(sdaPayableDetail.SelectCommand)
            sdaPayableDetail.Fill(dts, DetailTableName)

            '建立主-明細檔之DataRelation
            Dim dtmMaster As DataTable = dts.Tables(MasterTableName)
            Dim dtmDetail As DataTable = dts.Tables(DetailTableName)
            Dim strColumnName As String = "PaymentID"
            Dim strRelationName As String = "AccountPayable"
            ' PaymentID is the column both tables share, so each detail row hangs under the
            ' payment it belongs to.
            Dim drr As DataRelation = CreateDataRelation(dtmMaster, dtmDetail, strColumnName, strRelationName)
            dts.Relations.Add(drr)

            '設定單一資料表with Relation
            sdaPayableDetail.Fill(dts, MasterTableName & "." & strRelationName)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try

        '設定Command's connection,Add its Parameters
        If Not sdaPayableMaster Is Nothing And Not sdaPayableDetail Is Nothing Then SetSqlCommand()
        Return dts
    End Function

    Private Function SetSQL() As String
        Dim sb As New StringBuilder
        If mstrBegDate <> "" Then
            sb.Append("And PayDate>=@BegDate ")
        End If
        If mstrEndDate <> "" Then
            sb.Append("And PayDate<=@EndDate ")
        End If
        If mstrSupplierName <> "" Then
            sb.Append("And Supplier.SupplierAttribName LIKE @SupplierName ")
        End If
        If mstrBankID <> "" Then
            sb.Append("And BankID=@BankID ")
        End If
        If mstrBegDueDate <> "" Then
            sb.Append("And DueDate>=@BegDueDate ")
        End If
        If mstrEndDueDate <> "" Then
            sb.Append("And DueDate<=@EndDueDate ")
        End If
        If mstrBegCheckNo <> "" Then
            sb.Append("And NoteNo >=@BegCheckNo ")
        End If
        If mstrEndCheckNo <> "" Then
            sb.Append("And NoteNo<=@EndCheckNo ")
        End If
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Adds every parameter SetSQL may reference and sets its value. The due-date parameters are
    ''' added only when their fields are set, matching SetSQL, since an empty string would not
    ''' convert to a DateTime value.
    ''' </summary>
    Private Sub AddSelectCommand(ByVal cmd As SqlCommand)
        With cmd
            '主檔所需參數
            .Parameters.Add("@BegID", SqlDbType.VarChar)
            .Parameters.Add("@EndID", SqlDbType.VarChar)
            .Parameters.Add("@BegDate", SqlDbType.DateTime)
            .Parameters.Add("@EndDate", SqlDbType.DateTime)
            .Parameters.Add("@SupplierName", SqlDbType.NVarChar)
            .Parameters.Add("@BankID", SqlDbType.VarChar)
            .Parameters.Add("@BegCheckNo", SqlDbType.VarChar)
            .Parameters.Add("@EndCheckNo", SqlDbType.VarChar)

            '設定參數值
            .Parameters("@BegID").Value = mstrBegID
            .Parameters("@EndID").Value = mstrEndID
            ' The dates are passed as text and converted to DateTime when the command runs; the
            ' setters' fallbacks keep these values valid dates.
            .Parameters("@BegDate").Value = mstrBegDate
            .Parameters("@EndDate").Value = mstrEndDate
            ' The % signs let LIKE match the name anywhere in SupplierAttribName; an empty name
            ' gives "%%", but SetSQL then leaves the condition out.
            .Parameters("@SupplierName").Value = "%" & mstrSupplierName & "%"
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
    ''' Gives both adapters insert, delete and update commands whose parameters read column values
    ''' from each DataRow, so DataAdapter.Update can write the tables back. The connection is closed
    ''' before returning, and Update opens a closed connection itself and closes it again afterward.
    ''' </summary>
    Private Sub SetSqlCommand()
        Dim sb As New StringBuilder
        Dim cnUpdate As New SqlConnection(ConnectionString)
        cnUpdate.Open()

        '====================== 更新AccountPayableMaster的Command ======================
        '設定AccountPayableMaster的InsertCommand
        sb.Remove(0, sb.Length)
        sb.Append("INSERT INTO AccountPayableMaster(PaymentID, PayDate, SupplierID, PayCash, PayCheck, NoteNo, DueDate, BankID, AccountNo, Discount, Remittance, Prepaid, Others, PayAmount, TotalBalance,PrepaidType,Notes) ")
        sb.Append("VALUES (@PaymentID, @PayDate, @SupplierID, @PayCash, @PayCheck, @NoteNo, @DueDate, @BankID, @AccountNo, @Discount, @Remittance, @Prepaid, @Others, @PayAmount, @TotalBalance,@PrepaidType,@Notes); ")
        Dim cmdPayableMaster As SqlCommand = New SqlCommand(sb.ToString, cnUpdate)
        AddMasterParameters(cmdPayableMaster)
        sdaPayableMaster.InsertCommand = cmdPayableMaster

        '設定AccountPayableMaster的DeleteCommand
        sb.Remove(0, sb.Length)
        sb.Append("DELETE FROM AccountPayableMaster WHERE (PaymentID = @PaymentID)")
        cmdPayableMaster = New SqlCommand(sb.ToString(), cnUpdate)
        AddMasterParameters(cmdPayableMaster)
        sdaPayableMaster.DeleteCommand = cmdPayableMaster

        '設定AccountPayableMaster的UpdateCommand
        sb.Remove(0, sb.Length)
        sb.Append("UPDATE AccountPayableMaster SET PaymentID = @PaymentID, PayDate = @PayDate, SupplierID = @SupplierID, PayCash = @PayCash, PayCheck = @PayCheck, NoteNo = @NoteNo, DueDate = @DueDate, BankID = @BankID, AccountNo = @AccountNo, Discount = @Discount, Remittance = @Remittance, Prepaid = @Prepaid, Others = @Others, PayAmount = @PayAmount, TotalBalance = @TotalBalance ,PrepaidType = @PrepaidType,Notes = @Notes ")
        sb.Append("WHERE (PaymentID = @oldPaymentID) ")
        cmdPayableMaster = New SqlCommand(sb.ToString(), cnUpdate)
        AddMasterParameters(cmdPayableMaster)
        ' @oldPaymentID reads the row's Original version, so an edited key still finds the stored
        ' row: changing P001 to P002 sets PaymentID to P002 WHERE PaymentID = P001.
        cmdPayableMaster.Parameters.Add("@oldPaymentID", SqlDbType.VarChar, 10, "PaymentID")
        cmdPayableMaster.Parameters("@oldPaymentID").SourceVersion = DataRowVersion.Original
        sdaPayableMaster.UpdateCommand = cmdPayableMaster

        '====================== 更新AccountPayableDetail的Command ======================
        '設定AccountPayableDetail的InsertCommand
        sb.Remove(0, sb.Length)
        sb.Append("INSERT INTO AccountPayableDetail(PaymentID, PurchaseID, Balance) ")
        ' The trailing SELECT returns the inserted row, which the adapter can copy back into the
        ' DataRow.
        sb.Append("VALUES (@PaymentID, @PurchaseID, @Balance); SELECT PaymentID, PurchaseID, Balance FROM AccountPayableDetail ")
        sb.Append("WHERE (PaymentID = @PaymentID) AND (PurchaseID = @PurchaseID)")
        Dim cmdPayableDetail As SqlCommand = New SqlCommand(sb.ToString, cnUpdate)
        AddDetailParameters(cmdPayableDetail)
        sdaPayableDetail.InsertCommand = cmdPayableDetail

        '設定AccountPayableDetail的DeleteCommand
        sb.Remove(0, sb.Length)
        sb.Append("DELETE FROM AccountPayableDetail ")
        sb.Append("WHERE (PaymentID=@PaymentID And PurchaseID=@PurchaseID)")
        cmdPayableDetail = New SqlCommand(sb.ToString, cnUpdate)
        AddDetailParameters(cmdPayableDetail)
        sdaPayableDetail.DeleteCommand = cmdPayableDetail

        '設定AccountPayableDetail的UpdateCommand
        sb.Remove(0, sb.Length)
        sb.Append("UPDATE AccountPayableDetail SET ")
        sb.Append("PaymentID = @PaymentID, PurchaseID = @PurchaseID, Balance = @Balance ")
        sb.Append("WHERE (PaymentID = @oldPaymentID) AND (PurchaseID = @oldPurchaseID)")
        cmdPayableDetail = New SqlCommand(sb.ToString(), cnUpdate)
        AddDetailParameters(cmdPayableDetail)
        ' Both key columns use their Original values, so either part of the composite key can
        ' change while the WHERE still matches the stored pair.
        cmdPayableDetail.Parameters.Add("@oldPaymentID", SqlDbType.VarChar, 10, "PaymentID")
        cmdPayableDetail.Parameters.Add("@oldPurchaseID", SqlDbType.VarChar, 10, "PurchaseID")
        cmdPayableDetail.Parameters("@oldPaymentID").SourceVersion = DataRowVersion.Original
        cmdPayableDetail.Parameters("@oldPurchaseID").SourceVersion = DataRowVersion.Original
        sdaPayableDetail.UpdateCommand = cmdPayableDetail

        cnUpdate.Close()
    End Sub

    Private Sub AddMasterParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@PaymentID", SqlDbType.VarChar, 10, "PaymentID")
            .Add("@PayDate", SqlDbType.DateTime, 10, "PayDate")
            .Add("@SupplierID", SqlDbType.VarChar, 8, "SupplierID")
            .Add("@PayCash", SqlDbType.Decimal, 9, "PayCash")
            .Add("@PayCheck", SqlDbType.Decimal, 9, "PayCheck")
            .Add("@NoteNo", SqlDbType.VarChar, 10, "NoteNo")
            .Add("@DueDate", SqlDbType.DateTime, 10, "DueDate")
            .Add("@BankID", SqlDbType.VarChar, 8, "BankID")
            .Add("@AccountNo", SqlDbType.VarChar, 10, "AccountNo")
            .Add("@Discount", SqlDbType.Decimal, 9, "Discount")
            .Add("@Remittance", SqlDbType.Decimal, 9, "Remittance")
            .Add("@Prepaid", SqlDbType.Decimal, 9, "Prepaid")
            .Add("@Others", SqlDbType.Decimal, 9, "Others")
            .Add("@PayAmount", SqlDbType.Decimal, 9, "PayAmount")
            .Add("@TotalBalance", SqlDbType.Decimal, 9, "TotalBalance")
            .Add("@PrepaidType", SqlDbType.VarChar, 1, "PrepaidType")
            .Add("@Notes", SqlDbType.VarChar, 100, "Notes")
        End With
    End Sub

    ''' <summary>
    ''' PaymentID and PurchaseID together identify a detail row in the delete and update commands.
    ''' </summary>
    Private Sub AddDetailParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@PaymentID", SqlDbType.VarChar, 10, "PaymentID")
            .Add("@PurchaseID", SqlDbType.VarChar, 10, "PurchaseID")
            .Add("@Balance", SqlDbType.Decimal, 9, "Balance")
        End With
    End Sub

    ''' <summary>
    ''' Proposes the next PaymentID for a prefix, either the highest stored ID with that prefix
    ''' passed through AutoIncreseNo or the prefix followed by "01". An empty argument is replaced
    ''' by today's date, and a date string by its converted form, both through AutoDateToString; any
    ''' other text is used unchanged as the prefix.
    ''' </summary>
    Public Function AddPaymentID(ByVal strCriterial As String) As String
        Dim strConString As String = ConnectionString, intLen As Integer
        Dim strID As String = ""
        Dim sqlCon As SqlConnection = Nothing, sqlCmd As SqlCommand, sbSql As New StringBuilder
        Dim sdrData As SqlDataReader, u As New Utility

        If strCriterial = "" Then
            strCriterial = u.AutoDateToString(Today)
        ElseIf IsDate(strCriterial) Then
            strCriterial = u.AutoDateToString(CDate(strCriterial))
        End If
        strID = strCriterial & "01" 'strCriterial = 傳進來的動態前綴字串。
        ' The prefix length sets how many leading characters LEFT compares: for prefix "AP" the
        ' query tests LEFT(PaymentID,2) = @Prefix, and if no ID matches, MAX is NULL and "AP01"
        ' stands.
        intLen = Len(strCriterial)

        Try
            sqlCon = New SqlConnection(strConString)
            sqlCon.Open()
            sbSql.Remove(0, sbSql.Length)
            sbSql.Append("SELECT Max(PaymentID) As MaxID FROM AccountPayableMaster ")
            If strCriterial <> "" Then
                sbSql.Append("WHERE LEFT(PaymentID," & intLen.ToString & ") = @Prefix ")
            End If
            sqlCmd = New SqlCommand(sbSql.ToString, sqlCon)
            If strCriterial <> "" Then
                sqlCmd.Parameters.AddWithValue("@Prefix", strCriterial)
            End If
            ' CloseConnection makes closing the reader close sqlCon as well.
            sdrData = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If sdrData.Read() Then
                ' MAX over no matching rows still returns one row, holding NULL, so the DBNull
                ' test is what detects "no ID yet", not Read.
                If Not (TypeOf sdrData("MaxID") Is DBNull) Then
                    strID = sdrData.GetString(0)
                    '取得下一筆號碼
                    Dim u2 As New Utility
                    strID = u2.AutoIncreseNo(strID)
                End If
            End If
            sdrData.Close()
            sqlCon.Close()
        Catch ex As Exception
            If Not sqlCon Is Nothing Then sqlCon.Close()
            SetErrorMsg(ex.Message)
        End Try
        ' If the query fails, the error is recorded and the caller receives prefix & "01".
        Return strID
    End Function

    ''' <summary>
    ''' Returns True only when sp_INVCheckPaymentID's first result value is 0; a procedure that
    ''' returns no rows also gives True, because CInt(Nothing) is 0. Exceptions are not caught here,
    ''' and Finally only closes the connection.
    ''' </summary>
    Public Function CheckPaymentID(ByVal CurrentID As String) As Boolean
        Dim sqlconMIS As New SqlConnection(ConnectionString)
        Dim cmdsql As New SqlCommand("sp_INVCheckPaymentID", sqlconMIS)
        sqlconMIS.Open()
        cmdsql.CommandType = CommandType.StoredProcedure
        cmdsql.Parameters.Add("@PaymentID", SqlDbType.VarChar, 10)
        cmdsql.Parameters("@PaymentID").Value = CurrentID
        Dim blnResult As Boolean
        Try
            If CInt(cmdsql.ExecuteScalar) = 0 Then blnResult = True Else blnResult = False
        Finally
            sqlconMIS.Close()
        End Try
        Return blnResult
    End Function

    ''' <summary>
    ''' Adding relies on UpdateDataSet, which writes all pending changes in both tables; an
    ''' exception that escapes it is recorded and reported as False.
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
        ' Deletes from AccountPayableMaster
        Dim suppliers As ArrayList = ChangedSuppliers(inDS)
        '先更新子檔
        Try
            ' Detail rows are written first so that no detail row still refers to a payment when
            ' that master row is deleted; Update sends every pending change in the table, not only
            ' deletions.
            If Not inDS.Tables(DetailTableName).GetChanges Is Nothing Then
                sdaPayableDetail.Update(inDS, DetailTableName)
            End If

            '再更新母檔
            If Not inDS.Tables(MasterTableName).GetChanges Is Nothing Then
                sdaPayableMaster.Update(inDS, MasterTableName)
            End If
            UpdateBalances(suppliers)
        Catch sqlEx As SqlClient.SqlException
            SetErrorMsg(sqlEx.Message, sqlEx.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try

        Return True

    End Function

    Protected Overrides Function RunModifyData(ByRef inDS As System.Data.DataSet) As Boolean
        ' Only rows in the Modified state are sent, master first and then detail. GetChanges
        ' returns copies, so Update accepts the copies while the rows in inDS keep their Modified
        ' state.
        Dim dtm As DataTable, suppliers As ArrayList = ChangedSuppliers(inDS)

        Try
            '先更新母檔
            dtm = inDS.Tables(MasterTableName).GetChanges(DataRowState.Modified)
            If Not dtm Is Nothing Then
                sdaPayableMaster.Update(dtm)
            End If

            '再更新子檔
            dtm = inDS.Tables(DetailTableName).GetChanges(DataRowState.Modified)
            If Not dtm Is Nothing Then
                sdaPayableDetail.Update(dtm)
            End If
            UpdateBalances(suppliers)
        Catch sqlEx As SqlClient.SqlException
            SetErrorMsg(sqlEx.Message, sqlEx.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Writes the pending changes of the master table alone and returns True when at least one row
    ''' was affected; a missing table leaves intCount at 0 and the result False. Errors are
    ''' recorded, not thrown.
    ''' </summary>
    Public Function UpdateMaster(ByRef inDS As DataSet) As Boolean
        Dim blnResult As Boolean = False, intCount As Integer
        Try
            If Not inDS.Tables(MasterTableName) Is Nothing Then
                intCount = sdaPayableMaster.Update(inDS.Tables(MasterTableName))
                UpdateBalances(ChangedSuppliers(inDS))
            End If
            blnResult = intCount > 0
        Catch sqlEx As SqlClient.SqlException
            SetErrorMsg(sqlEx.Message, sqlEx.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' Writes both tables in insert order, master before detail, so a new detail row's PaymentID
    ''' already exists when the detail row is inserted. When the adapters are missing, the DataSet
    ''' from CreateDataSet is discarded and only the adapters it leaves behind are used, although
    ''' its select queries still run.
    ''' </summary>
    Protected Overrides Function UpdateDataSet(ByRef inDS As System.Data.DataSet) As Boolean
        Dim ec As ErrorCatch
        Dim blnResult As Boolean
        If inDS Is Nothing Then Return False
        Dim suppliers As ArrayList = ChangedSuppliers(inDS)
        ec = New ErrorCatch
        blnResult = False

        Try
            If sdaPayableMaster Is Nothing Or sdaPayableDetail Is Nothing Then CreateDataSet()
            '先新增母檔
            If Not inDS.Tables(MasterTableName).GetChanges Is Nothing Then
                sdaPayableMaster.Update(inDS, MasterTableName)
            End If

            '再新增子檔
            If Not inDS.Tables(DetailTableName).GetChanges Is Nothing Then
                sdaPayableDetail.Update(inDS, DetailTableName)
            End If
            UpdateBalances(suppliers)
            blnResult = True

        Catch sqlEx As SqlClient.SqlException
            ' SQL errors are passed through ErrorCatch.ShowErrorMsgBox with their number, and its
            ' result is what SetErrorMsg records.
            SetErrorMsg(ec.ShowErrorMsgBox(sqlEx.Number, sqlEx.Message))
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try

        Return blnResult
    End Function

    ''' <summary>The suppliers of the payments held in inDS, taken before a write removes deleted rows.</summary>
    Private Function ChangedSuppliers(ByVal inDS As DataSet) As ArrayList
        Return ChangedParties(inDS.Tables(MasterTableName), "Supplier")
    End Function

    ''' <summary>
    ''' Brings the suppliers' purchases (Paid) and prepaid balance in line with their payments
    ''' (sp_APBalance).
    ''' </summary>
    Private Sub UpdateBalances(ByVal suppliers As ArrayList)
        UpdatePartyBalances(ConnectionString, "sp_APBalance", "Supplier", suppliers)
    End Sub

End Class
