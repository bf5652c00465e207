' Loads quotation headers and their line items for a filtered range into one DataSet, then writes
' edits back to SQL Server through two data adapters. CreateDataSet must run first: it fills both
' tables with the same filter, links them by QuotationNo, and then SetSqlCommand attaches the
' insert, update and delete commands that RunAddData, RunDeleteData, RunModifyData, UpdateMaster
' and UpdateDataSet rely on. The write-only filter properties feed the query parameters each time
' a query is built. Other methods number new quotations, check a number through a stored
' procedure, and turn a quotation into a delivery.
Imports System.Data.SqlClient
Imports System.Text

Imports SBPDAL

Public Class QuotationOrder
    Inherits DALBase

    Private Const MasterTableName As String = "QuotationMaster"
    Private Const DetailTableName As String = "QuotationDetail"

#Region "Member Data"
    ''' <summary>
    ''' Both adapters are created in CreateDataSet and reused by every save method, so their command
    ''' sets persist between calls on the same instance.
    ''' </summary>
    Private sdaQuotationMaster As SqlDataAdapter
    Private sdaQuotationDetail As SqlDataAdapter

    Private mstrBegID As String = ""
    ''' <summary>
    ''' The defaults give an open range, so with no filter set every quotation number and date
    ''' qualifies.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "2070/12/31"
    Private mstrCustomerID As String = ""
    Private mstrCustomerAttribName As String = ""
    Private mstrChineseName As String = ""
#End Region

#Region "Initialization"
    Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Public Property"
    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Appending Chr(255) lets numbers that begin with the given value still compare at or
            ' below the bound; for example, EndID "Q01" keeps "Q0105" in range.
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            ' An unparseable value falls back to a fixed early bound instead of raising an error.
            mstrBegDate = CType(IIf(IsDate(Value), Value, "1911/1/1"), String)
            mstrBegDate = Format(mstrBegDate, "Short Date")
        End Set
    End Property

    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            ' An unparseable end date falls back to a fixed far bound, so the upper limit stays
            ' open.
            mstrEndDate = CType(IIf(IsDate(Value), Value, "9999/12/31"), String)
            mstrEndDate = Format(mstrEndDate, "Short Date")
        End Set
    End Property

    Public WriteOnly Property CustomerID() As String
        Set(ByVal Value As String)
            mstrCustomerID = Value
        End Set
    End Property

    Public WriteOnly Property CustomerAttribName() As String
        Set(ByVal Value As String)
            mstrCustomerAttribName = Value
        End Set
    End Property

    Public WriteOnly Property ChineseName() As String
        Set(ByVal Value As String)
            mstrChineseName = Value
        End Set
    End Property

#End Region

#Region "Public Function"
    ''' <summary>
    ''' Returns the DataSet even when a query fails; the error is only recorded through SetErrorMsg,
    ''' so callers must check it, and the tables may be missing.
    ''' </summary>
    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As DataSet = New DataSet

        Dim strSQL As New StringBuilder
        Dim strSQLCondition As String

        ' The same condition text goes into both queries, so the detail rows match exactly the
        ' master rows that were filtered.
        strSQLCondition = SetSQL()

        Try
            strSQL.Remove(0, strSQL.Length)
            ' CONVERT style 111 returns the dates as yyyy/mm/dd text, so these columns come back
            ' as strings, not DateTime values.
            strSQL.Append("SELECT QuotationNo, CONVERT (varchar,QuotationMaster.QuotationDate,111) AS QuotationDate , ProjectName, QuotationMaster.CustomerID, DeliveryID, QuotationMaster.DeliveryAddress, ")
            strSQL.Append("CONVERT (varchar,QuotationMaster.DeliveryDate,111) AS DeliveryDate ,CONVERT (varchar,QuotationMaster.ValidPeriod,111) AS ValidPeriod , PayMode, QuotationMaster.SalesManID, InvType, TaxType, SumSaleAMT, SumTax, SumAMT, QuotationMaster.Notes, ")
            strSQL.Append("Customer.CustomerAttribName , SalesMan.ChineseName ")
            strSQL.Append("FROM QuotationMaster ")
            ' Left joins keep quotations that have no matching customer or salesman; SetSQL's OR
            ' clauses stop those rows from being dropped by the name filters.
            strSQL.Append("LEFT OUTER JOIN Customer ON QuotationMaster.CustomerID = Customer.CustomerID ")
            strSQL.Append("LEFT OUTER JOIN SalesMan ON QuotationMaster.SalesManID = SalesMan.SalesManID ")
            strSQL.Append("WHERE QuotationMaster.QuotationNo>=@BegID And QuotationMaster.QuotationNo<=@EndID ")
            strSQL.Append(strSQLCondition)
            strSQL.Append("ORDER BY QuotationMaster.QuotationNo ")

            sdaQuotationMaster = New SqlDataAdapter(strSQL.ToString, MyBase.ConnectionString)
            ' Each adapter receives its own parameter objects built from the current filter
            ' fields.
            AddSelectCommand_parm(sdaQuotationMaster.SelectCommand)
            sdaQuotationMaster.Fill(ds, MasterTableName)

            'Add Detail Data
            strSQL.Remove(0, strSQL.Length)
            strSQL.Append("SELECT QuotationDetail.QuotationNo, SEQ, QuotationDetail.ProductID, QuotationDetail.Price, QTY, DiscountRate, SaleAMT, QuotationDetail.Notes,Product.ProductName,Product.Unit ")
            strSQL.Append("FROM QuotationDetail ")
            strSQL.Append("INNER JOIN Product ON QuotationDetail.ProductID = Product.ProductID ")
            ' Joining back to the master and its lookups is needed so the shared condition can
            ' test master, customer and salesman columns for each detail row.
            strSQL.Append("INNER JOIN QuotationMaster ON QuotationDetail.QuotationNo = QuotationMaster.QuotationNo ")
            strSQL.Append("LEFT JOIN Customer ON  QuotationMaster.CustomerID =Customer.CustomerID ")
            strSQL.Append("LEFT OUTER JOIN SalesMan ON QuotationMaster.SalesManID = SalesMan.SalesManID  ")
            strSQL.Append("WHERE QuotationMaster.QuotationNo >=@BegID And QuotationMaster.QuotationNo<=@EndID ")
            strSQL.Append(strSQLCondition)
            strSQL.Append("Order by QuotationDetail.QuotationNo, QuotationDetail.SEQ ")
            sdaQuotationDetail = New SqlDataAdapter(strSQL.ToString, MyBase.ConnectionString)
            AddSelectCommand_parm(sdaQuotationDetail.SelectCommand)
            sdaQuotationDetail.Fill(ds, DetailTableName)

            'Create Data Relation
            Dim dtParent As DataTable = ds.Tables(MasterTableName)
            Dim dtChild As DataTable = ds.Tables(DetailTableName)
            Dim conChildColumn As String = "QuotationNo"
            Dim conRelationName As String = "QuotationOrder"
            ' The relation links each master row to its detail rows on QuotationNo, so a caller
            ' can navigate from a header to its lines.
            ds.Relations.Add(MyBase.CreateDataRelation(dtParent, dtChild, conChildColumn, conRelationName))

            sdaQuotationDetail.Fill(ds, "QuotationMaster.QuotationOrder")
        Catch ex1 As SqlException
            MyBase.SetErrorMsg(ex1.Message, ex1.Number)
        Catch ex As Exception
            MyBase.SetErrorMsg(ex.Message)
        End Try

        ' Called after the fills so the write commands are attached to the adapters that were just
        ' created.
        SetSqlCommand()

        Return ds
    End Function

    ''' <summary>
    ''' Every filter stays in the SQL at all times and is switched off by its parameter value
    ''' instead of by leaving the clause out. An empty customer ID matches all rows, and an empty
    ''' name becomes '%%', which also lets rows with a NULL joined name pass.
    ''' </summary>
    Private Function SetSQL() As String
        Dim strSQLCondition As New StringBuilder

        strSQLCondition.Append("And QuotationMaster.QuotationDate>=@BegDate ")
        strSQLCondition.Append("And QuotationMaster.QuotationDate<=@EndDate ")
        strSQLCondition.Append("And (QuotationMaster.CustomerID = @CustomerID OR @CustomerID = '') ")
        strSQLCondition.Append("And (Customer.CustomerAttribName Like @CustomerAttribName OR @CustomerAttribName ='%%') ")
        strSQLCondition.Append("And (SalesMan.ChineseName Like @ChineseName OR @ChineseName = '%%')  ")

        Return strSQLCondition.ToString
    End Function

    Private Sub AddSelectCommand_parm(ByVal cmd As SqlClient.SqlCommand)
        With cmd.Parameters
            .Add("@BegDate", SqlDbType.DateTime, 10).Value = mstrBegDate
            .Add("@EndDate", SqlDbType.DateTime, 10).Value = mstrEndDate
            .Add("@BegID", SqlDbType.VarChar, 12).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 12).Value = mstrEndID
            .Add("@CustomerID", SqlDbType.VarChar, 10).Value = mstrCustomerID
            ' Wrapping the text in % turns it into a contains match; an empty property yields
            ' '%%', which SetSQL treats as no filter.
            .Add("@CustomerAttribName", SqlDbType.VarChar, 22).Value = "%" & mstrCustomerAttribName & "%"
            .Add("@ChineseName", SqlDbType.VarChar, 10).Value = "%" & mstrChineseName & "%"
        End With
    End Sub

    ''' <summary>
    ''' The connection is opened only while the commands are built. DataAdapter.Update opens a
    ''' closed connection itself and closes it again, so the commands still work after cnn.Close.
    ''' </summary>
    Private Sub SetSqlCommand()
        Dim cmd As SqlCommand
        Dim cnn As SqlConnection
        Dim strSql As New StringBuilder

        cnn = New SqlConnection(MyBase.ConnectionString)
        cnn.Open()

        Try
            strSql.Remove(0, strSql.Length)
            strSql.Append("DELETE FROM QuotationMaster WHERE QuotationNo = @QuotationNo ")
            cmd = New SqlCommand(strSql.ToString, cnn)
            cmd.Parameters.Add(New SqlParameter("@QuotationNo", SqlDbType.VarChar, 12, "QuotationNo"))
            ' The delete uses only the key, so a header is removed by its QuotationNo alone.
            sdaQuotationMaster.DeleteCommand = cmd

            strSql.Remove(0, strSql.Length)
            strSql.Append("INSERT INTO QuotationMaster(QuotationNo, QuotationDate, ProjectName, CustomerID, DeliveryAddress, DeliveryDate, ValidPeriod, PayMode, SalesManID, InvType, TaxType, SumSaleAMT, SumTax, SumAMT, Notes) ")
            strSql.Append("VALUES (@QuotationNo, @QuotationDate, @ProjectName, @CustomerID,  @DeliveryAddress, @DeliveryDate, @ValidPeriod, @PayMode, @SalesManID, @InvType, @TaxType, @SumSaleAMT, @SumTax, @SumAMT, @Notes) ")
            cmd = New SqlCommand(strSql.ToString, cnn)
            AddMasterParameters(cmd)
            sdaQuotationMaster.InsertCommand = cmd

            strSql.Remove(0, strSql.Length)
            strSql.Append("UPDATE QuotationMaster SET QuotationNo = @QuotationNo, QuotationDate = @QuotationDate, ProjectName = @ProjectName, CustomerID = @CustomerID,  DeliveryAddress = @DeliveryAddress, DeliveryDate = @DeliveryDate, ValidPeriod = @ValidPeriod, PayMode = @PayMode, SalesManID = @SalesManID, InvType = @InvType, TaxType = @TaxType, SumSaleAMT = @SumSaleAMT, SumTax = @SumTax, SumAMT = @SumAMT, Notes = @Notes ")
            strSql.Append("WHERE (QuotationNo = @oldQuotationNo) ")
            cmd = New SqlCommand(strSql.ToString, cnn)
            AddMasterParameters(cmd)
            cmd.Parameters.Add("@oldQuotationNo", SqlDbType.VarChar, 12, "QuotationNo")
            ' The WHERE clause reads the row's original key, so an edit that changes QuotationNo
            ' still finds the stored row.
            cmd.Parameters("@oldQuotationNo").SourceVersion = DataRowVersion.Original
            sdaQuotationMaster.UpdateCommand = cmd


            '----------------------------------------------------------
            strSql.Remove(0, strSql.Length)
            ' AddDetailParameters adds more parameters than this statement uses; only @QuotationNo
            ' and @SEQ appear in the SQL.
            strSql.Append("DELETE FROM QuotationDetail WHERE QuotationNo = @QuotationNo AND SEQ = @SEQ")
            cmd = New SqlCommand(strSql.ToString, cnn)
            AddDetailParameters(cmd)
            sdaQuotationDetail.DeleteCommand = cmd

            strSql.Remove(0, strSql.Length)
            strSql.Append("INSERT INTO QuotationDetail(QuotationNo, SEQ, ProductID, Price, QTY, DiscountRate, SaleAMT, Notes) ")
            strSql.Append("VALUES (@QuotationNo, @SEQ, @ProductID, @Price, @QTY, @DiscountRate, @SaleAMT, @Notes) ")
            cmd = New SqlCommand(strSql.ToString, cnn)
            AddDetailParameters(cmd)
            sdaQuotationDetail.InsertCommand = cmd

            strSql.Remove(0, strSql.Length)
            strSql.Append("UPDATE QuotationDetail SET QuotationNo = @QuotationNo, SEQ = @SEQ, ProductID = @ProductID, Price = @Price, QTY = @QTY, DiscountRate = @DiscountRate, SaleAMT = @SaleAMT, Notes = @Notes ")
            strSql.Append("WHERE QuotationNo = @oldQuotationNo And SEQ = @oldSEQ ")
            cmd = New SqlCommand(strSql.ToString, cnn)
            AddDetailParameters(cmd)
            ' A detail row is found by its original number and sequence pair, so either key may be
            ' changed in the edit.
            cmd.Parameters.Add("@oldQuotationNo", SqlDbType.VarChar, 12, "QuotationNo").SourceVersion = DataRowVersion.Original
            cmd.Parameters.Add("@oldSEQ", SqlDbType.Int, 4, "SEQ").SourceVersion = DataRowVersion.Original
            sdaQuotationDetail.UpdateCommand = cmd
        Catch ex As Exception

        End Try
        cnn.Close()
    End Sub

    ''' <summary>
    ''' Each parameter names its source column, so the adapter reads values from the DataTable row
    ''' of that name. The totals are sent as decimals with scale 0.
    ''' </summary>
    Private Sub AddMasterParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add(New SqlParameter("@QuotationNo", SqlDbType.VarChar, 12, "QuotationNo"))
            .Add(New SqlParameter("@QuotationDate", SqlDbType.DateTime, 4, "QuotationDate"))
            .Add(New SqlParameter("@ProjectName", SqlDbType.VarChar, 100, "ProjectName"))
            .Add(New SqlParameter("@CustomerID", SqlDbType.VarChar, 8, "CustomerID"))
            .Add(New SqlParameter("@DeliveryAddress", SqlDbType.VarChar, 50, "DeliveryAddress"))
            .Add(New SqlParameter("@DeliveryDate", SqlDbType.DateTime, 4, "DeliveryDate"))
            .Add(New SqlParameter("@ValidPeriod", SqlDbType.DateTime, 4, "ValidPeriod"))
            .Add(New SqlParameter("@PayMode", SqlDbType.VarChar, 50, "PayMode"))
            .Add(New SqlParameter("@SalesManID", SqlDbType.VarChar, 8, "SalesManID"))
            .Add(New SqlParameter("@InvType", SqlDbType.VarChar, 3, "InvType"))
            .Add(New SqlParameter("@TaxType", SqlDbType.VarChar, 1, "TaxType"))
            .Add(New SqlParameter("@SumSaleAMT", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SumSaleAMT", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@SumTax", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SumTax", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@SumAMT", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SumAMT", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@Notes", SqlDbType.VarChar, 1000, "Notes"))
        End With
    End Sub

    Private Sub AddDetailParameters(ByVal cmd As SqlCommand)

        With cmd.Parameters
            .Add(New SqlParameter("@QuotationNo", SqlDbType.VarChar, 12, "QuotationNo"))
            .Add(New SqlParameter("@SEQ", SqlDbType.Int, 4, "SEQ"))
            .Add(New SqlParameter("@ProductID", SqlDbType.VarChar, 20, "ProductID"))
            ' Price and DiscountRate keep two decimal places, while quantity and amount are sent
            ' with scale 0.
            .Add(New SqlParameter("@Price", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 2, "Price", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@QTY", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "QTY", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@DiscountRate", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 2, "DiscountRate", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@SaleAMT", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SaleAMT", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@Notes", SqlDbType.VarChar, 200, "Notes"))
        End With
    End Sub

    ''' <summary>
    ''' Builds the next number for a prefix. An empty criterion becomes today's date and a date
    ''' string becomes its yyyyMMdd form; any other text is used as given. With no stored number
    ''' under that prefix, or if the query throws, the result is prefix + "01". For example, prefix
    ''' "AB" with stored maximum "AB07" gives "AB08".
    ''' </summary>
    Public Function AddQuotationNo(ByVal strCriterial As String) As String
        Dim strNewID As String = ""
        Dim intLen As Integer
        Dim strID As New StringBuilder
        Dim rdr As SqlDataReader

        If strCriterial = "" Then
            strCriterial = AutoDateToString(Today)
        ElseIf IsDate(strCriterial) Then
            strCriterial = AutoDateToString(CType(strCriterial, DateTime))
        End If
        strNewID = strCriterial + "01"
        intLen = Len(strCriterial)

        Try
            Dim cnn As New SqlConnection(MyBase.ConnectionString)
            cnn.Open()
            strID.Remove(0, strID.Length)
            strID.Append("SELECT Max(QuotationNo) As MaxID FROM QuotationMaster ")
            ' The criterion is never empty by this point, so the prefix filter is always added;
            ' its length sets how many leading characters are compared.
            If strCriterial <> "" Then strID.Append("WHERE LEFT(QuotationNo," & intLen.ToString & ") = @Criterial ")
            Dim cmd As New SqlClient.SqlCommand(strID.ToString, cnn)
            If strCriterial <> "" Then cmd.Parameters.AddWithValue("@Criterial", strCriterial)
            rdr = cmd.ExecuteReader(CommandBehavior.SingleRow)
            ' Max over no rows returns NULL, which is why the DBNull test keeps the default prefix
            ' + "01".
            If rdr.Read AndAlso Not TypeOf rdr.Item("MaxID") Is System.DBNull Then
                strNewID = rdr.GetString(0)
                Dim utl As New Utility
                strNewID = AutoIncreseNo(strNewID)
            End If
            rdr.Close()
            cnn.Close()
        Catch ex As Exception
            Dim errMsg As String = ex.Message
        End Try

        Return strNewID

    End Function

    ''' <summary>
    ''' Builds a yyyyMMdd string by padding month and day to two digits; month 3 and day 5 become
    ''' "03" and "05".
    ''' </summary>
    Private Function AutoDateToString(ByVal Value As DateTime) As String
        Dim intYear As String
        Dim intMonth As String
        Dim intDay As String

        intYear = Value.Year
        intMonth = Value.Month
        intDay = Value.Day
        If intMonth.Length = 1 Then
            intMonth = "0" & intMonth
        End If
        If intDay.Length = 1 Then
            intDay = "0" & intDay
        End If
        Return intYear & intMonth & intDay
    End Function

    ''' <summary>
    ''' Increments the trailing digits of an ID as text and carries leftward through 9s. Trailing
    ''' non-digit characters are first dropped, and an ID with no digits at all returns Nothing. For
    ''' example, "Q0199" becomes "Q0200", and "Q12A" becomes "Q13".
    ''' </summary>
    Private Function AutoIncreseNo(ByVal xNumber As String) As String

        Dim TempNumber As String
        Dim TempPosition As Integer
        Dim TempChar_Tag As String

        xNumber = Trim(xNumber)
        TempNumber = xNumber
        TempPosition = Len(xNumber)
        If TempPosition >= 1 Then
            TempChar_Tag = Mid(xNumber, TempPosition, 1)
            Do While Not (TempChar_Tag >= "0" And TempChar_Tag <= "9")
                xNumber = Left(xNumber, TempPosition - 1)
                TempPosition = Len(xNumber)
                If TempPosition < 1 Then Exit Function
                TempChar_Tag = Mid(xNumber, TempPosition, 1)
            Loop
            TempNumber = xNumber
            Do While TempPosition >= 1
                TempChar_Tag = Mid(xNumber, TempPosition, 1)
                If TempChar_Tag >= "0" And TempChar_Tag <= "9" Then
                    ' Str puts a leading space before positive numbers, and Right takes the last
                    ' digit, so '9' becomes '0' (from " 10") and the carry continues.
                    Mid(xNumber, TempPosition, 1) = Right(Str(Val(TempChar_Tag) + 1), 1)
                    If TempChar_Tag = "9" Then
                        TempPosition = TempPosition - 1
                    Else
                        TempPosition = 0
                    End If
                Else
                    TempPosition = 0
                End If
            Loop
            ' When every digit was 9 the carry wraps around, so "Q99" turns into "Q00", which is
            ' not greater than "Q99". The code then appends "0" to the original to get "Q990", so
            ' the new ID still sorts above the old one.
            If xNumber <= TempNumber Then
                xNumber = TempNumber + "0"
            End If
            AutoIncreseNo = xNumber
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the stored procedure's scalar result is zero for the given number.
    ''' </summary>
    Public Function CheckQuotationNo(ByVal CurrentID As String) As Boolean
        Dim cnn As SqlConnection
        Dim cmd As SqlCommand

        Dim result As Boolean

        Dim iNo As Integer

        cnn = New SqlConnection(MyBase.ConnectionString)
        cmd = New SqlCommand("sp_INVCheckQuotationNo", cnn)

        cnn.Open()

        cmd.CommandType = CommandType.StoredProcedure

        ' This parameter is NVarChar of size 10, while the other queries declare QuotationNo as
        ' VarChar 12.
        cmd.Parameters.Add("@QuotationNo", SqlDbType.NVarChar, 10)
        cmd.Parameters("@QuotationNo").Value = CurrentID

        iNo = cmd.ExecuteScalar

        result = iNo = 0

        cnn.Close()
        Return result
    End Function
    ''' <summary>
    ''' Fills an unnamed table set from a stored procedure keyed by one quotation number; the shape
    ''' of the result is set by the procedure.
    ''' </summary>
    Public Function SelectQuotationDetail(ByVal QuotationNo As String) As DataSet
        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim AP As SqlDataAdapter
        Dim ds As DataSet

        cnn = New SqlConnection(MyBase.ConnectionString)
        cmd = New SqlCommand("sp_SelectQuotationDetail", cnn)
        AP = New SqlDataAdapter(cmd)
        ds = New DataSet

        cnn.Open()
        With cmd
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add("@QuotationNo", QuotationNo)

            AP.Fill(ds)

        End With
        cnn.Close()

        Return ds
    End Function
    Public Function ShiftDelivery(ByVal QuotationNo As String, ByVal DeliveryDate As String) As Boolean
        Dim cnn As SqlConnection
        Dim cmd As SqlCommand
        Dim DeliveryID As String
        Dim DOrder As New DeliveryOrder

        ' A delivery ID for the given date is obtained from DeliveryOrder before the stored
        ' procedure runs, and it is passed in so the new delivery uses that number.
        DeliveryID = DOrder.AddDeliveryID(DeliveryDate)

        ' The current user's name is sent to the procedure as @UserNo.
        Dim UserNo As String = SecUser.GetUserName
        Dim iNo As Integer = 0

        cnn = New SqlConnection(MyBase.ConnectionString)
        cmd = New SqlCommand("sp_ShiftDelivery", cnn)

        cmd.CommandType = CommandType.StoredProcedure
        cnn.Open()
        With cmd.Parameters
            .Add("@QuotationNo", SqlDbType.VarChar, 12).Value = QuotationNo
            .Add("@DeliveryID", SqlDbType.VarChar, 10).Value = DeliveryID
            .Add("@UserNo", SqlDbType.VarChar, 10).Value = UserNo
        End With
        Try
            ' ExecuteNonQuery returns the affected row count; if it throws, iNo stays 0 and the
            ' method returns False.
            iNo = cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        cnn.Close()
        ' The sale is saved again as DL110 saves it: its stock, last sale dates and balance follow.
        DOrder.SaveAgain(DeliveryID)
        ' The result reflects only the procedure's row count, not the outcome of SaveAgain.
        Return iNo >= 1
    End Function

    ''' <summary>
    ''' Adding shares the full save path, so new rows go through the adapters' insert commands.
    ''' </summary>
    Protected Overrides Function RunAddData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Detail changes are sent before master changes, so line rows are deleted before the header
    ''' they belong to.
    ''' </summary>
    Protected Overrides Function RunDeleteData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            If (Not inDS.Tables(DetailTableName).GetChanges Is Nothing) Then
                sdaQuotationDetail.Update(inDS, DetailTableName)
            End If

            If (Not inDS.Tables(MasterTableName).GetChanges Is Nothing) Then
                sdaQuotationMaster.Update(inDS, MasterTableName)
            End If
        Catch ex As SqlException
            MyBase.SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            MyBase.SetErrorMsg(ex.Message)
            Return False
        End Try

        Return True
    End Function

    Protected Overrides Function RunModifyData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Dim tblChanges As DataTable
            ' Only rows in the Modified state are copied, so inserts and deletes in the same
            ' DataSet are not sent here. Updating a copy also leaves the row states in inDS
            ' unchanged.
            tblChanges = inDS.Tables(MasterTableName).GetChanges(DataRowState.Modified)
            If Not tblChanges Is Nothing Then
                sdaQuotationMaster.Update(tblChanges)
            End If
            tblChanges = inDS.Tables(DetailTableName).GetChanges(DataRowState.Modified)
            If Not tblChanges Is Nothing Then
                sdaQuotationDetail.Update(tblChanges)
            End If
        Catch ex As SqlException
            MyBase.SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            MyBase.SetErrorMsg(ex.Message)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Sends every pending change in the master table and returns True only when at least one row
    ''' was affected; an absent table gives 0 and thus False.
    ''' </summary>
    Public Function UpdateMaster(ByRef inDS As DataSet) As Boolean
        Try
            Dim tblChanges As DataTable
            Dim intCnt As Integer
            tblChanges = inDS.Tables(MasterTableName)
            If Not tblChanges Is Nothing Then
                intCnt = sdaQuotationMaster.Update(tblChanges)
            End If
            Return intCnt > 0
        Catch ex As SqlException
            MyBase.SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            MyBase.SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' If CreateDataSet has not run on this instance, it is called to build the adapters and their
    ''' commands, using whatever filter values are currently set.
    ''' </summary>
    Protected Overrides Function UpdateDataSet(ByRef inDS As System.Data.DataSet) As Boolean
        If Not inDS Is Nothing Then
            Try
                If sdaQuotationMaster Is Nothing Or sdaQuotationDetail Is Nothing Then
                    CreateDataSet()
                End If

                'Update Master table

                If (Not inDS.Tables(MasterTableName).GetChanges Is Nothing) Then
                    sdaQuotationMaster.Update(inDS, MasterTableName)
                End If

                If (Not inDS.Tables(DetailTableName).GetChanges Is Nothing) Then
                    sdaQuotationDetail.Update(inDS, DetailTableName)
                End If

                Return True

            Catch ex As SqlException
                MyBase.SetErrorMsg(ex.Message, ex.Number)
                Return False
            Catch ex As Exception
                MyBase.SetErrorMsg(ex.Message)
                Return False
            End Try
        End If
    End Function

#End Region

End Class
