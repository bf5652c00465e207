' Builds delivery report data sets by composing SQL text for each report code, adding a filter
' clause only for criteria that hold a non-empty value. Callers set ranges and filters through the
' properties and then call CreateDataSet. That method opens a connection, chooses the SQL and
' target table, and has AddSelectCommand_parm bind every filter value before the adapter fills one
' table. The main date setters fall back to the earliest or latest delivery date reported by
' sp_GetDeliveryDate, and then to fixed dates. Settings stay on the instance between calls.
Imports System.Data.SqlClient
Imports System.Text

Public Class DeliveryReport
   Inherits SBPDAL.DataObject
   
   Private sdaDeliveryReport As SqlDataAdapter
   Private mstrBegID As String = ""
   ''' <summary>
   ''' The delivery ID range is always part of the WHERE clause for the detail and DL220 reports, so
   ''' these defaults keep it open when the caller sets nothing.
   ''' </summary>
   Private mstrEndID As String = Chr(255)
   Private mstrBegDate As String = "1911/1/1"
   Private mstrEndDate As String = "9999/12/31"
   Private mstrDeliveryProperty As String = ""
   ''' <summary>
   ''' These empty defaults switch their filters off, because CreateDataSet adds a condition only
   ''' for a non-empty value.
   ''' </summary>
   Private mstrBegInv As String = ""
   Private mstrEndInv As String = ""
   Private mstrBegInvDate As String = ""
   Private mstrEndInvDate As String = ""
   Private mstrCustomerName As String = ""
   Private mstrNotes As String = ""
   Private mstrBegProductID As String = ""
   ''' <summary>
   ''' This stays empty until EndProductID is set. After that it always carries Chr(255), so it
   ''' never becomes empty again.
   ''' </summary>
   Private mstrEndProductID As String = ""
   Private objUti As New SBPDAL.Utility
   Public WriteOnly Property BegID() As String
      Set(ByVal Value As String)
         mstrBegID = Value
      End Set
   End Property

   Public WriteOnly Property EndID() As String
      Set(ByVal Value As String)
         ' Chr(255) widens the upper bound so that IDs which begin with the given value and run
         ' longer still pass. For example, EndID "D100" admits "D1005".
         mstrEndID = Value & Chr(255)
      End Set
   End Property

   Public Property BegDate() As String
      Get
         Return mstrBegDate
      End Get
      Set(ByVal Value As String)
         ' IIf evaluates both branches, so sp_GetDeliveryDate is called on every set. Its Min
         ' result is used only when Value is not a date, and a non-date from it gives the fixed
         ' default.
         mstrBegDate = Convert.ToString(IIf(IsDate(Value), Value, RunStoreProcedure("Min")))
         If Not IsDate(mstrBegDate) Then mstrBegDate = "1911/01/01"
         mstrBegDate = objUti.FormatDateString(mstrBegDate)
      End Set
   End Property
   Public Property EndDate() As String
      Get
         Return mstrEndDate
      End Get
      Set(ByVal Value As String)
         ' As in BegDate, a non-date Value takes the latest delivery date, and failing that the
         ' fixed far end date.
         mstrEndDate = Convert.ToString(IIf(IsDate(Value), Value, RunStoreProcedure("Max")))
         If Not IsDate(mstrEndDate) Then mstrEndDate = "9999/12/31"
         mstrEndDate = objUti.FormatDateString(mstrEndDate)
      End Set
   End Property
   Public WriteOnly Property DeliveryProperty() As String
      Set(ByVal Value As String)
         mstrDeliveryProperty = Value
      End Set
   End Property

   Public WriteOnly Property BegInv() As String
      Set(ByVal Value As String)
         mstrBegInv = Value
      End Set
   End Property

   Public WriteOnly Property EndInv() As String
      Set(ByVal Value As String)
         ' The value is used as given, without Chr(255), so the upper invoice bound is exact. For
         ' example, EndInv "A100" excludes "A1001".
         mstrEndInv = Value
      End Set
   End Property

   Public WriteOnly Property BegInvDate() As String
      Set(ByVal Value As String)
         ' An invoice date that is not a date leaves that bound unset.
         mstrBegInvDate = IIf(IsDate(Value), Value, "").ToString
         If mstrBegInvDate <> "" Then mstrBegInvDate = Format(mstrBegInvDate, "Short Date")
      End Set
   End Property

   Public WriteOnly Property EndInvDate() As String
      Set(ByVal Value As String)
         mstrEndInvDate = IIf(IsDate(Value), Value, "").ToString
         If mstrEndInvDate <> "" Then mstrEndInvDate = Format(mstrEndInvDate, "Short Date")
      End Set
   End Property

   Public WriteOnly Property CustomerName() As String
      Set(ByVal Value As String)
         ' The name is matched as a contains pattern against CustomerAttribName, not against
         ' CustomerName.
         mstrCustomerName = Value
      End Set
   End Property

   Public WriteOnly Property BegProductID() As String
      Set(ByVal Value As String)
         mstrBegProductID = Value
      End Set
   End Property

   Public WriteOnly Property EndProductID() As String
      Set(ByVal Value As String)
         mstrEndProductID = Value & Chr(255)
      End Set
   End Property

   Public WriteOnly Property Notes() As String
      Set(ByVal Value As String)
         ' Notes are used only by DL210, to keep deliveries that have any detail line whose notes
         ' match.
         mstrNotes = Value
      End Set
   End Property
   Public Function CreateDataSet(ByVal strReportName As String) As DataSet

      Dim Conn1 As SqlConnection
      Dim dsDeliveryReport As New DataSet

      Dim sbSql As New StringBuilder
      Dim strTable As String

      Try
         ' Conn1 is assigned inside Try, so the Catch checks it for Nothing before closing.
         Conn1 = New SqlClient.SqlConnection(ConnectionString)
         Conn1.Open()

         ' An unknown code leaves the SQL empty and strTable unset. Fill then fails and the error is
         ' passed on to the caller.
         Select Case strReportName

            ' This is the detail report, with one row per delivery line carrying customer,
            ' salesman and product data.
            Case "DeliveryReport", "DL210", "DL250", "DL350"      '出貨單列印, 外銷出貨單列印
               strTable = "DeliveryMaster"
               sbSql.Append("SELECT DeliveryDetail.SEQ, DeliveryDetail.ProductID, Product.ProductName, DeliveryDetail.SalesQuantity, DeliveryDetail.SalesUnitPrice, DeliveryDetail.SalesAmount, DeliveryDetail.Notes AS DetailNotes, SalesMan.ChineseName, Customer.CustomerName, Customer.CustomerAttribName, Customer.InvoiceNo AS UnifyNo, Customer.ContactMan1, Customer.ContactPhone1, Customer.Fax, Customer.CustomerAddress, Customer.InvoiceAddress, DeliveryMaster.DeliveryID, DeliveryMaster.DeliveryDate, DeliveryMaster.CustomerID, DeliveryMaster.SalesManID, DeliveryMaster.DeliveryProperty, DeliveryMaster.DeliveryAddress, DeliveryMaster.InvoiceNo, DeliveryMaster.InvoiceDate, DeliveryMaster.CustomerOrderNo, DeliveryMaster.SubTotal, DeliveryMaster.ValueAddTax, DeliveryMaster.Amount, DeliveryMaster.AccountReceivable, DeliveryMaster.Received, DeliveryMaster.LimitDate, DeliveryMaster.VoucID, DeliveryMaster.TaxType, DeliveryMaster.UserNo, DeliveryMaster.ModUser, DeliveryMaster.Notes, Product.Unit,DeliveryDetail.DiscountRate ")

               sbSql.Append("FROM DeliveryMaster ")
               sbSql.Append("INNER JOIN DeliveryDetail ON DeliveryMaster.DeliveryID = DeliveryDetail.DeliveryID ")
               sbSql.Append("INNER JOIN Product ON DeliveryDetail.ProductID = Product.ProductID ")
               ' Customer and SalesMan are outer joined, so deliveries without a match still
               ' appear. A CustomerName filter, however, compares NULL for such rows and drops
               ' them.
               sbSql.Append("LEFT OUTER JOIN Customer ON DeliveryMaster.CustomerID = Customer.CustomerID ")
               sbSql.Append("LEFT OUTER JOIN SalesMan ON DeliveryMaster.SalesManID = SalesMan.SalesManID ")

               sbSql.Append("WHERE DeliveryMaster.DeliveryID>=@BegID and DeliveryMaster.DeliveryID<=@EndID ")
               ' Both date fields start non-empty, so by default the delivery date range is
               ' applied.
               If mstrBegDate <> "" Then sbSql.Append("And DeliveryDate>=@BegDate ")
               If mstrEndDate <> "" Then sbSql.Append("And DeliveryDate<=@EndDate ")
               If mstrDeliveryProperty <> "" Then sbSql.Append("And DeliveryProperty = @DeliveryProperty ")
               If mstrCustomerName <> "" Then sbSql.Append("And Customer.CustomerAttribName LIKE @CustomerName ")
               If mstrBegInv <> "" Then sbSql.Append("And DeliveryMaster.InvoiceNo>=@BegInv ")
               If mstrEndInv <> "" Then sbSql.Append("And DeliveryMaster.InvoiceNo<=@EndInv ")
               ' The invoice date defaults are empty, so this range is applied only when the
               ' caller sets it. Deliveries whose InvoiceDate is NULL otherwise stay in.
               If mstrBegInvDate <> "" Then sbSql.Append("And DeliveryMaster.InvoiceDate >=@BegInvDate ")
               If mstrEndInvDate <> "" Then sbSql.Append("And DeliveryMaster.InvoiceDate<=@EndInvDate ")
               If mstrBegProductID <> "" Then sbSql.Append("And DeliveryDetail.ProductID>=@BegProductID ")
               If mstrEndProductID <> "" Then sbSql.Append("And DeliveryDetail.ProductID<=@EndProductID ")
               ' A notes match on any one detail line keeps the whole delivery, so every line of
               ' that delivery is returned, not only the matching one.
               If strReportName = "DL210" AndAlso mstrNotes <> "" Then sbSql.Append("And  DeliveryMaster.DeliveryID IN (Select deliverydetail.DeliveryID From deliverydetail WHERE  DeliveryDetail.Notes LIKE  @Notes ) ")

            Case "DL220", "DL320"
               strTable = "DL220"
               sbSql.Append("SELECT M.CustomerID, R.CustomerAttribName, D.ProductID, P.ProductName, ")
               ' Each customer and product row splits totals by DeliveryProperty: '1' lines go
               ' into the SA columns, '2' lines into the SR columns, and any other value adds 0 to
               ' both. For example, a '1' line of 5 units and a '2' line of 2 units give SAQty 5
               ' and SRQty 2.
               sbSql.Append("SUM(CASE M.DeliveryProperty WHEN '1' THEN D.SalesQuantity ELSE 0 END) AS SAQty, ")
               sbSql.Append("SUM(CASE M.DeliveryProperty WHEN '1' THEN D.SalesAmount ELSE 0 END) AS SAAmount, ")
               sbSql.Append("SUM(CASE M.DeliveryProperty WHEN '2' THEN D.SalesQuantity ELSE 0 END) AS SRQty, ")
               sbSql.Append("SUM(CASE M.DeliveryProperty WHEN '2' THEN D.SalesAmount ELSE 0 END) AS SRAmount ")
               sbSql.Append("FROM DeliveryMaster M INNER JOIN DeliveryDetail D ON M.DeliveryID = D.DeliveryID ")
               ' Customer is inner joined here, so deliveries whose CustomerID has no Customer row
               ' are left out of this report.
               sbSql.Append("INNER JOIN Customer R ON M.CustomerID = R.CustomerID ")
               sbSql.Append("INNER JOIN Product P ON D.ProductID = P.ProductID ")
               sbSql.Append("WHERE M.DeliveryID>=@BegID And M.DeliveryID<=@EndID ")
               If mstrBegDate <> "" Then sbSql.Append("And M.DeliveryDate >= @BegDate ")
               If mstrEndDate <> "" Then sbSql.Append("And M.DeliveryDate <= @EndDate ")
               If mstrBegProductID <> "" Then sbSql.Append("And D.ProductID>=@BegProductID ")
               If mstrEndProductID <> "" Then sbSql.Append("And D.ProductID<=@EndProductID ")
               If mstrDeliveryProperty <> "" Then sbSql.Append("And M.DeliveryProperty = @DeliveryProperty ")
               If mstrCustomerName <> "" Then sbSql.Append("And R.CustomerAttribName LIKE @CustomerName ")
               sbSql.Append("GROUP BY M.CustomerID, R.CustomerAttribName, D.ProductID, P.ProductName")

            Case "DL230"
               strTable = "DL230"
               sbSql.Append("SELECT M.CustomerID, R.CustomerAttribName, ")
               ' Each customer's lines are netted: '1' counts as positive and every other property
               ' as negative. For example, a '1' amount of 100 and a '2' amount of 30 total 70.
               sbSql.Append("SUM(CASE M.DeliveryProperty WHEN '1' THEN D.SalesQuantity ELSE D.SalesQuantity * - 1 END) AS SalesQuantity, ")
               sbSql.Append("SUM(CASE M.DeliveryProperty WHEN '1' THEN D.SalesAmount ELSE D.SalesAmount * - 1 END) AS SalesAmount ")
               sbSql.Append("FROM Customer R INNER JOIN DeliveryMaster M ON R.CustomerID = M.CustomerID INNER JOIN DeliveryDetail D ON M.DeliveryID = D.DeliveryID ")
               ' DL230 filters only by the delivery date range, and ignores the ID, product,
               ' customer and invoice settings.
               sbSql.Append("WHERE (M.DeliveryDate >= @BegDate) AND (M.DeliveryDate <= @EndDate) ")
               ' Rows are ordered by that net amount, largest first.
               sbSql.Append("GROUP BY R.CustomerAttribName, M.CustomerID ORDER BY SUM(CASE M.DeliveryProperty WHEN '1' THEN D.SalesAmount ELSE D.SalesAmount * - 1 END) DESC ")

            Case "DL240"
               strTable = "DeliveryMaster"

               ' DL240 returns master rows only, one per delivery, filtered by date alone.
               sbSql.Append("SELECT DeliveryMaster.* , Customer.CustomerAttribName ")
               sbSql.Append("FROM DeliveryMaster LEFT OUTER JOIN Customer ON DeliveryMaster.CustomerID = Customer.CustomerID ")
               sbSql.Append("WHERE DeliveryMaster.DeliveryDate>=@BegDate And DeliveryMaster.DeliveryDate<=@EndDate ")

         End Select
         ' The adapter takes the already open connection, so Fill leaves it open for the Close
         ' after the Try.
         sdaDeliveryReport = New SqlDataAdapter(sbSql.ToString, Conn1)
         ' Parameters must be added before Fill, because the SQL text names them.
         AddSelectCommand_parm(sdaDeliveryReport.SelectCommand)
         sdaDeliveryReport.Fill(dsDeliveryReport, strTable)

      Catch eSql As Exception
         If Not Conn1 Is Nothing Then Conn1.Close()
         Throw
      End Try
      Conn1.Close()
      Return dsDeliveryReport
   End Function
   ''' <summary>
   ''' Declares all thirteen parameters and sets their values whatever the report code. Parameters
   ''' that the chosen SQL text never names are sent but go unused by the query.
   ''' </summary>
   Private Sub AddSelectCommand_parm(ByVal cmd As SqlCommand)
     
      With cmd
         .Parameters.Add("@BegDate", SqlDbType.DateTime, 10)
         .Parameters.Add("@EndDate", SqlDbType.DateTime, 10)
         .Parameters.Add("@BegID", SqlDbType.VarChar, 10)
         .Parameters.Add("@EndID", SqlDbType.VarChar, 10)
         .Parameters.Add("@DeliveryProperty", SqlDbType.VarChar, 1)
         .Parameters.Add("@CustomerName", SqlDbType.NVarChar)
         .Parameters.Add("@BegInv", SqlDbType.VarChar, 10)
         .Parameters.Add("@EndInv", SqlDbType.VarChar, 10)
         .Parameters.Add("@BegInvDate", SqlDbType.DateTime, 10)
         .Parameters.Add("@EndInvDate", SqlDbType.DateTime, 10)
         .Parameters.Add("@BegProductID", SqlDbType.VarChar, 20)
         .Parameters.Add("@EndProductID", SqlDbType.VarChar, 20)
         .Parameters.Add("@Notes", SqlDbType.VarChar, 100)
         .Parameters("@BegDate").Value = mstrBegDate
         .Parameters("@EndDate").Value = mstrEndDate
         .Parameters("@BegID").Value = mstrBegID
         .Parameters("@EndID").Value = mstrEndID
         .Parameters("@DeliveryProperty").Value = mstrDeliveryProperty
         ' The name is wrapped for a contains match: ABC becomes %ABC%. The size follows the
         ' value, so both wildcards are kept.
         .Parameters("@CustomerName").Value = "%" & mstrCustomerName & "%"
         .Parameters("@BegInv").Value = mstrBegInv
         .Parameters("@EndInv").Value = mstrEndInv
         ' Empty invoice dates are sent as DBNull. In that case their conditions are absent from
         ' the SQL, so the null is never compared.
         .Parameters("@BegInvDate").Value = IIf(mstrBegInvDate = "", DBNull.Value, mstrBegInvDate)
         .Parameters("@EndInvDate").Value = IIf(mstrEndInvDate = "", DBNull.Value, mstrEndInvDate)
         .Parameters("@BegProductID").Value = mstrBegProductID
         .Parameters("@EndProductID").Value = mstrEndProductID
         ' Notes are wrapped the same way as the customer name, for a contains match.
         .Parameters("@Notes").Value = "%" & mstrNotes & "%"

      End With

   End Sub

   ''' <summary>
   ''' Returns the earliest ("Min") or latest ("Max") delivery date from sp_GetDeliveryDate.
   ''' Exceptions are caught and leave the result unset, and the date setters then use their fixed
   ''' defaults.
   ''' </summary>
   Private Function RunStoreProcedure(ByVal strMinMax As String) As String
      Dim strResult As String
      Dim Cmd1 As New SqlCommand
      Dim Conn1 As New SqlConnection(ConnectionString)
      With Cmd1
         .Connection = Conn1
         .CommandText = "sp_GetDeliveryDate"
         .CommandType = CommandType.StoredProcedure
         .Parameters.Add(New SqlParameter("@MinMax", SqlDbType.VarChar, 10))
         .Parameters("@MinMax").Value = strMinMax
         Try
            Conn1.Open()
            strResult = .ExecuteScalar
         Catch eSql As Exception
         End Try
      End With
      Conn1.Close()
      Return strResult
   End Function

End Class
