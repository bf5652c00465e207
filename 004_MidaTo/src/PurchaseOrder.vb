Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Purchases and purchase returns (PurchaseProperty 1, 2) or, with IsPurchase = False, the
''' stock-count slips (PurchaseProperty 4): PurchaseMaster rows with their PurchaseDetail lines.
''' Both kinds share one number space. CreateDataSet builds the adapters the updates use.
''' </summary>
Public Class PurchaseOrder
    Inherits DALBase
    Private Const MasterTableName As String = "PurchaseMaster"
    Private Const DetailTableName As String = "PurchaseDetail"
    ''' <summary>
    ''' Built by CreateDataSet and given their insert, update and delete commands by SetSqlCommand;
    ''' the update methods call CreateDataSet while either is Nothing, which also reloads the data
    ''' with the current filters.
    ''' </summary>
    Private sdaPurchaseMaster As SqlDataAdapter
    Private sdaPurchaseDetail As SqlDataAdapter

    ''' <summary>
    ''' Filter values read by SetSQL and AddSelectCommand; the defaults cover every PurchaseID and
    ''' date, and an empty string drops the clause of its filter.
    ''' </summary>
    Private mstrBegID As String = ""
    ''' <summary>
    ''' Chr(255) alone is the upper PurchaseID bound until EndID is set.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "9999/12/31"
    Private mstrPurchaseProperty As String = ""
    Private mstrBegInv As String = ""
    Private mstrEndInv As String = ""
    Private mstrBegInvDate As String = ""
    Private mstrEndInvDate As String = ""
    Private mstrSupplier As String = ""
    Private mblnIsPurchase As Boolean = True

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) is appended so the <= test on @EndID also admits longer IDs that begin with
            ' the given value; for example, end B still takes B01, where Chr(255) sorts above the
            ' characters that follow.
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            ' Text that is not a date falls back to the wide default bound, so a blank box means
            ' no lower limit; EndDate does the same with its upper default.
            mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
        End Set
    End Property

    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            mstrEndDate = IIf(IsDate(Value), Value, "9999/12/31").ToString
        End Set
    End Property

    Public WriteOnly Property PurchaseProperty() As String
        Set(ByVal Value As String)
            mstrPurchaseProperty = Value
        End Set
    End Property

    Public WriteOnly Property BegInv() As String
        Set(ByVal Value As String)
            mstrBegInv = Value
        End Set
    End Property

    Public WriteOnly Property EndInv() As String
        Set(ByVal Value As String)
            mstrEndInv = Value
        End Set
    End Property

    Public WriteOnly Property BegInvDate() As String
        Set(ByVal Value As String)
            ' A non-date leaves the field empty, which drops the InvoiceDate clause in SetSQL and
            ' binds DBNull in AddSelectCommand.
            mstrBegInvDate = IIf(IsDate(Value), Value, "").ToString
        End Set
    End Property

    Public WriteOnly Property EndInvDate() As String
        Set(ByVal Value As String)
            mstrEndInvDate = IIf(IsDate(Value), Value, "").ToString
        End Set
    End Property

    Public WriteOnly Property Supplier() As String
        Set(ByVal Value As String)
            mstrSupplier = Value
        End Set
    End Property

    ''' <summary>True (default): purchases and returns; False: stock-count slips only.</summary>
    Public WriteOnly Property IsPurchase() As Boolean
        Set(ByVal Value As Boolean)
            mblnIsPurchase = Value
        End Set
    End Property

    Public Overrides Function CreateDataSet() As DataSet
        Dim dts As New DataSet, sb As New StringBuilder
        ' The same criteria text goes into both selects, and AddSelectCommand gives both select
        ' commands the same parameters.
        Dim strCriterial As String = SetSQL()

        ' Errors are recorded with SetErrorMsg and not thrown, so the returned DataSet may lack a
        ' table or the relation.
        Try
            sb.Append("SELECT PurchaseMaster.PurchaseID, CONVERT(varchar,PurchaseMaster.PurchaseDate,111) AS PurchaseDate, PurchaseMaster.SupplierID, PurchaseMaster.PurchaseProperty, PurchaseMaster.EmployeeID, ")
            sb.Append("PurchaseMaster.InvoiceNo, CONVERT(varchar,PurchaseMaster.InvoiceDate,111) AS InvoiceDate, PurchaseMaster.SubTotal, PurchaseMaster.ValueAddTax, PurchaseMaster.Amount, PurchaseMaster.AccountPayable, PurchaseMaster.Paid, ")
            sb.Append("CONVERT(varchar,PurchaseMaster.LimitDate,111) AS LimitDate, PurchaseMaster.UserNo, PurchaseMaster.ModUser, PurchaseMaster.TaxType, PurchaseMaster.Notes, PurchaseMaster.VoucID, Supplier.SupplierAttribName, SalesMan.ChineseName ")
            sb.Append("FROM PurchaseMaster LEFT JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
            sb.Append("LEFT JOIN SalesMan ON PurchaseMaster.EmployeeID = SalesMan.SalesManID ")
            sb.Append("WHERE PurchaseMaster.PurchaseID>=@BegID And PurchaseMaster.PurchaseID<=@EndID ")
            sb.Append(strCriterial)
            sb.Append("ORDER BY PurchaseMaster.PurchaseID ")
            ' An adapter built from SQL text and a connection string opens and closes its own
            ' connection for Fill.
            sdaPurchaseMaster = New SqlDataAdapter(sb.ToString, ConnectionString)
            AddSelectCommand(sdaPurchaseMaster.SelectCommand)
            sdaPurchaseMaster.Fill(dts, MasterTableName)

            ' The detail select repeats the master criteria, so every line loaded has its header.
            sb.Remove(0, sb.Length)
            sb.Append("SELECT PurchaseDetail.PurchaseID, PurchaseDetail.SEQ, PurchaseDetail.ProductID, Product.ProductName, PurchaseDetail.PurchaseQuantity, PurchaseDetail.Unit, PurchaseDetail.PurchaseUnitPrice, ")
            sb.Append("PurchaseDetail.DiscountRate, PurchaseDetail.PurchaseAmount, PurchaseDetail.Notes, PurchaseDetail.UserNo, PurchaseDetail.ModUser ")
            sb.Append("FROM PurchaseDetail INNER JOIN PurchaseMaster ON PurchaseDetail.PurchaseID = PurchaseMaster.PurchaseID ")
            sb.Append("LEFT JOIN Product ON PurchaseDetail.ProductID = Product.ProductID ")
            ' Supplier is joined here too, because the optional @Supplier clause from SetSQL names
            ' Supplier.SupplierAttribName.
            sb.Append("LEFT JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
            sb.Append("WHERE PurchaseMaster.PurchaseID>=@BegID And PurchaseMaster.PurchaseID<=@EndID ")
            sb.Append(strCriterial)
            sb.Append("ORDER BY PurchaseDetail.PurchaseID, PurchaseDetail.SEQ ")
            sdaPurchaseDetail = New SqlDataAdapter(sb.ToString, ConnectionString)
            AddSelectCommand(sdaPurchaseDetail.SelectCommand)
            sdaPurchaseDetail.Fill(dts, DetailTableName)

            ' The relation needs both filled tables and ties each line to its header by
            ' PurchaseID.
            dts.Relations.Add(CreateDataRelation(dts.Tables(MasterTableName), dts.Tables(DetailTableName), "PurchaseID", "PurchaseOrder"))
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try

        ' Runs even after a failed load and returns early when an adapter was never built.
        SetSqlCommand()
        Return dts
    End Function

    ''' <summary>Each clause starts with "And" to follow the fixed WHERE on PurchaseID.</summary>
    Private Function SetSQL() As String
        Dim sb As New StringBuilder
        ' The date range always applies; with no dates set it spans the default bounds.
        sb.Append("And PurchaseMaster.PurchaseDate>=@BegDate And PurchaseMaster.PurchaseDate<=@EndDate ")
        If mblnIsPurchase Then
            ' PurchaseProperty is compared as text: < '4' takes every kind that sorts below '4',
            ' such as 1 and 2, and leaves out the stock-count kind 4.
            sb.Append("And PurchaseMaster.PurchaseProperty<'4' ")
        Else
            sb.Append("And PurchaseMaster.PurchaseProperty='4' ")
        End If
        ' An explicit kind narrows further; with IsPurchase = False and kind 1, both equalities
        ' must hold, so no row matches.
        If mstrPurchaseProperty <> "" Then sb.Append("And PurchaseMaster.PurchaseProperty=@PurchaseProperty ")
        If mstrBegInv <> "" Then sb.Append("And PurchaseMaster.InvoiceNo>=@BegInv ")
        If mstrEndInv <> "" Then sb.Append("And PurchaseMaster.InvoiceNo<=@EndInv ")
        If mstrBegInvDate <> "" Then sb.Append("And PurchaseMaster.InvoiceDate>=@BegInvDate ")
        If mstrEndInvDate <> "" Then sb.Append("And PurchaseMaster.InvoiceDate<=@EndInvDate ")
        ' Matches the text anywhere in SupplierAttribName, because AddSelectCommand wraps the
        ' value in %.
        If mstrSupplier <> "" Then sb.Append("And Supplier.SupplierAttribName LIKE @Supplier ")
        Return sb.ToString
    End Function

    Private Sub AddSelectCommand(ByVal cmd As SqlCommand)
        With cmd.Parameters
            ' Every parameter is bound even when SetSQL left its clause out, so one routine serves
            ' both selects.
            .Add("@BegID", SqlDbType.VarChar, 11).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 11).Value = mstrEndID
            ' Dates go as text into DateTime parameters; the conversion happens when the command
            ' runs.
            .Add("@BegDate", SqlDbType.DateTime).Value = mstrBegDate
            .Add("@EndDate", SqlDbType.DateTime).Value = mstrEndDate
            .Add("@PurchaseProperty", SqlDbType.VarChar, 1).Value = mstrPurchaseProperty
            .Add("@BegInv", SqlDbType.VarChar, 10).Value = mstrBegInv
            ' Chr(255) is added here and not in the setter, so SetSQL can still tell that EndInv
            ' is empty.
            .Add("@EndInv", SqlDbType.VarChar, 11).Value = mstrEndInv & Chr(255)
            ' An empty invoice date binds DBNull; in that case its clause is absent from the SQL
            ' anyway.
            .Add("@BegInvDate", SqlDbType.DateTime).Value = IIf(mstrBegInvDate = "", DBNull.Value, mstrBegInvDate)
            .Add("@EndInvDate", SqlDbType.DateTime).Value = IIf(mstrEndInvDate = "", DBNull.Value, mstrEndInvDate)
            .Add("@Supplier", SqlDbType.NVarChar, 22).Value = "%" & mstrSupplier & "%"
        End With
    End Sub

    ''' <summary>
    ''' Optional dates travel as text: NULLIF stores an empty box as NULL instead of failing the
    ''' DateTime conversion.
    ''' </summary>
    Private Sub SetSqlCommand()
        Dim sb As New StringBuilder
        ' The adapters share one connection for all six commands and open and close it during
        ' Update.
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As SqlCommand
        If sdaPurchaseMaster Is Nothing Or sdaPurchaseDetail Is Nothing Then Exit Sub

        sb.Append("INSERT INTO PurchaseMaster(PurchaseID, PurchaseDate, SupplierID, PurchaseProperty, EmployeeID, InvoiceNo, InvoiceDate, SubTotal, ValueAddTax, Amount, AccountPayable, Paid, LimitDate, UserNo, ModUser, TaxType, Notes) ")
        sb.Append("VALUES (@PurchaseID, @PurchaseDate, @SupplierID, @PurchaseProperty, @EmployeeID, @InvoiceNo, NULLIF(@InvoiceDate,''), @SubTotal, @ValueAddTax, @Amount, @AccountPayable, @Paid, NULLIF(@LimitDate,''), @UserNo, @ModUser, @TaxType, @Notes)")
        cmd = New SqlCommand(sb.ToString, cnn)
        ' Master parameters map to DataTable columns by name, so Update reads the value of each
        ' row itself.
        AddMasterParameters(cmd)
        sdaPurchaseMaster.InsertCommand = cmd

        sb.Remove(0, sb.Length)
        sb.Append("UPDATE PurchaseMaster SET PurchaseID = @PurchaseID, PurchaseDate = @PurchaseDate, SupplierID = @SupplierID, PurchaseProperty = @PurchaseProperty, EmployeeID = @EmployeeID, InvoiceNo = @InvoiceNo, InvoiceDate = NULLIF(@InvoiceDate,''), ")
        sb.Append("SubTotal = @SubTotal, ValueAddTax = @ValueAddTax, Amount = @Amount, AccountPayable = @AccountPayable, Paid = @Paid, LimitDate = NULLIF(@LimitDate,''), UserNo = @UserNo, ModUser = @ModUser, TaxType = @TaxType, Notes = @Notes ")
        sb.Append("WHERE PurchaseID = @oldPurchaseID")
        cmd = New SqlCommand(sb.ToString, cnn)
        AddMasterParameters(cmd)
        ' The WHERE uses the original PurchaseID of the row, so a header whose number was edited
        ' is still found and renumbered.
        cmd.Parameters.Add("@oldPurchaseID", SqlDbType.VarChar, 10, "PurchaseID").SourceVersion = DataRowVersion.Original
        sdaPurchaseMaster.UpdateCommand = cmd

        cmd = New SqlCommand("DELETE FROM PurchaseMaster WHERE PurchaseID = @PurchaseID", cnn)
        cmd.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10, "PurchaseID")
        sdaPurchaseMaster.DeleteCommand = cmd

        sb.Remove(0, sb.Length)
        sb.Append("INSERT INTO PurchaseDetail(PurchaseID, SEQ, ProductID, PurchaseQuantity, Unit, PurchaseUnitPrice, DiscountRate, PurchaseAmount, Notes, UserNo, ModUser) ")
        sb.Append("VALUES (@PurchaseID, @SEQ, @ProductID, @PurchaseQuantity, @Unit, @PurchaseUnitPrice, @DiscountRate, @PurchaseAmount, @Notes, @UserNo, @ModUser)")
        cmd = New SqlCommand(sb.ToString, cnn)
        AddDetailParameters(cmd)
        sdaPurchaseDetail.InsertCommand = cmd

        sb.Remove(0, sb.Length)
        sb.Append("UPDATE PurchaseDetail SET PurchaseID = @PurchaseID, SEQ = @SEQ, ProductID = @ProductID, PurchaseQuantity = @PurchaseQuantity, Unit = @Unit, PurchaseUnitPrice = @PurchaseUnitPrice, ")
        sb.Append("DiscountRate = @DiscountRate, PurchaseAmount = @PurchaseAmount, Notes = @Notes, UserNo = @UserNo, ModUser = @ModUser WHERE PurchaseID = @oldPurchaseID And SEQ = @oldSEQ")
        cmd = New SqlCommand(sb.ToString, cnn)
        AddDetailParameters(cmd)
        ' Both parts of the old key come from the original version, so a line can change its
        ' PurchaseID or SEQ.
        cmd.Parameters.Add("@oldPurchaseID", SqlDbType.VarChar, 10, "PurchaseID").SourceVersion = DataRowVersion.Original
        cmd.Parameters.Add("@oldSEQ", SqlDbType.Int, 4, "SEQ").SourceVersion = DataRowVersion.Original
        sdaPurchaseDetail.UpdateCommand = cmd

        cmd = New SqlCommand("DELETE FROM PurchaseDetail WHERE PurchaseID = @PurchaseID And SEQ = @SEQ", cnn)
        cmd.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10, "PurchaseID")
        cmd.Parameters.Add("@SEQ", SqlDbType.Int, 4, "SEQ")
        sdaPurchaseDetail.DeleteCommand = cmd
    End Sub

    Private Sub AddMasterParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@PurchaseID", SqlDbType.VarChar, 10, "PurchaseID")
            ' PurchaseDate stays DateTime; the text that the select loaded is converted when the
            ' command runs.
            .Add("@PurchaseDate", SqlDbType.DateTime, 8, "PurchaseDate")
            .Add("@SupplierID", SqlDbType.VarChar, 8, "SupplierID")
            .Add("@PurchaseProperty", SqlDbType.VarChar, 1, "PurchaseProperty")
            .Add("@EmployeeID", SqlDbType.VarChar, 8, "EmployeeID")
            .Add("@InvoiceNo", SqlDbType.VarChar, 10, "InvoiceNo")
            ' InvoiceDate and LimitDate go as VarChar(10), matching the yyyy/MM/dd text that
            ' CreateDataSet selects with CONVERT style 111 and that SetLimitDate writes.
            .Add("@InvoiceDate", SqlDbType.VarChar, 10, "InvoiceDate")
            .Add("@SubTotal", SqlDbType.Decimal, 9, "SubTotal")
            .Add("@ValueAddTax", SqlDbType.Decimal, 9, "ValueAddTax")
            .Add("@Amount", SqlDbType.Decimal, 9, "Amount")
            .Add("@AccountPayable", SqlDbType.Decimal, 9, "AccountPayable")
            .Add("@Paid", SqlDbType.Decimal, 9, "Paid")
            .Add("@LimitDate", SqlDbType.VarChar, 10, "LimitDate")
            .Add("@UserNo", SqlDbType.VarChar, 10, "UserNo")
            .Add("@ModUser", SqlDbType.VarChar, 10, "ModUser")
            .Add("@TaxType", SqlDbType.VarChar, 1, "TaxType")
            .Add("@Notes", SqlDbType.NVarChar, 50, "Notes")
        End With
    End Sub

    Private Sub AddDetailParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@PurchaseID", SqlDbType.VarChar, 10, "PurchaseID")
            .Add("@SEQ", SqlDbType.Int, 4, "SEQ")
            .Add("@ProductID", SqlDbType.VarChar, 20, "ProductID")
            .Add("@PurchaseQuantity", SqlDbType.Decimal, 9, "PurchaseQuantity")
            .Add("@Unit", SqlDbType.NVarChar, 6, "Unit")
            .Add("@PurchaseUnitPrice", SqlDbType.Decimal, 9, "PurchaseUnitPrice")
            .Add("@DiscountRate", SqlDbType.Decimal, 5, "DiscountRate")
            .Add("@PurchaseAmount", SqlDbType.Decimal, 9, "PurchaseAmount")
            .Add("@Notes", SqlDbType.NVarChar, 50, "Notes")
            .Add("@UserNo", SqlDbType.VarChar, 10, "UserNo")
            .Add("@ModUser", SqlDbType.VarChar, 10, "ModUser")
        End With
    End Sub

    ''' <summary>
    ''' The next number for a prefix: "" = today, a date = yyyyMMdd, other text as given; prefix
    ''' &amp; "01" when no number starts with it yet.
    ''' </summary>
    Public Function AddPurchaseID(ByVal strCriterial As String) As String
        Dim u As New Utility, strID As String
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand, obj As Object

        If strCriterial = "" Then
            strCriterial = u.AutoDateToString(Today)
        ElseIf IsDate(strCriterial) Then
            strCriterial = u.AutoDateToString(CDate(strCriterial))
        End If
        ' Fallback number, returned when no ID has this prefix or the query fails.
        strID = strCriterial & "01"

        Try
            ' The prefix length goes into the SQL as a literal; for example, prefix AB gives
            ' LEFT(PurchaseID,2) = @Criterial, so MAX looks only at numbers that begin with it.
            cmd = New SqlCommand("SELECT MAX(PurchaseID) AS MaxID FROM PurchaseMaster WHERE LEFT(PurchaseID," & Len(strCriterial).ToString & ") = @Criterial", cnn)
            cmd.Parameters.Add("@Criterial", SqlDbType.VarChar, 10).Value = strCriterial
            cnn.Open()
            obj = cmd.ExecuteScalar()
            ' MAX over no rows yields DBNull, which keeps the fallback; otherwise the highest
            ' number goes to Utility.AutoIncreseNo for the result.
            If Not obj Is Nothing AndAlso Not TypeOf obj Is DBNull Then strID = u.AutoIncreseNo(CStr(obj))
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        Finally
            cnn.Close()
        End Try
        Return strID
    End Function

    ''' <summary>True when the number is free.</summary>
    Public Function CheckPurchaseID(ByVal CurrentID As String) As Boolean
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("sp_INVCheckPurchaseID", cnn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = CurrentID
        ' Opened before the Try, so a failed Open throws to the caller without reaching the
        ' Finally.
        cnn.Open()
        Dim iNo As Integer
        Try
            ' The scalar of the procedure is converted with CInt, and only zero makes the function
            ' return True.
            iNo = CInt(cmd.ExecuteScalar)
        Finally
            cnn.Close()
        End Try
        Return iNo = 0
    End Function

    ''' <summary>The lines of one purchase, in SEQ order, for copying into another.</summary>
    Public Function SelectPurchaseDetail(ByVal PurchaseID As String) As DataSet
        Dim ds As New DataSet
        ' Only product and amount columns are read; there is no PurchaseID or SEQ, so the rows
        ' carry no key of the source purchase.
        Dim sda As New SqlDataAdapter("SELECT ProductID, PurchaseQuantity, Unit, PurchaseUnitPrice, DiscountRate, PurchaseAmount, Notes FROM PurchaseDetail WHERE PurchaseID = @PurchaseID ORDER BY SEQ", ConnectionString)
        sda.SelectCommand.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = PurchaseID
        sda.Fill(ds, DetailTableName)
        Return ds
    End Function

    ''' <summary>
    ''' After a save: what each purchase (kind 1) or return (kind 2) owes the supplier, the
    ''' suppliers' and products' last purchase dates from the purchases (kind 1), and every
    ''' product's stock from the documents, as Product.UpdateLastQTY counts it.
    ''' </summary>
    Private Sub UpdateLastData()
        Dim cnn As New SqlConnection(ConnectionString)
        Try
            cnn.Open()
            ' Recomputes every kind 1 and 2 header, not only the saved ones: a return with Amount
            ' 500 gets AccountPayable -500, and a purchase of 500 gets 500.
            Call New SqlCommand("UPDATE PurchaseMaster SET AccountPayable = CASE WHEN PurchaseProperty = '2' THEN -Amount ELSE Amount END WHERE PurchaseProperty IN ('1', '2')", cnn).ExecuteNonQuery()
            ' A supplier with no kind 1 purchase gets NULL, because MAX over no rows is NULL.
            Call New SqlCommand("UPDATE Supplier SET LastPurchaseDate = (SELECT MAX(PurchaseDate) FROM PurchaseMaster WHERE PurchaseMaster.SupplierID = Supplier.SupplierID And PurchaseProperty = '1')", cnn).ExecuteNonQuery()
            Call New SqlCommand("UPDATE Product SET LastPurchaseDate = (SELECT MAX(PurchaseMaster.PurchaseDate) FROM PurchaseDetail INNER JOIN PurchaseMaster ON PurchaseDetail.PurchaseID = PurchaseMaster.PurchaseID WHERE PurchaseDetail.ProductID = Product.ProductID And PurchaseProperty = '1')", cnn).ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try
        ' Runs after the Finally has closed this connection.
        Call New Product().UpdateLastQTY()
    End Sub

    ''' <summary>Saves the master rows only; True when a row was written.</summary>
    Public Function UpdateMaster(ByRef inDS As DataSet) As Boolean
        Try
            ' Builds the adapters on first use; unlike UpdateDataSet, this method neither sets
            ' LimitDate nor runs UpdateLastData.
            If sdaPurchaseMaster Is Nothing Then CreateDataSet()
            Return sdaPurchaseMaster.Update(inDS.Tables(MasterTableName)) > 0
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try
        Return False
    End Function

    Protected Overrides Function RunAddData(ByRef inDS As DataSet) As Boolean
        ' Adding and modifying both go through UpdateDataSet, which handles every row state.
        Return UpdateDataSet(inDS)
    End Function

    ''' <summary>Deleted lines go before deleted headers.</summary>
    Protected Overrides Function RunDeleteData(ByRef inDS As DataSet) As Boolean
        Try
            If sdaPurchaseMaster Is Nothing Or sdaPurchaseDetail Is Nothing Then CreateDataSet()
            ' Select with DataViewRowState.Deleted hands the adapter only the deleted rows, so
            ' other pending changes stay in inDS.
            sdaPurchaseDetail.Update(inDS.Tables(DetailTableName).Select("", "", DataViewRowState.Deleted))
            sdaPurchaseMaster.Update(inDS.Tables(MasterTableName).Select("", "", DataViewRowState.Deleted))
            ' Derived columns and stock are recomputed after the deletions.
            UpdateLastData()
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
        Try
            If sdaPurchaseMaster Is Nothing Or sdaPurchaseDetail Is Nothing Then CreateDataSet()
            ' 付款期限 of the purchases and returns: the date + the supplier's PayDays.
            SetLimitDate(ConnectionString, inDS.Tables(MasterTableName).Select("PurchaseProperty < '4'", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent), "PurchaseDate", "Supplier")
            ' Headers go first, so the PurchaseID of a new line exists before its insert;
            ' LimitDate was set above so that it is written with the row.
            sdaPurchaseMaster.Update(inDS, MasterTableName)
            sdaPurchaseDetail.Update(inDS, DetailTableName)
            ' Recomputes payables, last purchase dates and stock after both tables are written.
            UpdateLastData()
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
