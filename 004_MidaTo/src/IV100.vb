' Reads invoices for a screen, writes its edits back, builds two tax-report datasets and hands out
' next bill and invoice numbers. The write-only filter properties are set first. CreateDataSet
' then reads them to build the master and detail SELECTs and to fill their parameters. It stores
' both adapters in fields and attaches insert, update and delete commands to them through
' SetSqlCommand. RunAddData, RunDeleteData, RunModifyData, UpdateMaster and UpdateDataSet then
' push dataset changes through those same adapters. Only UpdateDataSet rebuilds the adapters when
' they are missing. CreateRPTDataSet reuses the same filter fields and parameter list but builds
' its own SQL and adapter.
Option Strict Off
Option Explicit On

Imports System
Imports SBPDAL
Imports System.Text
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

''' <summary>
''' Overrides the DALBase data hooks for invoices. The state it holds between calls is the filter
''' fields and the two adapters, so one instance is meant to be queried and then updated.
''' </summary>
Public Class IV100
    Inherits DALBase

    ''傳入的資料庫連結字串
    Dim strConnectionString As String = ConnectionString
    ''兩個資料表的名稱
    Private Const MasterTableName As String = "InvoiceMaster"
    ''' <summary>
    ''' These names are the DataSet table names that Fill creates and that the update methods later
    ''' look up in the caller's DataSet, so a caller's tables must keep them.
    ''' </summary>
    Private Const DetailTableName As String = "InvoiceDetail"

    ''表示資料庫真正的關連
    Dim sdaInvoiceMaster As SqlDataAdapter
    ''' <summary>
    ''' The master and detail adapters are assigned in CreateDataSet and stay Nothing until then.
    ''' SetSqlCommand, RunDeleteData, RunModifyData and UpdateMaster all call into them without
    ''' building them first.
    ''' </summary>
    Dim sdaInvoiceDetail As SqlDataAdapter

#Region "查詢作業選項"
    ''' <summary>
    ''' Filter values are read only when SQL is built and parameters are filled, so every setter
    ''' below must run before CreateDataSet or CreateRPTDataSet. An empty UnifyNo drops the
    ''' unified-number clause entirely.
    ''' </summary>
    Dim mstrUnifyNo As String = ""
    Dim mstrDBType As String = "0"
    Dim mstrBegInvNo As String = ""
    ''' <summary>
    ''' Chr(255) as the default upper bound sits above ordinary digit-and-letter invoice numbers, so
    ''' with no EndInvNo set the range filter keeps every row.
    ''' </summary>
    Dim mstrEndInvNo As String = Chr(255)
    ''' <summary>
    ''' The two default dates give an open date range, so the date clauses in SetSQL are always
    ''' present but exclude nothing until the setters narrow them.
    ''' </summary>
    Dim mstrBegInvDate As String = "1911/1/1"
    Dim mstrEndInvDate As String = "9999/12/31"

    Public WriteOnly Property DBType() As String
        Set(ByVal Value As String)
            mstrDBType = Value
        End Set
    End Property
    Public WriteOnly Property UnifyNo() As String
        Set(ByVal Value As String)
            mstrUnifyNo = Value
        End Set
    End Property
    Public WriteOnly Property BegInvNo() As String
        Set(ByVal Value As String)
            mstrBegInvNo = Value
        End Set
    End Property
    Public WriteOnly Property EndInvNo() As String
        Set(ByVal Value As String)
            ' The entered end number gets Chr(255) appended so that longer numbers starting with
            ' it still pass the <= test. For example, "AB" becomes "AB" plus Chr(255), which
            ' compares above "AB00000001" character by character.
            mstrEndInvNo = Value & Chr(255)
        End Set
    End Property
    Public WriteOnly Property BegInvDate() As String
        Set(ByVal Value As String)
            ' Any text that IsDate rejects, including an empty string, falls back to the open
            ' lower bound instead of reaching the DateTime parameter.
            mstrBegInvDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
            ' Format is applied after the fallback so both a user date and the default pass
            ' through the same Short Date formatting before becoming @BegInvDate.
            mstrBegInvDate = Format(mstrBegInvDate, "Short Date")
        End Set
    End Property
    Public WriteOnly Property EndInvDate() As String
        Set(ByVal Value As String)
            ' Same fallback as BegInvDate, but to the open upper bound, so a bad end date widens
            ' the range rather than failing the query.
            mstrEndInvDate = IIf(IsDate(Value), Value, "9999/12/31").ToString
            mstrEndInvDate = Format(mstrEndInvDate, "Short Date")
        End Set
    End Property
#End Region

#Region "dataset及sqlcommand for 發票檔維護"
    ''建立資料集
    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As New DataSet
        Dim sqlSTR As String = ""
        Dim strSQL As New StringBuilder
        ' The optional WHERE fragments are built once and appended to both the master and detail
        ' SELECTs, so both tables are filtered identically.
        sqlSTR = SetSQL()

        Try
            strSQL.Remove(0, strSQL.Length)
            strSQL.Append("SELECT InvoiceBill, InvoiceMaster.InvoiceNo, DBType, CONVERT (varchar ,InvoiceMaster.InvoiceDate,111) AS InvoiceDate, InvoiceType, InvoiceMaster.CustomerID, InvoiceMaster.SupplierID, TaxType, SumSaleAMT, SumTax, SumAMT, InvoiceMaster.Notes, ")
            strSQL.Append("CustomerAttribName,SupplierAttribName ")
            strSQL.Append("FROM InvoiceMaster ")
            strSQL.Append("LEFT OUTER JOIN Customer ON InvoiceMaster.CustomerID = Customer.CustomerID ")
            strSQL.Append("LEFT OUTER JOIN Supplier ON InvoiceMaster.SupplierID = Supplier.SupplierID  ")
            ' The invoice number range is always in the WHERE clause. The fragments from SetSQL
            ' follow and each begins with "And", which is why this clause must stay first.
            strSQL.Append("WHERE InvoiceMaster.InvoiceNo >=@BegInvNo And InvoiceMaster.InvoiceNo<=@EndInvNo ")
            strSQL.Append(sqlSTR)
            strSQL.Append("Order by InvoiceMaster.InvoiceNo ")

            ' The adapter is kept in a field rather than a local because SetSqlCommand and the
            ' update methods attach commands to it and call Update on it later.
            sdaInvoiceMaster = New SqlDataAdapter(strSQL.ToString, strConnectionString)

            ''----------參數相關的設定-------------
            AddSelectCommand_parm(sdaInvoiceMaster.SelectCommand)
            sdaInvoiceMaster.Fill(ds, MasterTableName)

            strSQL.Remove(0, strSQL.Length)
            ' The inner join to Product drops any detail line whose ProductID has no Product row,
            ' so such lines are never loaded or seen by the relation.
            strSQL.Append("SELECT InvoiceDetail.InvoiceBill, SEQ, InvoiceDetail.ProductID, QTY, InvoiceDetail.Unit, InvoiceDetail.Price, SaleAMT, InvoiceDetail.Notes,ProductName FROM InvoiceDetail ")
            strSQL.Append("INNER JOIN Product ON InvoiceDetail.ProductID = Product.ProductID ")
            ' The detail rows are joined back to InvoiceMaster only so the same number, date, type
            ' and unified-number filters select exactly the details of the loaded masters.
            strSQL.Append("INNER JOIN InvoiceMaster ON InvoiceMaster.InvoiceBill = InvoiceDetail.InvoiceBill ")
            strSQL.Append("LEFT OUTER JOIN Customer ON InvoiceMaster.CustomerID = Customer.CustomerID ")
            strSQL.Append("LEFT OUTER JOIN Supplier ON InvoiceMaster.SupplierID = Supplier.SupplierID  ")
            strSQL.Append("WHERE InvoiceMaster.InvoiceNo >=@BegInvNo And InvoiceMaster.InvoiceNo<=@EndInvNo ")
            strSQL.Append(sqlSTR)
            strSQL.Append("Order by InvoiceDetail.InvoiceBill, InvoiceDetail.SEQ ")
            sdaInvoiceDetail = New SqlDataAdapter(strSQL.ToString, strConnectionString)
            ''----------參數相關的設定-------------
            AddSelectCommand_parm(sdaInvoiceDetail.SelectCommand)
            sdaInvoiceDetail.Fill(ds, DetailTableName)

            ''建立關連
            Dim dtM As DataTable = ds.Tables(MasterTableName)
            Dim dtD As DataTable = ds.Tables(DetailTableName)
            ' The relation links master and detail rows on InvoiceBill under the name
            ' InvoiceOrder. Both tables must be filled before it is added, or the lookup of either
            ' table returns Nothing.
            Dim relInvoice As DataRelation = _
                CreateDataRelation(dtM, dtD, _
                                    "InvoiceBill", "InvoiceOrder")
            ds.Relations.Add(relInvoice)
            sdaInvoiceDetail.Fill(ds, "InvoiceMaster.InvoiceOrder")

        Catch eX As SqlException
            ' Failures are recorded through SetErrorMsg rather than thrown, so the method still
            ' returns whatever tables were filled before the error.
            SetErrorMsg(eX.Message, eX.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try

        ''設定能update、insert 的datacommand
        If Not sdaInvoiceMaster Is Nothing And Not sdaInvoiceDetail Is Nothing Then Call SetSqlCommand()

        ' The write commands are attached only when both adapters exist. Because each adapter is
        ' constructed before its Fill, this can hold even when a Fill failed.
        Return ds
    End Function

    Private Function SetSQL() As String
        Dim strSQL As New StringBuilder
        ' With @DBType = '0' the OR makes this clause true for every row. Any other value keeps
        ' only masters with that DBType.
        If mstrDBType <> "" Then strSQL.Append("And (InvoiceMaster.DBType = @DBType Or @DBType = '0' )  ")
        ' One unified number is matched against either party, since a master row carries a
        ' customer, a supplier, or both through the left joins.
        If mstrUnifyNo <> "" Then strSQL.Append("And (Customer.InvoiceNo =@UnifyNo Or Supplier.InvoiceNo = @UnifyNo)  ")
        If mstrBegInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate>=@BegInvDate ")
        If mstrEndInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate<=@EndInvDate ")
        Return strSQL.ToString
    End Function

    ''select command 的 parameter 集合
    Private Sub AddSelectCommand_parm(ByVal cmd As SqlCommand)
        ' All six parameters are added to every SELECT, whichever clauses the SQL actually
        ' contains, so any text from SetSQL or the report builders finds its named parameter.
        With cmd
            .Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8)
            .Parameters.Add("@DBType", SqlDbType.VarChar, 1)
            .Parameters.Add("@BegInvNo", SqlDbType.VarChar, 10)
            .Parameters.Add("@EndInvNo", SqlDbType.VarChar, 10)
            .Parameters.Add("@BegInvDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@EndInvDate", SqlDbType.DateTime, 10)

            .Parameters("@UnifyNo").Value = mstrUnifyNo
            .Parameters("@DBType").Value = mstrDBType
            .Parameters("@BegInvNo").Value = mstrBegInvNo
            .Parameters("@EndInvNo").Value = mstrEndInvNo
            ' The date strings from the setters go into DateTime parameters, and the provider
            ' converts them when the command runs.
            .Parameters("@BegInvDate").Value = mstrBegInvDate
            .Parameters("@EndInvDate").Value = mstrEndInvDate
        End With
    End Sub


    ''設定能update、insert、delete 的 sqlcommand
    Private Sub SetSqlCommand()
        ' Called only after both adapters exist. All six commands share the single connection
        ' created here, and each adapter opens and closes it around its own Update.
        Dim cmd As SqlCommand
        Dim cnn As SqlConnection
        Dim strSQL As New StringBuilder

        cnn = New SqlConnection(strConnectionString)

        ' ----Delete command
        strSQL.Remove(0, strSQL.Length)
        ' Master rows are deleted by InvoiceBill alone, so InvoiceBill is the master key.
        strSQL.Append("DELETE FROM InvoiceMaster WHERE InvoiceBill = @InvoiceBill ")
        cmd = New SqlCommand(strSQL.ToString, cnn)
        AddMasterParameters(cmd)
        sdaInvoiceMaster.DeleteCommand = cmd

        ' ----Insert command
        strSQL.Remove(0, strSQL.Length)
        ' Only InvoiceMaster columns are written. CustomerAttribName and SupplierAttribName come
        ' from the joins and are display-only.
        strSQL.Append("INSERT INTO InvoiceMaster(InvoiceBill, InvoiceNo, DBType, InvoiceDate, InvoiceType, CustomerID, SupplierID, TaxType, SumSaleAMT, SumTax, SumAMT, Notes)  ")
        strSQL.Append("VALUES (@InvoiceBill, @InvoiceNo, @DBType, @InvoiceDate, @InvoiceType, @CustomerID, @SupplierID, @TaxType, @SumSaleAMT, @SumTax, @SumAMT, @Notes) ")
        cmd = New SqlCommand(strSQL.ToString, cnn)
        AddMasterParameters(cmd)
        sdaInvoiceMaster.InsertCommand = cmd

        ' ----Update command
        strSQL.Remove(0, strSQL.Length)
        strSQL.Append("UPDATE InvoiceMaster SET InvoiceBill = @InvoiceBill, InvoiceNo = @InvoiceNo, DBType = @DBType, InvoiceDate = @InvoiceDate, InvoiceType = @InvoiceType, CustomerID = @CustomerID, SupplierID = @SupplierID, TaxType = @TaxType, SumSaleAMT = @SumSaleAMT, SumTax = @SumTax, SumAMT = @SumAMT, Notes = @Notes ")
        ' The WHERE uses the original key so InvoiceBill itself can be edited. For example, a row
        ' changed from bill A to bill B updates the record still stored as A and sets it to B.
        strSQL.Append("WHERE InvoiceBill = @oldInvoiceBill ")

        cmd = New SqlCommand(strSQL.ToString, cnn)
        AddMasterParameters(cmd)

        With cmd.Parameters
            ''Where子句
            .Add("@oldInvoiceBill", SqlDbType.VarChar, 12, "InvoiceBill")
            ' DataRowVersion.Original makes @oldInvoiceBill read the value loaded from the
            ' database, while @InvoiceBill from AddMasterParameters reads the current value.
            .Item("@oldInvoiceBill").SourceVersion = DataRowVersion.Original
        End With

        sdaInvoiceMaster.UpdateCommand = cmd


        ' ----Delete command
        strSQL.Remove(0, strSQL.Length)
        ' Detail rows are keyed by InvoiceBill plus SEQ, so SEQ only has to be unique within one
        ' bill.
        strSQL.Append("DELETE FROM InvoiceDetail WHERE InvoiceBill = @InvoiceBill AND SEQ = @SEQ ")
        cmd = New SqlCommand(strSQL.ToString, cnn)
        AddDetailParameters(cmd)
        sdaInvoiceDetail.DeleteCommand = cmd

        ' ----Insert command
        strSQL.Remove(0, strSQL.Length)
        strSQL.Append("INSERT INTO InvoiceDetail(InvoiceBill, SEQ, ProductID, QTY, Unit, Price, SaleAMT, Notes) ")
        strSQL.Append("VALUES (@InvoiceBill, @SEQ, @ProductID, @QTY, @Unit, @Price, @SaleAMT, @Notes) ")
        cmd = New SqlCommand(strSQL.ToString, cnn)
        AddDetailParameters(cmd)
        sdaInvoiceDetail.InsertCommand = cmd

        ' ----Update command
        strSQL.Remove(0, strSQL.Length)
        strSQL.Append("UPDATE InvoiceDetail SET InvoiceBill = @InvoiceBill, SEQ = @SEQ, ProductID = @ProductID, QTY = @QTY, Unit = @Unit, Price = @Price, SaleAMT = @SaleAMT, Notes = @Notes ")
        ' Both key columns are matched on their original values, so a line can move to another SEQ
        ' or bill in one update.
        strSQL.Append("WHERE InvoiceBill = @oldInvoiceBill And SEQ=@oldSEQ ")
        cmd = New SqlCommand(strSQL.ToString, cnn)
        AddDetailParameters(cmd)
        With cmd.Parameters
            ''Where子句
            .Add("@oldInvoiceBill", SqlDbType.VarChar, 12, "InvoiceBill")
            .Add("@oldSEQ", SqlDbType.Int, 4, "SEQ")
            ' The two key parameters both read DataRowVersion.Original, for the same reason as the
            ' master update.
            .Item("@oldInvoiceBill").SourceVersion = DataRowVersion.Original
            .Item("@oldSEQ").SourceVersion = DataRowVersion.Original
        End With
        sdaInvoiceDetail.UpdateCommand = cmd
    End Sub

    Private Sub AddMasterParameters(ByVal cmd As SqlCommand)
        ''加入每個參數
        With cmd.Parameters
            ' Each parameter is bound to a same-named DataTable column, so the adapter fills it
            ' from each changed row. A renamed column in the SELECT would leave its parameter
            ' unbound.
            .Add(New SqlParameter("@InvoiceBill", SqlDbType.VarChar, 12, "InvoiceBill"))
            .Add(New SqlParameter("@InvoiceNo", SqlDbType.VarChar, 10, "InvoiceNo"))
            .Add(New SqlParameter("@DBType", SqlDbType.VarChar, 1, "DBType"))
            .Add(New SqlParameter("@InvoiceDate", SqlDbType.DateTime, 8, "InvoiceDate"))
            .Add(New SqlParameter("@InvoiceType", SqlDbType.VarChar, 3, "InvoiceType"))
            .Add(New SqlParameter("@CustomerID", SqlDbType.VarChar, 8, "CustomerID"))
            .Add(New SqlParameter("@SupplierID", SqlDbType.VarChar, 8, "SupplierID"))
            .Add(New SqlParameter("@TaxType", SqlDbType.VarChar, 1, "TaxType"))
            ' Precision 28 and scale 0 send the amounts as whole numbers. SumTax and SumAMT below
            ' use the same shape.
            .Add(New SqlParameter("@SumSaleAMT", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SumSaleAMT", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@SumTax", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SumTax", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@SumAMT", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SumAMT", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@Notes", SqlDbType.NVarChar, 100, "Notes"))
        End With
    End Sub

    Private Sub AddDetailParameters(ByVal cmd As SqlCommand)
        ''加入每個參數
        With cmd.Parameters
            .Add(New SqlParameter("@InvoiceBill", SqlDbType.VarChar, 12, "InvoiceBill"))
            .Add(New SqlParameter("@SEQ", SqlDbType.Int, 4, "SEQ"))
            .Add(New SqlParameter("@ProductID", SqlDbType.VarChar, 20, "ProductID"))
            .Add(New SqlParameter("@QTY", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "QTY", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@Unit", SqlDbType.NVarChar, 50, "Unit"))
            ' Price is the one value sent with scale 2, so unit prices keep two decimal places
            ' while QTY and SaleAMT are whole numbers.
            .Add(New SqlParameter("@Price", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 2, "Price", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@SaleAMT", SqlDbType.Decimal, 13, ParameterDirection.Input, False, 28, 0, "SaleAMT", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@Notes", SqlDbType.NVarChar, 50, "Notes"))
        End With
    End Sub
#End Region

#Region "dataset及sqlcommand for 營業稅簡表及扣抵統計表"
    ''建立資料集
    Public Function CreateRPTDataSet(ByVal strReportName As String) As DataSet
        Dim ds As New DataSet
        Dim cnstr As String
        Dim strSQL As New StringBuilder
        Dim adapter As New SqlDataAdapter
        Dim strTable As String
        cnstr = ConnectionString
        strSQL.Remove(0, strSQL.Length)
        ' The report name picks between a master-only report (IV100T) and a line-item report
        ' (IV100D). Both put their rows in a table named "IV100".
        Select Case strReportName
            Case "IV100T"
                strTable = "IV100"
                ' DBType "3" takes the customer-side query and "2" the supplier-side query. "0"
                ' combines both, each side fixing its own DBType in its WHERE clause.
                Select Case mstrDBType
                    Case "0"
                        strSQL.Append(SQLString_Delivery)
                        ' UNION here merges identical rows into one. The line-item report below
                        ' uses UNION ALL, so every detail line is kept even when two lines carry
                        ' identical values.
                        strSQL.Append("UNION ")
                        strSQL.Append(SQLString_Purchase)
                    Case "2"
                        strSQL.Append(SQLString_Purchase)
                    Case "3"
                        strSQL.Append(SQLString_Delivery)
                End Select

                ' With a union, this ORDER BY sorts the combined result, so customer and supplier
                ' invoices come back interleaved by invoice number.
                strSQL.Append("Order by InvoiceMaster.InvoiceNo ")

            Case "IV100D"
                strTable = "IV100"
                Select Case mstrDBType
                    Case "0"
                        strSQL.Append(SQLString_Delivery2)
                        strSQL.Append("UNION ALL ")
                        strSQL.Append(SQLString_Purchase2)
                    Case "2"
                        strSQL.Append(SQLString_Purchase2)
                    Case "3"
                        strSQL.Append(SQLString_Delivery2)
                End Select

                strSQL.Append("Order by InvoiceMaster.InvoiceNo ")
        End Select

        ' A fresh adapter is used so the report query never replaces the select or write commands
        ' held in the invoice adapters.
        adapter = New SqlDataAdapter(strSQL.ToString, cnstr)

        ''----------參數相關的設定-------------
        AddSelectCommand_parm(adapter.SelectCommand)
        ' The same six parameters as the invoice screen are bound, so the filter properties apply
        ' to reports as well.
        adapter.Fill(ds, strTable)
        Return ds
    End Function

    Private Function SQLString_Delivery() As String
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT InvoiceMaster.InvoiceBill,InvoiceMaster.DBType, InvoiceMaster.InvoiceNo, InvoiceMaster.InvoiceDate, Customer.InvoiceNo AS UnifyNo, Customer.CustomerName AS CompanyName, InvoiceMaster.TaxType,  ")
        strSQL.Append("InvoiceMaster.SumSaleAMT, InvoiceMaster.SumTax,InvoiceMaster.SumAMT ")
        strSQL.Append("FROM InvoiceMaster LEFT JOIN Customer ON InvoiceMaster.CustomerID = Customer.CustomerID ")
        ' The customer side is fixed to DBType '3', and Customer.InvoiceNo is exposed as UnifyNo
        ' so both sides of a union share column names.
        strSQL.Append("WHERE  InvoiceMaster.DBType='3' ")
        strSQL.Append("And InvoiceMaster.InvoiceNo >=@BegInvNo And InvoiceMaster.InvoiceNo<=@EndInvNo ")
        ' Unlike SetSQL, the unified number is matched only against the customer here, because
        ' this query has no Supplier join.
        If mstrUnifyNo <> "" Then strSQL.Append("And Customer.InvoiceNo =@UnifyNo ")
        If mstrBegInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate>=@BegInvDate ")
        If mstrEndInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate<=@EndInvDate ")
        Return strSQL.ToString
    End Function

    Private Function SQLString_Purchase() As String
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT InvoiceMaster.InvoiceBill,InvoiceMaster.DBType, InvoiceMaster.InvoiceNo,InvoiceMaster.InvoiceDate, Supplier.InvoiceNo AS UnifyNo,  ")
        strSQL.Append("Supplier.SupplierName AS CompanyName, InvoiceMaster.TaxType, InvoiceMaster.SumSaleAMT, InvoiceMaster.SumTax, InvoiceMaster.SumAMT ")
        strSQL.Append("FROM InvoiceMaster LEFT JOIN Supplier ON InvoiceMaster.SupplierID = Supplier.SupplierID ")
        ' The supplier side is fixed to DBType '2', with Supplier.InvoiceNo and SupplierName
        ' aliased to the same UnifyNo and CompanyName columns as the customer side.
        strSQL.Append("WHERE  InvoiceMaster.DBType='2' ")
        strSQL.Append("And InvoiceMaster.InvoiceNo >=@BegInvNo And InvoiceMaster.InvoiceNo<=@EndInvNo ")
        If mstrUnifyNo <> "" Then strSQL.Append("And Supplier.InvoiceNo = @UnifyNo ")
        If mstrBegInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate>=@BegInvDate ")
        If mstrEndInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate<=@EndInvDate ")
        Return strSQL.ToString
    End Function

    ''' <summary>
    ''' Joining InvoiceDetail and Product yields one row per detail line with the master totals
    ''' repeated. Masters with no detail lines, or lines without a Product row, drop out.
    ''' </summary>
    Private Function SQLString_Delivery2() As String
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT InvoiceMaster.InvoiceBill,InvoiceMaster.DBType, InvoiceMaster.InvoiceNo, ")
        strSQL.Append("InvoiceMaster.InvoiceDate, Customer.InvoiceNo AS UnifyNo, ")
        strSQL.Append("Customer.CustomerName AS CompanyName, InvoiceMaster.TaxType, ")
        strSQL.Append("InvoiceMaster.SumSaleAMT, InvoiceMaster.SumTax, ")
        strSQL.Append("InvoiceMaster.SumAMT, InvoiceDetail.ProductID, ")
        strSQL.Append("Product.ProductName, InvoiceDetail.QTY, InvoiceDetail.Unit, ")
        strSQL.Append("InvoiceDetail.Price, InvoiceDetail.SaleAMT ")
        strSQL.Append("FROM InvoiceMaster LEFT JOIN Customer ON InvoiceMaster.CustomerID = Customer.CustomerID INNER JOIN ")
        strSQL.Append("InvoiceDetail ON InvoiceMaster.InvoiceBill = InvoiceDetail.InvoiceBill INNER JOIN Product ON InvoiceDetail.ProductID = Product.ProductID ")
        strSQL.Append("WHERE  InvoiceMaster.DBType='3' ")
        strSQL.Append("And InvoiceMaster.InvoiceNo >=@BegInvNo And InvoiceMaster.InvoiceNo<=@EndInvNo ")
        If mstrUnifyNo <> "" Then strSQL.Append("And Customer.InvoiceNo =@UnifyNo ")
        If mstrBegInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate>=@BegInvDate ")
        If mstrEndInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate<=@EndInvDate ")
        Return strSQL.ToString
    End Function

    ''' <summary>
    ''' Supplier-side mirror of SQLString_Delivery2, with the same columns in the same order so the
    ''' UNION ALL lines them up.
    ''' </summary>
    Private Function SQLString_Purchase2() As String
        Dim strSQL As New StringBuilder
        strSQL.Append("SELECT InvoiceMaster.InvoiceBill,InvoiceMaster.DBType, InvoiceMaster.InvoiceNo, ")
        strSQL.Append("InvoiceMaster.InvoiceDate, Supplier.InvoiceNo AS UnifyNo, ")
        strSQL.Append("Supplier.SupplierName AS CompanyName, InvoiceMaster.TaxType, ")
        strSQL.Append("InvoiceMaster.SumSaleAMT, InvoiceMaster.SumTax, ")
        strSQL.Append("InvoiceMaster.SumAMT, InvoiceDetail.ProductID, ")
        strSQL.Append("Product.ProductName, InvoiceDetail.QTY, InvoiceDetail.Unit, ")
        strSQL.Append("InvoiceDetail.Price, InvoiceDetail.SaleAMT ")
        strSQL.Append("FROM InvoiceMaster LEFT JOIN Supplier ON InvoiceMaster.SupplierID = Supplier.SupplierID INNER JOIN ")
        strSQL.Append("InvoiceDetail ON InvoiceMaster.InvoiceBill = InvoiceDetail.InvoiceBill INNER JOIN Product ON InvoiceDetail.ProductID = Product.ProductID ")
        strSQL.Append("WHERE  InvoiceMaster.DBType='2' ")
        strSQL.Append("And InvoiceMaster.InvoiceNo >=@BegInvNo And InvoiceMaster.InvoiceNo<=@EndInvNo ")
        If mstrUnifyNo <> "" Then strSQL.Append("And Supplier.InvoiceNo = @UnifyNo ")
        If mstrBegInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate>=@BegInvDate ")
        If mstrEndInvDate <> "" Then strSQL.Append("And InvoiceMaster.InvoiceDate<=@EndInvDate ")
        Return strSQL.ToString
    End Function
#End Region

    ''新增時自動產生發票單據號碼的動作
    Public Function AddInvoiceBill(ByVal strCriterial As String) As String
        Dim sqlCmd As SqlCommand
        Dim cnn As SqlConnection
        Dim strGetMaxID As String
        Dim strInvoiceBill As String = ""
        Dim intLen As Integer
        Dim objutility As New Utility
        Dim dataReader As SqlDataReader

        ''檢查參數是否為空白
        If strCriterial = "" Then
            ' A blank criterion becomes today's date, turned into a bill prefix by
            ' Utility.AutoDateToString.
            strCriterial = objutility.AutoDateToString(Today)
        ElseIf IsDate(strCriterial) Then
            ' A date-like criterion is converted the same way, while any other non-empty text is
            ' used as the prefix unchanged.
            strCriterial = objutility.AutoDateToString(CDate(strCriterial))
        End If

        ' This is the result when no existing bill shares the prefix. For example, prefix P with
        ' no match yields P followed by "01".
        strInvoiceBill = strCriterial & "01"
        intLen = Len(strCriterial)

        Try
            cnn = New SqlConnection(ConnectionString)
            cnn.Open()
            ''組合字串（查詢目前的最大值）
            strGetMaxID = ""
            strGetMaxID &= "SELECT Max(InvoiceBill) As MaxID FROM InvoiceMaster "

            ''檢查參數是否為空白
            If strCriterial <> "" Then
                ' Only the length is concatenated into the SQL, and the prefix text goes in as a
                ' parameter. LEFT over that length picks bills that start with the prefix.
                strGetMaxID &= "WHERE LEFT(InvoiceBill," & intLen.ToString & ") = @Criterial "
            End If

            ''建立sqlCmd的物件
            sqlCmd = New SqlCommand(strGetMaxID, cnn)
            If strCriterial <> "" Then
                sqlCmd.Parameters.Add("@Criterial", SqlDbType.VarChar, intLen).Value = strCriterial
            End If

            ''查詢
            dataReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)

            ''讀取查詢結果
            If dataReader.Read Then
                ''如果沒有產生DbNull的值，回傳值
                If Not TypeOf (dataReader.Item("MaxID")) Is DBNull Then
                    ' The highest matching bill is read by ordinal 0, which is MaxID, the query's
                    ' single column.
                    strInvoiceBill = dataReader.GetString(0)

                    ''將資料加一之後回傳值
                    Dim Util As New Utility
                    ' The maximum is incremented by Utility.AutoIncreseNo, so the new bill follows
                    ' the highest one already stored.
                    strInvoiceBill = Util.AutoIncreseNo(strInvoiceBill)
                End If
            End If
            dataReader.Close()
            cnn.Close()
        Catch ex As Exception
            ' Exceptions are caught without SetErrorMsg, so a failed query returns the
            ' prefix-plus-"01" default and the caller cannot tell it from a real first bill.
            Dim strEx As String
            strEx = ex.Message
        Finally
            ' Finally closes reader and connection again on every path, including when the Try
            ' body already closed them.
            If Not dataReader Is Nothing Then dataReader.Close()
            If Not cnn Is Nothing Then cnn.Close()
        End Try

        Return strInvoiceBill
    End Function

    ''新增時自動產生發票編號號碼的動作
    Public Function MaxInvoiceNo(ByVal strCriterial As String) As String
        Dim objUtility As New Utility
        Dim cnn As New SqlConnection(ConnectionString)
        Dim strSQL As New StringBuilder
        Dim dataReader As SqlDataReader
        Dim strInvNo As String = ""

        Dim cmd As SqlCommand

        strSQL.Remove(0, strSQL.Length)
        strSQL.Append("SELECT MAX(InvoiceNo) AS MaxID  From InvoiceMaster  ")

        ' The criterion is trimmed first so its length, used in LEFT and as the parameter size,
        ' counts only the real prefix characters.
        strCriterial = strCriterial.Trim

        If strCriterial <> "" Then
            ' An empty criterion leaves out the WHERE, so the overall maximum invoice number is
            ' incremented.
            strSQL.Append("WHERE LEFT(InvoiceNo," & strCriterial.Length.ToString & ")=@Criterial")
        End If

        Try
            cnn.Open()
            cmd = New SqlCommand(strSQL.ToString, cnn)
            If strCriterial <> "" Then
                cmd.Parameters.Add("@Criterial", SqlDbType.VarChar, strCriterial.Length).Value = strCriterial
            End If
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If dataReader.Read Then
                If Not TypeOf (dataReader.Item("MaxID")) Is DBNull Then
                    ' MaxID is trimmed before incrementing so trailing spaces in the stored number
                    ' do not reach AutoIncreseNo.
                    strInvNo = CStr(dataReader.Item("MaxID")).Trim

                    ''將資料加一之後回傳值
                    strInvNo = objUtility.AutoIncreseNo(strInvNo)
                End If
            End If
            dataReader.Close()
            cnn.Close()

        Catch eX As SqlException
            SetErrorMsg(eX.Message, eX.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        Finally
            If Not dataReader Is Nothing Then dataReader.Close()
            cnn.Close()
        End Try

        ''如果到目前為止都沒有資料
        If strInvNo = "" Then
            ' With no match, the prefix itself is passed to Utility.FullString with length 10 to
            ' form the first number. An empty criterion with no rows returns an empty string.
            If strCriterial <> "" Then
                strInvNo = strCriterial
                strInvNo = objUtility.FullString(strInvNo, 10)
            End If
        End If

        Return strInvNo
    End Function

    ''新增時自動更新發票編號號碼的動作
    Public Function AddInvoiceNo(ByVal currNo As String) As String
        ' Only increments the given number through Utility.AutoIncreseNo, without checking the
        ' database. Use CheckInvoiceNo to see whether the result is already taken.
        Dim Util As New Utility
        ''將資料加一之後回傳值
        AddInvoiceNo = Util.AutoIncreseNo(currNo)
    End Function

    ''檢查傳入的發票編號資料是否已經存在
    Public Function CheckInvoiceNo(ByVal CurrentID As String) As Boolean
        Dim sqlCmd As SqlCommand
        Dim cnn As SqlConnection
        Dim iCount As Integer

        cnn = New SqlConnection(ConnectionString)
        ' The stored procedure receives the number and returns a scalar count, which this method
        ' compares with zero.
        sqlCmd = New SqlCommand("sp_INVCheckInvoiceNo", cnn)

        ' The connection is opened before the Try, so a failed Open throws straight to the caller,
        ' while a failure after it still closes the connection in Finally.
        cnn.Open()

        Try
        With sqlCmd
            .CommandType = CommandType.StoredProcedure

            ''建立參數。
            .Parameters.Add("@InvoiceNo", SqlDbType.VarChar, 10)
            .Parameters("@InvoiceNo").Value = CurrentID
            iCount = CInt(sqlCmd.ExecuteScalar)
        End With
        Finally
            cnn.Close()
        End Try

        ' True means the count is zero, that is, the procedure found no invoice with this number.
        Return (iCount = 0)
    End Function

    ''新增資料
    Protected Overrides Function RunAddData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            ' Adding uses the same path as saving, so new master and detail rows go out through
            ' UpdateDataSet, which writes master rows before detail rows.
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''刪除資料
    Protected Overrides Function RunDeleteData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            ' Detail changes are sent before master changes, so a bill's detail rows are deleted
            ' before the master row they reference by InvoiceBill.
            If Not inDS.Tables(DetailTableName).GetChanges Is Nothing Then
                sdaInvoiceDetail.Update(inDS, DetailTableName)
            End If

            If Not inDS.Tables(MasterTableName).GetChanges Is Nothing Then
                sdaInvoiceMaster.Update(inDS, MasterTableName)
            End If
        Catch sqlex As SqlException
            SetErrorMsg(sqlex.Message, sqlex.Number)
            ' Errors are recorded through SetErrorMsg and reported as False, and the updates
            ' already sent before the failure are not undone here.
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try

        Return True
    End Function


    ''更新資料
    Protected Overrides Function RunModifyData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Dim dt As DataTable
            ' GetChanges returns a copy holding only the modified rows, so inserted and deleted
            ' rows are ignored. The rows in inDS keep their changed state after the update.
            dt = inDS.Tables(MasterTableName).GetChanges(DataRowState.Modified)
            If Not dt Is Nothing Then
                ' Master edits go out before detail edits, so a changed InvoiceBill exists in
                ' InvoiceMaster before detail rows are updated to point at it.
                sdaInvoiceMaster.Update(dt)
            End If

            dt = inDS.Tables(DetailTableName).GetChanges(DataRowState.Modified)
            If Not dt Is Nothing Then
                sdaInvoiceDetail.Update(dt)
            End If

        Catch sqlex As SqlException
            SetErrorMsg(sqlex.Message, sqlex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try

        Return True
    End Function

    Public Function UpdateMaster(ByRef inDS As DataSet) As Boolean
        Dim ret As Integer
        Try
            Dim dt As DataTable
            ' The whole master table is passed to Update, so its inserts, updates and deletes all
            ' run, while detail rows are left alone.
            dt = inDS.Tables(MasterTableName)
            If Not dt Is Nothing Then
                ret = sdaInvoiceMaster.Update(dt)
            End If
            ' True only when at least one row was affected, so a table with no pending changes
            ' returns False.
            Return (ret > 0)
        Catch sqlex As SqlException
            SetErrorMsg(sqlex.Message, sqlex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function


    ''更新資料集
    Protected Overrides Function UpdateDataSet(ByRef inDS As System.Data.DataSet) As Boolean
        ' A Nothing dataset returns False without touching the database.
        If Not inDS Is Nothing Then
            Try
                ''檢查sqlcommad物件的存在：呼叫setsqlcommand重新建立每個sqlcommand
                If sdaInvoiceMaster Is Nothing Or sdaInvoiceDetail Is Nothing Then
                    ' When either adapter is missing, CreateDataSet is run only to rebuild the
                    ' adapters and their write commands. Its returned dataset is discarded and the
                    ' caller's inDS is saved as is.
                    CreateDataSet()
                End If

                ' The master table is saved first, so new master rows exist before their new
                ' detail rows are inserted.
                If Not inDS.Tables(MasterTableName).GetChanges Is Nothing Then
                    sdaInvoiceMaster.Update(inDS, MasterTableName)
                End If

                ' Each table is sent only when GetChanges finds pending rows, which avoids opening
                ' the connection for an unchanged table.
                If Not inDS.Tables(DetailTableName).GetChanges Is Nothing Then
                    sdaInvoiceDetail.Update(inDS, DetailTableName)
                End If

                ' True is returned once both Update calls complete without an exception, including
                ' when neither table had changes.
                Return True
            Catch sqlex As SqlException
                SetErrorMsg(sqlex.Message, sqlex.Number)
                Return False
            Catch ex As Exception
                SetErrorMsg(ex.Message)
                Return False
            End Try
        End If
        Return False
    End Function
End Class
