Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Sales and sales returns (DeliveryProperty 1, 2): DeliveryMaster rows with their DeliveryDetail
''' lines. CreateDataSet builds the adapters the updates use.
''' </summary>
Public Class DeliveryOrder
    Inherits DALBase
    ''' <summary>
    ''' These names link what Fill writes, what the updates read and what the relation joins, so
    ''' they must match across all three.
    ''' </summary>
    Private Const MasterTableName As String = "DeliveryMaster"
    Private Const DetailTableName As String = "DeliveryDetail"
    ''' <summary>
    ''' Only CreateDataSet creates the two adapters and gives them their insert, update and delete
    ''' commands. Each update method calls CreateDataSet first when either adapter is still Nothing.
    ''' </summary>
    Private sdaDeliveryMaster As SqlDataAdapter
    Private sdaDeliveryDetail As SqlDataAdapter

    ''' <summary>
    ''' With mstrEndID this sets the DeliveryID range. The empty start and the Chr(255) end take in
    ''' every ID until the properties narrow them.
    ''' </summary>
    Private mstrBegID As String = ""
    Private mstrEndID As String = Chr(255)
    ''' <summary>
    ''' SetSQL always adds the DeliveryDate range, so when the date is unset or not a date these
    ''' wide bounds keep every dated sale in.
    ''' </summary>
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "9999/12/31"
    ''' <summary>
    ''' Empty means no filter. SetSQL adds a clause only for a non-empty value, both for this field
    ''' and for the five that follow.
    ''' </summary>
    Private mstrDeliveryProperty As String = ""
    Private mstrCustomerName As String = ""
    Private mstrBegInvNo As String = ""
    Private mstrEndInvNo As String = ""
    ''' <summary>
    ''' Empty here also means no bound. The setters turn any text IsDate rejects into empty, so a
    ''' bad date drops the filter instead of failing the query.
    ''' </summary>
    Private mstrBegInvDate As String = ""
    Private mstrEndInvDate As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' The appended Chr(255) stretches the bound to IDs that begin with the given text, in
            ' a collation that sorts it after ordinary characters. A 10-character ID plus this one
            ' character fits the size 11 of @EndID.
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            ' Text that IsDate rejects falls back to the open start, so a typo widens the search
            ' instead of throwing at Fill.
            mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
        End Set
    End Property

    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            mstrEndDate = IIf(IsDate(Value), Value, "9999/12/31").ToString
        End Set
    End Property

    Public WriteOnly Property DeliveryProperty() As String
        Set(ByVal Value As String)
            mstrDeliveryProperty = Value
        End Set
    End Property

    Public WriteOnly Property CustomerName() As String
        Set(ByVal Value As String)
            mstrCustomerName = Value
        End Set
    End Property

    Public WriteOnly Property BegInvNo() As String
        Set(ByVal Value As String)
            mstrBegInvNo = Value
        End Set
    End Property

    Public WriteOnly Property EndInvNo() As String
        Set(ByVal Value As String)
            mstrEndInvNo = Value
        End Set
    End Property

    Public WriteOnly Property BegInvDate() As String
        Set(ByVal Value As String)
            mstrBegInvDate = IIf(IsDate(Value), Value, "").ToString
        End Set
    End Property

    Public WriteOnly Property EndInvDate() As String
        Set(ByVal Value As String)
            mstrEndInvDate = IIf(IsDate(Value), Value, "").ToString
        End Set
    End Property

    ''' <summary>
    ''' Master rows load first, then detail rows under the same criteria; the two are related, and
    ''' then the write commands are built. A failure is recorded through SetErrorMsg, and the
    ''' DataSet comes back with whatever was filled.
    ''' </summary>
    Public Overrides Function CreateDataSet() As DataSet
        Dim dts As New DataSet, sb As New StringBuilder
        ' The criteria are built once and appended to both selects, so the detail set matches the
        ' header set.
        Dim strCriterial As String = SetSQL()

        Try
            ' CONVERT style 111 turns the dates into yyyy/mm/dd text, so InvoiceDate and LimitDate
            ' are strings in the DataSet. That is why SetSqlCommand sends them as VarChar(10)
            ' through NULLIF.
            sb.Append("SELECT DeliveryMaster.DeliveryID, CONVERT(varchar,DeliveryMaster.DeliveryDate,111) AS DeliveryDate, DeliveryMaster.CustomerID, DeliveryMaster.SalesManID, DeliveryMaster.DeliveryProperty, ")
            sb.Append("DeliveryMaster.DeliveryAddress, DeliveryMaster.CDAddress, DeliveryMaster.InvoiceNo, CONVERT(varchar,DeliveryMaster.InvoiceDate,111) AS InvoiceDate, DeliveryMaster.CustomerOrderNo, ")
            sb.Append("DeliveryMaster.SubTotal, DeliveryMaster.ValueAddTax, DeliveryMaster.Amount, DeliveryMaster.AccountReceivable, DeliveryMaster.Received, CONVERT(varchar,DeliveryMaster.LimitDate,111) AS LimitDate, ")
            sb.Append("DeliveryMaster.VoucID, DeliveryMaster.TaxType, DeliveryMaster.InvType, DeliveryMaster.UserNo, DeliveryMaster.ModUser, DeliveryMaster.Notes, Customer.CustomerAttribName, SalesMan.ChineseName ")
            ' The LEFT JOINs keep a sale whose customer or salesman row is missing, with a NULL
            ' name.
            sb.Append("FROM DeliveryMaster LEFT JOIN Customer ON DeliveryMaster.CustomerID = Customer.CustomerID ")
            sb.Append("LEFT JOIN SalesMan ON DeliveryMaster.SalesManID = SalesMan.SalesManID ")
            sb.Append("WHERE DeliveryMaster.DeliveryID>=@BegID And DeliveryMaster.DeliveryID<=@EndID ")
            sb.Append(strCriterial)
            sb.Append("ORDER BY DeliveryMaster.DeliveryID ")
            sdaDeliveryMaster = New SqlDataAdapter(sb.ToString, ConnectionString)
            ' Every filter parameter is added whether or not SetSQL used its clause, so one helper
            ' serves both selects.
            AddSelectCommand(sdaDeliveryMaster.SelectCommand)
            sdaDeliveryMaster.Fill(dts, MasterTableName)

            ' The detail select repeats the master criteria, so every line loaded has its header.
            sb.Remove(0, sb.Length)
            sb.Append("SELECT DeliveryDetail.DeliveryID, DeliveryDetail.SEQ, DeliveryDetail.ProductID, Product.ProductName, Product.Unit, DeliveryDetail.SalesQuantity, DeliveryDetail.SalesUnitPrice, ")
            sb.Append("DeliveryDetail.DiscountRate, DeliveryDetail.SalesAmount, DeliveryDetail.Notes, DeliveryDetail.UserNo, DeliveryDetail.ModUser ")
            ' The INNER JOIN brings in the master columns that the shared criteria test. The
            ' Customer join serves the CustomerName LIKE clause.
            sb.Append("FROM DeliveryDetail INNER JOIN DeliveryMaster ON DeliveryDetail.DeliveryID = DeliveryMaster.DeliveryID ")
            sb.Append("LEFT JOIN Product ON DeliveryDetail.ProductID = Product.ProductID ")
            sb.Append("LEFT JOIN Customer ON DeliveryMaster.CustomerID = Customer.CustomerID ")
            sb.Append("WHERE DeliveryMaster.DeliveryID>=@BegID And DeliveryMaster.DeliveryID<=@EndID ")
            sb.Append(strCriterial)
            sb.Append("ORDER BY DeliveryDetail.DeliveryID, DeliveryDetail.SEQ ")
            sdaDeliveryDetail = New SqlDataAdapter(sb.ToString, ConnectionString)
            AddSelectCommand(sdaDeliveryDetail.SelectCommand)
            sdaDeliveryDetail.Fill(dts, DetailTableName)

            ' The two tables are related on DeliveryID under the name DeliveryOrder.
            dts.Relations.Add(CreateDataRelation(dts.Tables(MasterTableName), dts.Tables(DetailTableName), "DeliveryID", "DeliveryOrder"))
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try

        ' This sits outside the Try, so it runs even when a Fill failed.
        SetSqlCommand()
        Return dts
    End Function

    ''' <summary>Each clause starts with "And" to follow the fixed WHERE on DeliveryID.</summary>
    Private Function SetSQL() As String
        Dim sb As New StringBuilder
        ' This clause is always present; with the default bounds it matches every dated sale.
        sb.Append("And DeliveryMaster.DeliveryDate>=@BegDate And DeliveryMaster.DeliveryDate<=@EndDate ")
        If mstrDeliveryProperty <> "" Then sb.Append("And DeliveryMaster.DeliveryProperty=@DeliveryProperty ")
        If mstrBegInvNo <> "" Then sb.Append("And DeliveryMaster.InvoiceNo>=@BegInvNo ")
        If mstrEndInvNo <> "" Then sb.Append("And DeliveryMaster.InvoiceNo<=@EndInvNo ")
        If mstrBegInvDate <> "" Then sb.Append("And DeliveryMaster.InvoiceDate>=@BegInvDate ")
        If mstrEndInvDate <> "" Then sb.Append("And DeliveryMaster.InvoiceDate<=@EndInvDate ")
        ' AddSelectCommand wraps the name in % signs, so this is a contains-match.
        If mstrCustomerName <> "" Then sb.Append("And Customer.CustomerAttribName LIKE @CustomerName ")
        Return sb.ToString
    End Function

    Private Sub AddSelectCommand(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@BegID", SqlDbType.VarChar, 11).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 11).Value = mstrEndID
            ' The yyyy/mm/dd text is converted to DateTime when the command runs.
            .Add("@BegDate", SqlDbType.DateTime).Value = mstrBegDate
            .Add("@EndDate", SqlDbType.DateTime).Value = mstrEndDate
            .Add("@DeliveryProperty", SqlDbType.VarChar, 1).Value = mstrDeliveryProperty
            .Add("@BegInvNo", SqlDbType.VarChar, 10).Value = mstrBegInvNo
            ' The Chr(255) is added here, not in the setter. An EndInvNo of up to 10 characters
            ' plus it fits size 11, and the bound reaches numbers that start with the given text.
            .Add("@EndInvNo", SqlDbType.VarChar, 11).Value = mstrEndInvNo & Chr(255)
            ' An empty date goes as DBNull. SetSQL has left its clause out in that case, so the
            ' NULL is never compared.
            .Add("@BegInvDate", SqlDbType.DateTime).Value = IIf(mstrBegInvDate = "", DBNull.Value, mstrBegInvDate)
            .Add("@EndInvDate", SqlDbType.DateTime).Value = IIf(mstrEndInvDate = "", DBNull.Value, mstrEndInvDate)
            ' The two % signs make the value two characters longer than the name, and the
            ' parameter size cuts anything beyond 22 characters.
            .Add("@CustomerName", SqlDbType.NVarChar, 22).Value = "%" & mstrCustomerName & "%"
        End With
    End Sub

    ''' <summary>
    ''' Optional dates travel as text: NULLIF stores an empty box as NULL instead of failing the
    ''' DateTime conversion.
    ''' </summary>
    Private Sub SetSqlCommand()
        Dim sb As New StringBuilder
        ' All six commands share this connection. An adapter opens and closes it around each
        ' Update when it is closed.
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As SqlCommand
        ' Without both adapters there is nothing to attach commands to, so the method leaves them
        ' unset.
        If sdaDeliveryMaster Is Nothing Or sdaDeliveryDetail Is Nothing Then Exit Sub

        sb.Append("INSERT INTO DeliveryMaster(DeliveryID, DeliveryDate, CustomerID, SalesManID, DeliveryProperty, DeliveryAddress, CDAddress, InvoiceNo, InvoiceDate, CustomerOrderNo, SubTotal, ValueAddTax, Amount, AccountReceivable, Received, LimitDate, TaxType, InvType, UserNo, ModUser, Notes) ")
        ' NULLIF stores an empty InvoiceDate or LimitDate string as NULL. The server converts a
        ' yyyy/mm/dd string on insert.
        sb.Append("VALUES (@DeliveryID, @DeliveryDate, @CustomerID, @SalesManID, @DeliveryProperty, @DeliveryAddress, @CDAddress, @InvoiceNo, NULLIF(@InvoiceDate,''), @CustomerOrderNo, @SubTotal, @ValueAddTax, @Amount, @AccountReceivable, @Received, NULLIF(@LimitDate,''), @TaxType, @InvType, @UserNo, @ModUser, @Notes)")
        cmd = New SqlCommand(sb.ToString, cnn)
        AddMasterParameters(cmd)
        sdaDeliveryMaster.InsertCommand = cmd

        sb.Remove(0, sb.Length)
        sb.Append("UPDATE DeliveryMaster SET DeliveryID = @DeliveryID, DeliveryDate = @DeliveryDate, CustomerID = @CustomerID, SalesManID = @SalesManID, DeliveryProperty = @DeliveryProperty, DeliveryAddress = @DeliveryAddress, CDAddress = @CDAddress, ")
        sb.Append("InvoiceNo = @InvoiceNo, InvoiceDate = NULLIF(@InvoiceDate,''), CustomerOrderNo = @CustomerOrderNo, SubTotal = @SubTotal, ValueAddTax = @ValueAddTax, Amount = @Amount, AccountReceivable = @AccountReceivable, Received = @Received, ")
        ' Matching on the old key lets an edit change DeliveryID itself.
        sb.Append("LimitDate = NULLIF(@LimitDate,''), TaxType = @TaxType, InvType = @InvType, UserNo = @UserNo, ModUser = @ModUser, Notes = @Notes WHERE DeliveryID = @oldDeliveryID")
        cmd = New SqlCommand(sb.ToString, cnn)
        AddMasterParameters(cmd)
        ' The Original version is the value as loaded, so the WHERE still finds the row after
        ' DeliveryID was edited.
        cmd.Parameters.Add("@oldDeliveryID", SqlDbType.VarChar, 10, "DeliveryID").SourceVersion = DataRowVersion.Original
        sdaDeliveryMaster.UpdateCommand = cmd

        cmd = New SqlCommand("DELETE FROM DeliveryMaster WHERE DeliveryID = @DeliveryID", cnn)
        cmd.Parameters.Add("@DeliveryID", SqlDbType.VarChar, 10, "DeliveryID")
        sdaDeliveryMaster.DeleteCommand = cmd

        sb.Remove(0, sb.Length)
        sb.Append("INSERT INTO DeliveryDetail(DeliveryID, SEQ, ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount, Notes, UserNo, ModUser) ")
        sb.Append("VALUES (@DeliveryID, @SEQ, @ProductID, @SalesQuantity, @SalesUnitPrice, @DiscountRate, @SalesAmount, @Notes, @UserNo, @ModUser)")
        cmd = New SqlCommand(sb.ToString, cnn)
        AddDetailParameters(cmd)
        sdaDeliveryDetail.InsertCommand = cmd

        sb.Remove(0, sb.Length)
        sb.Append("UPDATE DeliveryDetail SET DeliveryID = @DeliveryID, SEQ = @SEQ, ProductID = @ProductID, SalesQuantity = @SalesQuantity, SalesUnitPrice = @SalesUnitPrice, DiscountRate = @DiscountRate, ")
        ' Lines are keyed by DeliveryID plus SEQ. Both old values go in the WHERE, so a line can
        ' move to another number or sequence.
        sb.Append("SalesAmount = @SalesAmount, Notes = @Notes, UserNo = @UserNo, ModUser = @ModUser WHERE DeliveryID = @oldDeliveryID And SEQ = @oldSEQ")
        cmd = New SqlCommand(sb.ToString, cnn)
        AddDetailParameters(cmd)
        cmd.Parameters.Add("@oldDeliveryID", SqlDbType.VarChar, 10, "DeliveryID").SourceVersion = DataRowVersion.Original
        cmd.Parameters.Add("@oldSEQ", SqlDbType.Int, 4, "SEQ").SourceVersion = DataRowVersion.Original
        sdaDeliveryDetail.UpdateCommand = cmd

        cmd = New SqlCommand("DELETE FROM DeliveryDetail WHERE DeliveryID = @DeliveryID And SEQ = @SEQ", cnn)
        cmd.Parameters.Add("@DeliveryID", SqlDbType.VarChar, 10, "DeliveryID")
        cmd.Parameters.Add("@SEQ", SqlDbType.Int, 4, "SEQ")
        sdaDeliveryDetail.DeleteCommand = cmd
    End Sub

    Private Sub AddMasterParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@DeliveryID", SqlDbType.VarChar, 10, "DeliveryID")
            .Add("@DeliveryDate", SqlDbType.DateTime, 8, "DeliveryDate")
            .Add("@CustomerID", SqlDbType.VarChar, 8, "CustomerID")
            .Add("@SalesManID", SqlDbType.VarChar, 8, "SalesManID")
            .Add("@DeliveryProperty", SqlDbType.VarChar, 1, "DeliveryProperty")
            .Add("@DeliveryAddress", SqlDbType.NVarChar, 60, "DeliveryAddress")
            .Add("@CDAddress", SqlDbType.NVarChar, 60, "CDAddress")
            .Add("@InvoiceNo", SqlDbType.VarChar, 10, "InvoiceNo")
            ' Size 10 fits the yyyy/mm/dd text that CONVERT style 111 produces.
            .Add("@InvoiceDate", SqlDbType.VarChar, 10, "InvoiceDate")
            .Add("@CustomerOrderNo", SqlDbType.VarChar, 20, "CustomerOrderNo")
            .Add("@SubTotal", SqlDbType.Decimal, 9, "SubTotal")
            .Add("@ValueAddTax", SqlDbType.Decimal, 9, "ValueAddTax")
            .Add("@Amount", SqlDbType.Decimal, 9, "Amount")
            .Add("@AccountReceivable", SqlDbType.Decimal, 9, "AccountReceivable")
            .Add("@Received", SqlDbType.Decimal, 9, "Received")
            .Add("@LimitDate", SqlDbType.VarChar, 10, "LimitDate")
            .Add("@TaxType", SqlDbType.VarChar, 1, "TaxType")
            .Add("@InvType", SqlDbType.VarChar, 3, "InvType")
            .Add("@UserNo", SqlDbType.VarChar, 10, "UserNo")
            .Add("@ModUser", SqlDbType.VarChar, 10, "ModUser")
            .Add("@Notes", SqlDbType.NVarChar, 100, "Notes")
        End With
    End Sub

    Private Sub AddDetailParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@DeliveryID", SqlDbType.VarChar, 10, "DeliveryID")
            .Add("@SEQ", SqlDbType.Int, 4, "SEQ")
            .Add("@ProductID", SqlDbType.VarChar, 20, "ProductID")
            .Add("@SalesQuantity", SqlDbType.Decimal, 9, "SalesQuantity")
            .Add("@SalesUnitPrice", SqlDbType.Decimal, 9, "SalesUnitPrice")
            .Add("@DiscountRate", SqlDbType.Decimal, 5, "DiscountRate")
            .Add("@SalesAmount", SqlDbType.Decimal, 9, "SalesAmount")
            .Add("@Notes", SqlDbType.NVarChar, 100, "Notes")
            .Add("@UserNo", SqlDbType.VarChar, 10, "UserNo")
            .Add("@ModUser", SqlDbType.VarChar, 10, "ModUser")
        End With
    End Sub

    ''' <summary>
    ''' The next number for a prefix: "" = today, a date = yyyyMMdd, other text as given; prefix
    ''' &amp; "01" when no number starts with it yet.
    ''' </summary>
    Public Function AddDeliveryID(ByVal strCriterial As String) As String
        ' Worked example: the prefix "A" is neither empty nor a date, so it stays "A". The query
        ' compares LEFT(DeliveryID,1), and with no match the result is "A01".
        Dim u As New Utility, strID As String
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand, obj As Object

        If strCriterial = "" Then
            strCriterial = u.AutoDateToString(Today)
        ElseIf IsDate(strCriterial) Then
            strCriterial = u.AutoDateToString(CDate(strCriterial))
        End If
        strID = strCriterial & "01"

        Try
            ' The prefix length is written into the SQL as a number, while the prefix itself goes
            ' as a parameter.
            cmd = New SqlCommand("SELECT MAX(DeliveryID) AS MaxID FROM DeliveryMaster WHERE LEFT(DeliveryID," & Len(strCriterial).ToString & ") = @Criterial", cnn)
            cmd.Parameters.Add("@Criterial", SqlDbType.VarChar, 10).Value = strCriterial
            cnn.Open()
            obj = cmd.ExecuteScalar()
            ' MAX over no rows gives DBNull, which keeps the prefix & "01" default. Otherwise the
            ' highest ID goes to AutoIncreseNo.
            If Not obj Is Nothing AndAlso Not TypeOf obj Is DBNull Then strID = u.AutoIncreseNo(CStr(obj))
        Catch ex As Exception
            ' A failure is recorded, and the default ID is still returned.
            SetErrorMsg(ex.Message)
        Finally
            cnn.Close()
        End Try
        Return strID
    End Function

    ''' <summary>True when the number is free.</summary>
    Public Function CheckDeliveryID(ByVal CurrentID As String) As Boolean
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("sp_INVCheckDeliveryID", cnn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@DeliveryID", SqlDbType.VarChar, 10).Value = CurrentID
        ' Open sits outside the Try, so a connection failure reaches the caller; the Finally runs
        ' only once the connection is open.
        cnn.Open()
        Dim iNo As Integer
        Try
            iNo = CInt(cmd.ExecuteScalar)
        Finally
            cnn.Close()
        End Try
        ' Zero from the stored procedure means the number is free.
        Return iNo = 0
    End Function

    ''' <summary>The lines of one sale, in SEQ order, for copying into another.</summary>
    Public Function SelectDeliveryDetail(ByVal DeliveryID As String) As DataSet
        Dim ds As New DataSet
        ' DeliveryID and SEQ are left out of the returned columns.
        Dim sda As New SqlDataAdapter("SELECT ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount, Notes FROM DeliveryDetail WHERE DeliveryID = @DeliveryID ORDER BY SEQ", ConnectionString)
        sda.SelectCommand.Parameters.Add("@DeliveryID", SqlDbType.VarChar, 10).Value = DeliveryID
        sda.Fill(ds, DetailTableName)
        Return ds
    End Function

    ''' <summary>Saves the master rows only; True when a row was written.</summary>
    Public Function UpdateMaster(ByRef inDS As DataSet) As Boolean
        Try
            ' This call only builds the adapter; the DataSet it loads is discarded. Unlike
            ' UpdateDataSet, it sets no due date and does not run UpdateFollowing.
            If sdaDeliveryMaster Is Nothing Then CreateDataSet()
            ' Update returns the number of rows written, so 0 gives False.
            Return sdaDeliveryMaster.Update(inDS.Tables(MasterTableName)) > 0
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try
        Return False
    End Function

    Protected Overrides Function RunAddData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    ''' <summary>Deleted lines go before deleted headers.</summary>
    Protected Overrides Function RunDeleteData(ByRef inDS As DataSet) As Boolean
        ' The keys are taken before the writes, because Update accepts the changes and the deleted
        ' rows, with their original values, then leave the tables.
        Dim keys As ArrayList() = ChangedKeys(inDS)
        Try
            If sdaDeliveryMaster Is Nothing Or sdaDeliveryDetail Is Nothing Then CreateDataSet()
            ' Selecting with DataViewRowState.Deleted passes only deleted rows, so added or edited
            ' rows stay pending. Lines go first so no line is left pointing at a removed header.
            sdaDeliveryDetail.Update(inDS.Tables(DetailTableName).Select("", "", DataViewRowState.Deleted))
            sdaDeliveryMaster.Update(inDS.Tables(MasterTableName).Select("", "", DataViewRowState.Deleted))
            ' This runs after both deletes, so the recalculated balances and stock no longer count
            ' the removed sale.
            UpdateFollowing(keys)
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
        Return True
    End Function

    Protected Overrides Function RunModifyData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    ''' <summary>Sends the master changes, then the detail changes.</summary>
    Protected Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean
        If inDS Is Nothing Then Return False
        ' As in RunDeleteData, after Update the changes are accepted and the old keys are gone, so
        ' they are taken first.
        Dim keys As ArrayList() = ChangedKeys(inDS)
        Try
            If sdaDeliveryMaster Is Nothing Or sdaDeliveryDetail Is Nothing Then CreateDataSet()
            ' 收款期限: the date + the customer's PayDays, as sp_ShiftDelivery sets it.
            SetLimitDate(ConnectionString, inDS.Tables(MasterTableName).Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent), "DeliveryDate", "Customer")
            ' Headers go before lines, so inserted lines find their DeliveryMaster row.
            sdaDeliveryMaster.Update(inDS, MasterTableName)
            sdaDeliveryDetail.Update(inDS, DetailTableName)
            ' Receivables, customer figures and stock are recalculated from the rows now in the
            ' database.
            UpdateFollowing(keys)
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' A sale written elsewhere (a quotation's 結轉, TL400's orders) read back and saved as DL110
    ''' saves it, so that its due date and what follows it are set the same way.
    ''' </summary>
    Public Function SaveAgain(ByVal DeliveryID As String) As Boolean
        ' The ID is set directly, without the Chr(255) that the EndID property adds, so the range
        ' holds only that one sale. Any other filters set earlier still apply.
        mstrBegID = DeliveryID : mstrEndID = DeliveryID
        Dim ds As DataSet = CreateDataSet()
        For Each tbl As DataTable In ds.Tables
            For Each dr As DataRow In tbl.Rows
                ' Fill leaves rows Unchanged. SetModified marks them Modified, so the write sends
                ' an UPDATE for each row and ChangedKeys sees every key.
                dr.SetModified()
            Next
        Next
        Return UpdateData(ds)
    End Function

    ''' <summary>
    ''' The sales, customers and products of the changed rows (a deleted row by its original
    ''' values), taken before the write accepts the changes.
    ''' </summary>
    Private Function ChangedKeys(ByVal inDS As DataSet) As ArrayList()
        ' Index 0 holds DeliveryIDs and index 1 CustomerIDs, both from the master table; index 2
        ' holds ProductIDs from the detail table. UpdateFollowing pairs each list with the
        ' statement at the same index.
        Dim keys As ArrayList() = {New ArrayList, New ArrayList, New ArrayList}
        Dim cols As String() = {"DeliveryID", "CustomerID", "ProductID"}
        For i As Integer = 0 To 2
            For Each dr As DataRow In inDS.Tables(IIf(i = 2, DetailTableName, MasterTableName)).Rows
                ' Both versions are read. So a sale moved from customer C1 to C2 yields both IDs,
                ' and both balances are recomputed. A deleted row has only Original and an added
                ' row only Current; Contains keeps each ID once.
                For Each ver As DataRowVersion In New DataRowVersion() {DataRowVersion.Original, DataRowVersion.Current}
                    If dr.RowState <> DataRowState.Unchanged AndAlso dr.HasVersion(ver) AndAlso Not IsDBNull(dr(cols(i), ver)) AndAlso Not keys(i).Contains(dr(cols(i), ver)) Then keys(i).Add(dr(cols(i), ver))
                Next
            Next
        Next
        Return keys
    End Function

    ''' <summary>
    ''' What a sale changes elsewhere: its receivable (a return's is negative), the customer's last
    ''' sale date and credit balance (receivables less received), the product's last sale date and
    ''' stock (Product.StockTable).
    ''' </summary>
    Private Sub UpdateFollowing(ByVal keys As ArrayList())
        ' A return (DeliveryProperty '2') with Amount 500 gets a receivable of -500, which the
        ' customer's CreditBalance sum then subtracts. Last sale dates count only property '1'
        ' sales. A customer with none gets the fixed fallback date. A product with none gets NULL,
        ' since that subquery has no ISNULL.
        Dim sql As String() = {"UPDATE DeliveryMaster SET AccountReceivable = CASE WHEN DeliveryProperty = '2' THEN -Amount ELSE Amount END WHERE DeliveryID = @ID", _
            "UPDATE Customer SET LastDeliveryDate = ISNULL((SELECT MAX(DeliveryDate) FROM DeliveryMaster WHERE CustomerID = @ID AND DeliveryProperty = '1'), '1911/01/01'), " & _
            "CreditBalance = ISNULL((SELECT SUM(AccountReceivable - Received) FROM DeliveryMaster WHERE CustomerID = @ID), 0) WHERE CustomerID = @ID", _
            "UPDATE Product SET Quantity = @QTY, LastDeliveryDate = (SELECT MAX(DeliveryMaster.DeliveryDate) FROM DeliveryDetail INNER JOIN DeliveryMaster ON DeliveryDetail.DeliveryID = DeliveryMaster.DeliveryID " & _
            "WHERE DeliveryDetail.ProductID = @ID AND DeliveryMaster.DeliveryProperty = '1') WHERE ProductID = @ID"}
        Using cnn As New SqlConnection(ConnectionString)
            cnn.Open()
            For i As Integer = 0 To 2
                ' For a deleted sale, the DeliveryMaster UPDATE matches no row and changes
                ' nothing.
                For Each id As String In keys(i)
                    ' Each ID gets a fresh command on the one open connection, so parameters never
                    ' carry over from the last ID.
                    Dim cmd As New SqlCommand(sql(i), cnn)
                    cmd.Parameters.Add("@ID", SqlDbType.VarChar, 20).Value = id
                    If i = 2 Then
                        ' BegID and EndID are both the product's own ID, with no Chr(255), so only
                        ' that product is summed, over every document up to the far end date.
                        Dim tbl As DataTable = Product.StockTable(ConnectionString, "9999/12/31", id, id, "", "")
                        ' A product with no documents has no row in the result, so its Quantity
                        ' becomes 0.
                        cmd.Parameters.Add("@QTY", SqlDbType.Decimal).Value = IIf(tbl.Rows.Count > 0, tbl.Rows(0)("QTY"), 0)
                    End If
                    cmd.ExecuteNonQuery()
                Next
            Next
        End Using
    End Sub
End Class
