' Builds and runs SQL Server queries over the purchase master and detail tables for several named
' reports, and returns the rows in a DataSet. Callers first set filter bounds through the
' properties, then call CreateDataSet with a report name. That method picks a query text and
' appends a WHERE clause for each filter that is set. AddSelectCommand_parm then binds every
' filter as a parameter before the adapter fills. The date setters fall back to the earliest or
' latest purchase date from a stored procedure, so setting them needs a working connection.
' Filters persist in fields between calls, so one instance keeps earlier settings until they are
' overwritten.
Option Strict On
Option Explicit On 

Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.SqlDbType

Public Class PurchaseReport
    Inherits SBPDAL.DataObject

    ''' <summary>
    ''' Replaced by a new adapter on each CreateDataSet call; only the most recent adapter is kept.
    ''' </summary>
    Dim sdaPurchaseReport As SqlDataAdapter
    'Parameters variable
    Private mstrBegID As String = ""
    ''' <summary>
    ''' Upper bound for the purchase ID range. With the defaults, the range runs from the empty
    ''' string up to this high character.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "9999/12/31"
    Private mstrProperty As String = ""
    Private mstrBegInv As String = ""
    Private mstrEndInv As String = ""
    Private mstrBegInvDate As String = ""
    Private mstrEndInvDate As String = ""
    Private mstrSupplier As String = ""
    Private mstrBegProductID As String = ""
    Private mstrEndProductID As String = ""

    Sub New()
    End Sub

    WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Appends the same high character as the default so the bound sits just above the
            ' given text. IDs that extend it, such as P015 under an EndID of P01, can then sort at
            ' or below the bound instead of above it.
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public Property BegDate() As String
        Get
            Return mstrBegDate
        End Get
        Set(ByVal Value As String)
            ' IIf evaluates both arguments, so the stored procedure is queried on every set, even
            ' when Value is already a date. Under Option Strict the Object result needs CStr.
            mstrBegDate = CStr(IIf(IsDate(Value), Value, RunStoreProcedure("Min")))
            ' Covers the procedure returning Nothing or a non-date, which happens whenever its
            ' call fails.
            If Not IsDate(mstrBegDate) Then mstrBegDate = "1911/01/01"
            ' Normalises to the current culture's short date form. The string is later bound to a
            ' DateTime parameter.
            mstrBegDate = Microsoft.VisualBasic.Format(mstrBegDate, "Short Date")
        End Set
    End Property

    Public Property EndDate() As String
        Get
            Return mstrEndDate
        End Get
        Set(ByVal Value As String)
            ' Mirror of BegDate, except that it uses the latest purchase date and the far-future
            ' default.
            mstrEndDate = CStr(IIf(IsDate(Value), Value, RunStoreProcedure("Max")))
            If Not IsDate(mstrEndDate) Then mstrEndDate = "9999/12/31"
            mstrEndDate = Microsoft.VisualBasic.Format(mstrEndDate, "Short Date")
        End Set
    End Property

    WriteOnly Property PurchaseProperty() As String
        Set(ByVal Value As String)
            mstrProperty = Value
        End Set
    End Property

    WriteOnly Property BegInv() As String
        Set(ByVal Value As String)
            mstrBegInv = Value
        End Set
    End Property

    WriteOnly Property EndInv() As String
        Set(ByVal Value As String)
            mstrEndInv = Value
        End Set
    End Property

    WriteOnly Property BegInvDate() As String
        Set(ByVal Value As String)
            ' An invoice date that is not a date leaves that bound unset.
            mstrBegInvDate = IIf(IsDate(Value), Value, "").ToString
            ' Only a real date is formatted. The empty string stays as the unset marker that
            ' CreateDataSet and AddSelectCommand_parm both test.
            If mstrBegInvDate <> "" Then mstrBegInvDate = Microsoft.VisualBasic.Format(mstrBegInvDate, "Short Date")
        End Set
    End Property

    WriteOnly Property EndInvDate() As String
        Set(ByVal Value As String)
            mstrEndInvDate = IIf(IsDate(Value), Value, "").ToString
            ' Same unset-marker rule as BegInvDate.
            If mstrEndInvDate <> "" Then mstrEndInvDate = Microsoft.VisualBasic.Format(mstrEndInvDate, "Short Date")
        End Set
    End Property

    WriteOnly Property Supplier() As String
        Set(ByVal Value As String)
            mstrSupplier = Value
        End Set
    End Property

    WriteOnly Property BegProductID() As String
        Set(ByVal Value As String)
            mstrBegProductID = Value
        End Set
    End Property

    WriteOnly Property EndProductID() As String
        Set(ByVal Value As String)
            mstrEndProductID = Value
        End Set
    End Property

    'To create dataset based on report
    Public Function CreateDataSet(ByVal strReportName As String) As DataSet
        ' Receives one table, named after strMain, and is returned to the caller.
        Dim DC As New DataSet
        Dim strMain As String
        Dim cnstr As String = ConnectionString
        Dim SQL As New StringBuilder

        Try
            SQL.Remove(0, SQL.Length)
            ' The report name selects the query. PurchaseBook and PR250 share one query, and so do
            ' PR220 and PR320; each case sets the table name used by Fill.
            Select Case strReportName
                Case "PurchaseBook", "PR250"
                    strMain = "PurchaseMaster"
                    SQL.Append("SELECT Product.ProductName, PurchaseMaster.PurchaseID, PurchaseMaster.PurchaseDate, " & _
                        "PurchaseMaster.SupplierID, PurchaseMaster.PurchaseProperty, PurchaseMaster.EmployeeID, " & _
                        "PurchaseMaster.InvoiceNo, PurchaseMaster.InvoiceDate, PurchaseMaster.SubTotal, " & _
                        "PurchaseMaster.ValueAddTax, PurchaseMaster.Amount, PurchaseMaster.AccountPayable, " & _
                        "PurchaseMaster.Paid, PurchaseMaster.LimitDate, PurchaseMaster.UserNo, PurchaseMaster.ModUser, " & _
                        "PurchaseMaster.TaxType, PurchaseMaster.Notes, PurchaseMaster.VoucID, PurchaseDetail.SEQ, " & _
                        "PurchaseDetail.ProductID, PurchaseDetail.PurchaseQuantity, PurchaseDetail.Unit, " & _
                        "PurchaseDetail.PurchaseUnitPrice, PurchaseDetail.PurchaseAmount,")
                    SQL.Append("Supplier.SupplierAttribName,PurchaseDetail.DiscountRate FROM PurchaseMaster ")
                    SQL.Append("INNER JOIN PurchaseDetail ON PurchaseMaster.PurchaseID = PurchaseDetail.PurchaseID ")
                    SQL.Append("INNER JOIN Product ON PurchaseDetail.ProductID = Product.ProductID ")
                    SQL.Append("LEFT OUTER JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    ' Each query except PR230 and PR240 filters on the purchase ID range set by
                    ' BegID and EndID.
                    SQL.Append("WHERE PurchaseMaster.PurchaseID>=@BegPurchaseID  And PurchaseMaster.PurchaseID<=@EndPurchaseID ")
                    ' Every report excludes purchases whose property code sorts at or above '4'.
                    SQL.Append("And PurchaseMaster.PurchaseProperty<'4' ")
                    ' The date fields start non-empty and their setters never leave them empty, so
                    ' these date clauses are appended in every case.
                    If mstrBegDate <> "" Then SQL.Append("And PurchaseDate>=@BegPurchaseDate ")
                    If mstrEndDate <> "" Then SQL.Append("And PurchaseDate<=@EndPurchaseDate ")
                    If mstrProperty <> "" Then SQL.Append("And PurchaseProperty = @PurchaseProperty ")
                    ' LIKE with the trailing % that AddSelectCommand_parm adds gives a prefix
                    ' match on the supplier attribute name. The clause is added only when a
                    ' supplier was set.
                    If mstrSupplier <> "" Then SQL.Append("And Supplier.SupplierAttribName  LIKE @Supplier ")
                Case "PurchaseReport"
                    strMain = "PurchaseMaster"
                    SQL.Append("SELECT PurchaseDetail.SEQ, PurchaseDetail.ProductID, PurchaseDetail.PurchaseQuantity, PurchaseDetail.Unit, " & _
                        "PurchaseDetail.PurchaseUnitPrice, PurchaseDetail.PurchaseAmount, PurchaseDetail.Notes AS PurchaseDetailNotes, " & _
                        "Product.ProductName, SalesMan.ChineseName, PurchaseMaster.PurchaseID, PurchaseMaster.PurchaseDate, PurchaseMaster.SupplierID, " & _
                        "PurchaseMaster.PurchaseProperty, PurchaseMaster.EmployeeID, PurchaseMaster.InvoiceNo, PurchaseMaster.InvoiceDate, " & _
                        "PurchaseMaster.SubTotal, PurchaseMaster.ValueAddTax, PurchaseMaster.Amount, PurchaseMaster.AccountPayable, PurchaseMaster.Paid, " & _
                        "PurchaseMaster.LimitDate, PurchaseMaster.UserNo, PurchaseMaster.ModUser, PurchaseMaster.TaxType, PurchaseMaster.Notes, " & _
                        "PurchaseMaster.VoucID, Supplier.SupplierAttribName, Supplier.SupplierName, Supplier.InvoiceNo AS UnifyNo, Supplier.Owner, " & _
                        "Supplier.RocID, Supplier.Phone1, Supplier.Phone2, Supplier.Fax, Supplier.ContactName1, Supplier.ContactName2, " & _
                        "Supplier.CompanyAddress, Supplier.DeliveryAddress, Supplier.InvoiceAddress, Supplier.LastPurchaseDate, Supplier.PayDays, " & _
                        "Supplier.Prepaid, SalesMan.SalesManID, ")
                    ' Re-selects the join key columns under separate aliases, next to the columns
                    ' already returned.
                    SQL.Append("Product.ProductID AS Expr1, PurchaseDetail.PurchaseID AS Expr2, Supplier.SupplierID AS Expr3 ")
                    SQL.Append("FROM PurchaseMaster INNER JOIN PurchaseDetail ON PurchaseMaster.PurchaseID = PurchaseDetail.PurchaseID ")
                    SQL.Append("INNER JOIN Product ON PurchaseDetail.ProductID = Product.ProductID ")
                    SQL.Append("LEFT OUTER JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    SQL.Append("LEFT OUTER JOIN SalesMan ON PurchaseMaster.EmployeeID = SalesMan.SalesManID ")
                    SQL.Append("WHERE PurchaseMaster.PurchaseID>=@BegPurchaseID  And PurchaseMaster.PurchaseID<=@EndPurchaseID ")
                    SQL.Append("And PurchaseMaster.PurchaseProperty<'4' ")
                    If mstrBegDate <> "" Then SQL.Append("And PurchaseDate>=@BegPurchaseDate ")
                    If mstrEndDate <> "" Then SQL.Append("And PurchaseDate<=@EndPurchaseDate ")
                    If mstrProperty <> "" Then SQL.Append("And PurchaseProperty = @PurchaseProperty ")
                    If mstrSupplier <> "" Then SQL.Append("And Supplier.SupplierAttribName  LIKE @Supplier ")
                    ' Invoice number and invoice date bounds are applied only by this report; the
                    ' other queries ignore them.
                    If mstrBegInv <> "" Then SQL.Append("And InvoiceNo  >= @BegInvNo ")
                    If mstrEndInv <> "" Then SQL.Append("And InvoiceNo  <= @EndInvNo ")
                    ' Invoice date bounds apply only when set, so rows whose InvoiceDate is NULL
                    ' stay in otherwise.
                    If mstrBegInvDate <> "" Then SQL.Append("And InvoiceDate  >= @BegInvDate ")
                    If mstrEndInvDate <> "" Then SQL.Append("And InvoiceDate  <= @EndInvDate ")
                Case "PR220", "PR320"
                    strMain = "PR220"
                    SQL.Append("SELECT PurchaseMaster.SupplierID, Supplier.SupplierAttribName, PurchaseDetail.ProductID, Product.ProductName, ")
                    ' Purchases and returns are split by property code. For example, take one
                    ' supplier and product with a '1' row of quantity 10 and a '2' row of quantity
                    ' 3. That gives PAQty 10 and PRQty -3. Rows with any other code add 0 to all
                    ' four sums but still form the group.
                    SQL.Append("SUM(CASE PurchaseMaster.PurchaseProperty WHEN '1' THEN PurchaseQuantity ELSE 0 END) AS PAQty, ")
                    SQL.Append("SUM(CASE PurchaseMaster.PurchaseProperty WHEN '1' THEN PurchaseAmount ELSE 0 END) AS PAAmount, ")
                    SQL.Append("SUM(CASE PurchaseMaster.PurchaseProperty WHEN '2' THEN PurchaseQuantity * - 1 ELSE 0 END) AS PRQty, ")
                    SQL.Append("SUM(CASE PurchaseMaster.PurchaseProperty WHEN '2' THEN PurchaseAmount * - 1 ELSE 0 END) AS PRAmount ")
                    SQL.Append("FROM PurchaseMaster INNER JOIN PurchaseDetail ON PurchaseMaster.PurchaseID = PurchaseDetail.PurchaseID ")
                    SQL.Append("LEFT OUTER JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    SQL.Append("INNER JOIN Product ON PurchaseDetail.ProductID = Product.ProductID ")
                    SQL.Append("WHERE PurchaseMaster.PurchaseID>=@BegPurchaseID  And PurchaseMaster.PurchaseID<=@EndPurchaseID ")
                    SQL.Append("And PurchaseMaster.PurchaseProperty<'4' ")
                    If mstrBegDate <> "" Then SQL.Append("And PurchaseDate>=@BegPurchaseDate ")
                    If mstrEndDate <> "" Then SQL.Append("And PurchaseDate<=@EndPurchaseDate ")
                    If mstrProperty <> "" Then SQL.Append("And PurchaseProperty = @PurchaseProperty ")
                    If mstrSupplier <> "" Then SQL.Append("And Supplier.SupplierAttribName  LIKE @Supplier ")
                    ' Product ID bounds are applied only by the PR220 and PR320 query.
                    If mstrBegProductID <> "" Then SQL.Append("And PurchaseDetail.ProductID>=@BegProductID ")
                    If mstrEndProductID <> "" Then SQL.Append("And PurchaseDetail.ProductID<=@EndProductID ")
                    SQL.Append("GROUP BY PurchaseMaster.SupplierID, Supplier.SupplierAttribName, PurchaseDetail.ProductID, Product.ProductName")
                Case "PR230"
                    strMain = "PR230"
                    SQL.Append("SELECT M.SupplierID, S.SupplierAttribName, ")
                    ' Only code '1' counts as positive; every other code below '4' is negated. A
                    ' '1' row of amount 500 and a '2' row of amount 200 net to 300. The inner join
                    ' to Supplier drops purchases with no matching supplier row.
                    SQL.Append("SUM(CASE M.PurchaseProperty WHEN '1' THEN D.PurchaseQuantity ELSE D.PurchaseQuantity * - 1 END) AS PurchaseQuantity, ")
                    SQL.Append("SUM(CASE M.PurchaseProperty WHEN '1' THEN D.PurchaseAmount ELSE D.PurchaseAmount * - 1 END) AS PurchaseAmount ")
                    SQL.Append("FROM PurchaseMaster M INNER JOIN Supplier S ON M.SupplierID = S.SupplierID INNER JOIN PurchaseDetail D ON M.PurchaseID = D.PurchaseID ")
                    ' This report filters by the purchase date range only; the ID, property and
                    ' supplier settings have no effect on it.
                    SQL.Append("WHERE (M.PurchaseDate >= @BegpurchaseDate) AND (M.PurchaseDate <= @EndPurchaseDate) ")
                    SQL.Append("And M.PurchaseProperty<'4' ")
                    ' Suppliers are listed from the largest net purchase amount down.
                    SQL.Append("GROUP BY M.SupplierID, S.SupplierAttribName ORDER BY SUM(CASE M.PurchaseProperty WHEN '1' THEN D.PurchaseAmount ELSE D.PurchaseAmount * - 1 END) DESC ")
                Case "PR240"
                    strMain = "PurchaseMaster"
                    ' Returns master rows only, one per purchase, with the supplier name attached.
                    SQL.Append("SELECT PurchaseMaster.* , Supplier.SupplierAttribName ")
                    SQL.Append("FROM PurchaseMaster LEFT OUTER JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    SQL.Append("WHERE PurchaseMaster.PurchaseDate>=@BegPurchaseDate And PurchaseMaster.PurchaseDate <=@EndPurchaseDate ")
                    SQL.Append("And PurchaseMaster.PurchaseProperty<'4' ")
            End Select
            ' An adapter built from a connection string opens and closes its own connection during
            ' Fill.
            sdaPurchaseReport = New SqlDataAdapter(SQL.ToString, cnstr)
            AddSelectCommand_parm(sdaPurchaseReport.SelectCommand)
            ' For PR220 and PR320 the table is named PR220; the other reports use PR230 or
            ' PurchaseMaster.
            sdaPurchaseReport.Fill(DC, strMain)
        Catch objException As SqlException
            ' Throw without an argument rethrows the SqlException with its original stack trace.
            Throw
        End Try

        Return DC
    End Function

    'Parameters process
    Private Sub AddSelectCommand_parm(ByVal cmd As System.Data.SqlClient.SqlCommand)
        With cmd
            ' All twelve parameters are added whatever the report. Parameters that the chosen
            ' query text does not reference are sent but unused.
            .Parameters.Add("@BegPurchaseID", SqlDbType.VarChar, 10)
            .Parameters.Add("@EndPurchaseID", SqlDbType.VarChar, 10)
            .Parameters.Add("@BegPurchaseDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@EndPurchaseDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@PurchaseProperty", SqlDbType.VarChar, 1)
            .Parameters.Add("@BegInvNo", SqlDbType.VarChar, 10)
            .Parameters.Add("@EndInvNo", SqlDbType.VarChar, 10)
            .Parameters.Add("@BegInvDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@EndInvDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@Supplier", SqlDbType.NVarChar, 22)
            .Parameters.Add("@BegProductID", SqlDbType.VarChar, 20)
            .Parameters.Add("@EndProductID", SqlDbType.VarChar, 20)

            .Parameters("@BegPurchaseID").Value = mstrBegID
            .Parameters("@EndPurchaseID").Value = mstrEndID
            ' The date strings from the setters must parse as dates when bound to these DateTime
            ' parameters.
            .Parameters("@BegPurchaseDate").Value = mstrBegDate
            .Parameters("@EndPurchaseDate").Value = mstrEndDate
            .Parameters("@PurchaseProperty").Value = mstrProperty
            .Parameters("@BegInvNo").Value = mstrBegInv
            .Parameters("@EndInvNo").Value = mstrEndInv
            ' An unset invoice date is sent as DBNull; its WHERE clause is absent in that case
            ' anyway.
            .Parameters("@BegInvDate").Value = IIf(mstrBegInvDate = "", DBNull.Value, mstrBegInvDate)
            .Parameters("@EndInvDate").Value = IIf(mstrEndInvDate = "", DBNull.Value, mstrEndInvDate)
            ' The % is added even when no supplier is set, but the LIKE clause is appended only
            ' when one is.
            .Parameters("@Supplier").Value = mstrSupplier & "%"
            .Parameters("@BegProductID").Value = mstrBegProductID
            .Parameters("@EndProductID").Value = mstrEndProductID

        End With
    End Sub

    'Run Store procedure to get the min or max purchase date
    'MinMax = "Min" ---> min date 
    'MinMax = "Max" ---> max date
    Private Function RunStoreProcedure(ByVal strMinMax As String) As String
        Dim DRDate As String
        Dim cmd As New SqlCommand

        Dim cnstr As String = ConnectionString
        Dim cn As New SqlConnection(cnstr)
        With cmd
            .Connection = cn
            ' The stored procedure takes @MinMax to choose whether it returns the earliest or the
            ' latest purchase date.
            .CommandText = "sp_GetPurchaseDate"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@MinMax", SqlDbType.NVarChar, 10))
            .Parameters("@MinMax").Value = strMinMax
            Try
                ' Any failure here, including an open failure or a DBNull result failing CStr,
                ' leaves DRDate as Nothing. The caller then receives an empty string.
                cn.Open()
                DRDate = CStr(.ExecuteScalar)
            Catch e As Exception
            End Try
        End With
        ' Runs after the Try block whatever the outcome. Closing a connection that never opened
        ' does nothing.
        cn.Close()
        ' The setters treat a Nothing result as not a date and use their fixed fallback instead.
        Return DRDate
    End Function

End Class
