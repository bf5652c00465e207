' Builds the data sets behind a set of accounts-receivable reports from the DeliveryMaster,
' AccountReceivableMaster and Customer tables. Callers first set the filter properties, which only
' store values in private fields, and then call one Create method. Every query reads those same
' fields, so the set-then-create order matters, and settings carry over between calls on one
' instance. CreateDataSet fills a table straight from one parameterised SELECT chosen by report
' name, with AddSelectCommand_parm binding its parameters. The AR230 and AR250 methods instead
' stream rows through a SqlDataReader and total them per customer in a typed data set, while
' CreateDsAR280 starts from CreateDataSet("AR280") and then fills in each customer's opening
' balance.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text

Public Class ARReport
	Inherits SBPDAL.DataObject

	''' <summary>
	''' Connection shared by CreateDsAR230 and CreateDsAR250; each of those methods assigns its
	''' connection string before opening it.
	''' </summary>
	Private cnKS As New SqlConnection

	''' <summary>
	''' Commands for the delivery and receipt passes of CreateDsAR230; their text and parameters are
	''' rebuilt on every call.
	''' </summary>
	Private cmdSQL1 As New SqlCommand
	Private cmdSQL2 As New SqlCommand
	''' <summary>
	''' Command for the single delivery pass of CreateDsAR250.
	''' </summary>
	Private cmdSQL As New SqlCommand
	Private objGetData As New SBPDAL.GetData
	''' <summary>
	''' Replaced on each call of CreateDataSet or CreateDsAR290.
	''' </summary>
	Private sdaAR As SqlDataAdapter
	''' <summary>
	''' The empty begin ID and the Chr(255) end ID together leave the ID range open when the caller
	''' sets neither bound.
	''' </summary>
	Private mstrBegID As String = ""
	Private mstrEndID As String = Chr(255)
	''' <summary>
	''' Default date range. BegDate and BegDeliveryDate both write mstrBegDate, and EndDate and
	''' EndDeliveryDate both write mstrEndDate, so whichever setter runs last decides the range.
	''' </summary>
	Private mstrBegDate As String = "1911/1/1"
	Private mstrEndDate As String = "9999/12/31"
	Private mStrCustomerName As String = ""
	Private mblnUnReceive As Boolean = False
	''' <summary>
	''' Report year and month for CreateDsAR250, defaulting to the current year and month; that
	''' method converts them with Val.
	''' </summary>
	Private MyYear As String = Convert.ToString(DateTime.Now.Year)
	Private MyMonth As String = Convert.ToString(DateTime.Now.Month)
	''' <summary>
	''' Optional numeric filters for CreateDsAR290; each one is applied only when IsNumeric accepts
	''' it, so leaving it unset skips that condition.
	''' </summary>
	Private mdBegCreditLine As String
	Private mdEndCreditLine As String
	Private mdBegBalance As String
	Private mdEndBalance As String
	Private mdAboveAMT As String
	''' <summary>
	''' True by default, which makes CreateDsAR290 keep only customers whose balance exceeds their
	''' credit line.
	''' </summary>
	Private bZeroPrint As Boolean = True
	''' <summary>
	''' Optional customer ID bounds used by AR220 and AR221 in CreateDataSet; an empty value drops
	''' that condition.
	''' </summary>
	Private mstrBegCustomerID As String = ""
	Private mstrEndCustomerID As String = ""

	Public Property BegDate() As String
		Get
			BegDate = mstrBegDate
		End Get
		Set(ByVal Value As String)
			' A value that is not a date is replaced by the earliest date from sp_GetReceiveDate,
			' and if that is not a date either, the fixed 1911/01/01 floor is used. IIf evaluates
			' both arguments, so the stored procedure runs on every set, even when Value is
			' already a date.
			mstrBegDate = CStr(IIf(IsDate(Value), Value, objGetData.RunGetDate_SP("Min", "sp_GetReceiveDate")))
			If IsDate(mstrBegDate) = False Then mstrBegDate = "1911/01/01"
			mstrBegDate = Format(mstrBegDate, "Short Date")
		End Set
	End Property

	Public Property EndDate() As String
		Get
			EndDate = mstrEndDate
		End Get
		Set(ByVal Value As String)
			' Mirrors BegDate: a non-date falls back to the latest date from sp_GetReceiveDate,
			' then to 9999/12/31.
			mstrEndDate = CStr(IIf(IsDate(Value), Value, objGetData.RunGetDate_SP("Max", "sp_GetReceiveDate")))
			If IsDate(mstrEndDate) = False Then mstrEndDate = "9999/12/31"
			mstrEndDate = Format(mstrEndDate, "Short Date")
		End Set
	End Property

	Public WriteOnly Property BegID() As String
		Set(ByVal Value As String)
			mstrBegID = Value
		End Set
	End Property

	Public WriteOnly Property EndID() As String
		Set(ByVal Value As String)
			' Appending Chr(255) makes the bound take in longer IDs that start with Value. For
			' example, EndID "A10" still admits "A1005", under collations where Chr(255) sorts
			' after the characters that follow.
			mstrEndID = Value & Chr(255)
		End Set
	End Property

	Public WriteOnly Property CustomerName() As String
		Set(ByVal Value As String)
			mStrCustomerName = Value
		End Set
	End Property

	Public Property BegDeliveryDate() As String
		Get
			BegDeliveryDate = mstrBegDate
		End Get
		Set(ByVal Value As String)
			' Same fallback chain as BegDate but against sp_GetDeliveryDate; it writes the same
			' field that BegDate writes.
			mstrBegDate = CStr(IIf(IsDate(Value), Value, objGetData.RunGetDate_SP("Min", "sp_GetDeliveryDate")))
			If IsDate(mstrBegDate) = False Then mstrBegDate = "1911/01/01"
			mstrBegDate = Format(mstrBegDate, "Short Date")
		End Set
	End Property

	Public Property EndDeliveryDate() As String
		Get
			EndDeliveryDate = mstrEndDate
		End Get
		Set(ByVal Value As String)
			' Same fallback chain as EndDate but against sp_GetDeliveryDate, writing the shared
			' end-date field.
			mstrEndDate = CStr(IIf(IsDate(Value), Value, objGetData.RunGetDate_SP("Max", "sp_GetDeliveryDate")))
			If IsDate(mstrEndDate) = False Then mstrEndDate = "9999/12/31"
			mstrEndDate = Format(mstrEndDate, "Short Date")
		End Set
	End Property

	''' <summary>
	''' When True, AR220 and AR221 keep only deliveries whose AccountReceivable minus Received is
	''' not zero.
	''' </summary>
	Public WriteOnly Property UnReceive() As Boolean
		Set(ByVal Value As Boolean)
			mblnUnReceive = Value
		End Set
	End Property

	Public WriteOnly Property Month() As String
		Set(ByVal Value As String)
			MyMonth = Value
		End Set
	End Property

	Public WriteOnly Property Year() As String
		Set(ByVal Value As String)
			MyYear = Value
		End Set
	End Property

	Public WriteOnly Property BegCreditLine() As String
		Set(ByVal Value As String)
			mdBegCreditLine = Value
		End Set
	End Property

	Public WriteOnly Property EndCreditLine() As String
		Set(ByVal Value As String)
			mdEndCreditLine = Value
		End Set
	End Property

	Public WriteOnly Property BegBalance() As String
		Set(ByVal Value As String)
			mdBegBalance = Value
		End Set
	End Property

	Public WriteOnly Property EndBalance() As String
		Set(ByVal Value As String)
			mdEndBalance = Value
		End Set
	End Property

	Public WriteOnly Property AboveAMT() As String
		Set(ByVal Value As String)
			mdAboveAMT = Value
		End Set
	End Property

	Public WriteOnly Property ZeroPrint() As Boolean
		Set(ByVal Value As Boolean)
			bZeroPrint = Value
		End Set
	End Property

	Public WriteOnly Property BegCustomerID() As String
		Set(ByVal Value As String)
			mstrBegCustomerID = Value
		End Set
	End Property

	Public WriteOnly Property EndCustomerID() As String
		Set(ByVal Value As String)
			mstrEndCustomerID = Value
		End Set
	End Property

	''' <summary>
	''' Builds one SELECT for the named report, appends only the optional conditions whose fields
	''' are set, and fills the result into a new DataSet. AddSelectCommand_parm binds the same fixed
	''' set of values each time, so every @ name the built text may reference has a value.
	''' </summary>
	Public Function CreateDataSet(ByVal strReportName As String) As DataSet

		Dim dsAR As New DataSet
		Dim strFrom As String = ""
		Dim cmdBuilder As New StringBuilder

		Try
			cmdBuilder.Remove(0, cmdBuilder.Length)

			' strFrom names the table that Fill creates, and each report's caller reads that
			' name. An unrecognised report name leaves the SQL empty. Any failure in this
			' block reaches the caller.
			Select Case strReportName
				Case "AR210"
					strFrom = "AR210"
					cmdBuilder.Append("SELECT AccountReceivableMaster.ReceiveID, AccountReceivableMaster.ReceiveDate," & _
						" AccountReceivableMaster.CustomerID, AccountReceivableMaster.ReceiveCash," & _
						" AccountReceivableMaster.ReceiveCheck, AccountReceivableMaster.NoteNo," & _
						" AccountReceivableMaster.DueDate, AccountReceivableMaster.BankID," & _
						" AccountReceivableMaster.AccountNo, AccountReceivableMaster.Discount," & _
						" AccountReceivableMaster.Remittance, AccountReceivableMaster.Advance," & _
						" AccountReceivableMaster.Others, AccountReceivableMaster.ReceiveAmount," & _
						" AccountReceivableMaster.TotalBalance, AccountReceivableMaster.VoucID," & _
						" AccountReceivableMaster.ReceiveType, Customer.CustomerAttribName" & _
						" FROM AccountReceivableMaster INNER JOIN Customer ON" & _
						" AccountReceivableMaster.CustomerID = Customer.CustomerID ")
					' ID bounds are always applied; with the default fields they span every ID.
					' The date clauses are guarded by non-empty checks, and the default dates are
					' non-empty.
					cmdBuilder.Append("WHERE ReceiveID>=@BegID And ReceiveID <=@EndID ")
					If mstrBegDate <> "" Then cmdBuilder.Append("And ReceiveDate>=@BegDate ")
					If mstrEndDate <> "" Then cmdBuilder.Append("And ReceiveDate<=@EndDate ")
					' The pattern is bound as "%name%" in AddSelectCommand_parm, so this matches
					' the text anywhere in CustomerAttribName.
					If mStrCustomerName <> "" Then cmdBuilder.Append("And CustomerAttribName LIKE  @CustomerAttribName ")
				Case "AR220"
					' Unlike the other cases, the filled table is named DeliveryMaster rather than
					' after the report.
					strFrom = "DeliveryMaster"
					cmdBuilder.Append("SELECT DeliveryMaster.DeliveryID, DeliveryMaster.DeliveryDate," & _
						" DeliveryMaster.CustomerID, DeliveryMaster.SalesManID," & _
						" DeliveryMaster.DeliveryProperty, DeliveryMaster.DeliveryAddress," & _
						" DeliveryMaster.InvoiceNo, DeliveryMaster.InvoiceDate," & _
						" DeliveryMaster.CustomerOrderNo, DeliveryMaster.SubTotal," & _
						" DeliveryMaster.ValueAddTax, DeliveryMaster.Amount," & _
						" DeliveryMaster.LimitDate, DeliveryMaster.VoucID," & _
						" DeliveryMaster.TaxType, DeliveryMaster.UserNo," & _
						" DeliveryMaster.ModUser, DeliveryMaster.Notes," & _
						" Customer.InvoiceNo AS UnifyNo," & _
						" DeliveryMaster.AccountReceivable - DeliveryMaster.Received AS UnReceive," & _
						" Customer.CustomerName, Customer.ContactMan1," & _
						" Customer.ContactPhone1, Customer.CustomerAddress, DeliveryMaster.AccountReceivable," & _
						" DeliveryMaster.Received , CustomerAttribName ")
					' LEFT OUTER JOIN keeps deliveries whose customer row is missing, with null
					' customer columns. When the name filter is added, it removes them again,
					' because LIKE on null is not true.
					cmdBuilder.Append("FROM DeliveryMaster LEFT OUTER JOIN Customer ON" & _
									 " Customer.CustomerID = DeliveryMaster.CustomerID ")
					cmdBuilder.Append("WHERE DeliveryID>=@BegID And DeliveryID<=@EndID ")
					If mstrBegDate <> "" Then cmdBuilder.Append("And DeliveryDate>=@BegDate ")
					If mstrEndDate <> "" Then cmdBuilder.Append("And DeliveryDate<=@EndDate ")
					If mStrCustomerName <> "" Then cmdBuilder.Append("And CustomerAttribName LIKE @CustomerAttribName ")
					If mblnUnReceive = True Then cmdBuilder.Append("And (DeliveryMaster.AccountReceivable - DeliveryMaster.Received) <>0 ")
					' The parameter for each customer ID bound is added in AddSelectCommand_parm
					' under the same non-empty test, so the text and parameters stay in step.
					If mstrBegCustomerID <> "" Then cmdBuilder.Append("And DeliveryMaster.CustomerID >=@BegCustomerID ")
					If mstrEndCustomerID <> "" Then cmdBuilder.Append("And DeliveryMaster.CustomerID <=@EndCustomerID ")
				Case "AR221"
					strFrom = "AR221"
					cmdBuilder.Append("SELECT DeliveryMaster.DeliveryID, DeliveryMaster.DeliveryDate," & _
						" DeliveryMaster.CustomerID, DeliveryMaster.SalesManID," & _
						" DeliveryMaster.DeliveryProperty," & _
						" DeliveryMaster.DeliveryAddress, DeliveryMaster.InvoiceNo," & _
						" DeliveryMaster.InvoiceDate, DeliveryMaster.CustomerOrderNo," & _
						" DeliveryMaster.SubTotal, DeliveryMaster.ValueAddTax," & _
						" DeliveryMaster.Amount, DeliveryMaster.AccountReceivable," & _
						" DeliveryMaster.Received, DeliveryMaster.TaxType," & _
						" DeliveryMaster.InvType, DeliveryDetail.SEQ," & _
						" DeliveryDetail.ProductID, DeliveryDetail.SalesQuantity," & _
						" DeliveryDetail.SalesUnitPrice, DeliveryDetail.SalesAmount," & _
						" DeliveryDetail.DiscountRate, Product.ProductName," & _
						" Customer.CustomerAttribName, Customer.CustomerName," & _
						" Customer.ContactMan1, Customer.ContactMan2," & _
						" Customer.ContactPhone1, Customer.ContactPhone2," & _
						" Customer.Fax, Customer.CustomerAddress," & _
						" Customer.InvoiceAddress, Customer.InvoiceNo AS UnifyNo,DeliveryDetail.Notes ")
					' The nested join gives one row per detail line with its product. A delivery
					' with no detail lines still appears once, with null detail and product
					' columns. Detail lines whose ProductID has no Product row are left out by the
					' inner join.
					cmdBuilder.Append("FROM Customer INNER JOIN DeliveryMaster ON" & _
									  " Customer.CustomerID = DeliveryMaster.CustomerID LEFT OUTER JOIN Product INNER JOIN" & _
									  " DeliveryDetail ON Product.ProductID = DeliveryDetail.ProductID ON" & _
									  " DeliveryMaster.DeliveryID = DeliveryDetail.DeliveryID ")
					cmdBuilder.Append("WHERE DeliveryMaster.DeliveryID>=@BegID And DeliveryMaster.DeliveryID<=@EndID ")
					If mstrBegDate <> "" Then cmdBuilder.Append("And DeliveryMaster.DeliveryDate>=@BegDate ")
					If mstrEndDate <> "" Then cmdBuilder.Append("And DeliveryMaster.DeliveryDate<=@EndDate ")
					If mStrCustomerName <> "" Then cmdBuilder.Append("And CustomerAttribName LIKE @CustomerAttribName ")
					If mblnUnReceive = True Then cmdBuilder.Append("And (DeliveryMaster.AccountReceivable - DeliveryMaster.Received) <>0 ")
					If mstrBegCustomerID <> "" Then cmdBuilder.Append("And DeliveryMaster.CustomerID >=@BegCustomerID ")
					If mstrEndCustomerID <> "" Then cmdBuilder.Append("And DeliveryMaster.CustomerID <=@EndCustomerID ")

				Case "AR240"
					strFrom = "AR240"
					' Lists customers with a non-zero Advance. Here the ID range applies to
					' CustomerID and no date condition is used.
					cmdBuilder.Append("SELECT CustomerID, CustomerAttribName, Advance FROM Customer ")
					cmdBuilder.Append("WHERE (Advance <> 0) AND CustomerID>=@BegID And CustomerID<=@EndID ")
					If mStrCustomerName <> "" Then cmdBuilder.Append("And CustomerAttribName LIKE @CustomerAttribName ")
				Case "AR280"
					strFrom = "AR280"
					dsAR.DataSetName = strFrom
					' One row per customer; ARBegging is a 0 placeholder that CreateDsAR280
					' overwrites with the opening balance.
					cmdBuilder.Append(" select Customer.CustomerID,CustomerAttribName,0 AS ARBegging ")
					' Each correlated subquery filters to one DeliveryProperty value and groups by
					' customer and property, so it yields at most one sum. A customer with no
					' matching deliveries in the range gets null, not 0, in OutAMT or InAMT.
					cmdBuilder.Append(" , (select (CASE DeliveryProperty WHEN 1 THEN sum(subtotal) end) from DeliveryMaster   ")
					cmdBuilder.Append(" WHERE DeliveryMaster.DeliveryDate>=@BegDate And DeliveryMaster.DeliveryDate<=@EndDate " & _
									   " and DeliveryMaster.CustomerID=Customer.CustomerID and DeliveryProperty=1 ")
					cmdBuilder.Append(" group by DeliveryMaster.CustomerID,DeliveryProperty) as OutAMT ")
					cmdBuilder.Append(" , (select (CASE DeliveryProperty WHEN 2 THEN sum(subtotal) end)  from DeliveryMaster   ")
					cmdBuilder.Append(" WHERE DeliveryMaster.DeliveryDate>=@BegDate And DeliveryMaster.DeliveryDate<=@EndDate " & _
									   " and DeliveryMaster.CustomerID=Customer.CustomerID and DeliveryProperty=2 ")
					cmdBuilder.Append(" group by DeliveryMaster.CustomerID,DeliveryProperty) as InAMT ")
					' Tax is property-1 VAT minus property-2 VAT, each wrapped in isnull so a
					' missing side counts as 0. For example, 500 and 120 give 380, and 500 with no
					' property-2 rows gives 500.
					cmdBuilder.Append(" , ( ")
					cmdBuilder.Append(" isnull((select sum(ValueAddTax) from DeliveryMaster   ")
					cmdBuilder.Append(" WHERE DeliveryMaster.DeliveryDate>=@BegDate And DeliveryMaster.DeliveryDate<=@EndDate " & _
									   " and DeliveryMaster.CustomerID=Customer.CustomerID " & _
									   " and DeliveryProperty=1 ")
					cmdBuilder.Append(" group by DeliveryMaster.CustomerID),0)- ")
					cmdBuilder.Append(" isnull((select sum(ValueAddTax) from DeliveryMaster   ")
					cmdBuilder.Append(" WHERE DeliveryMaster.DeliveryDate>=@BegDate And DeliveryMaster.DeliveryDate<=@EndDate " & _
									   " and DeliveryMaster.CustomerID=Customer.CustomerID " & _
									   " and DeliveryProperty=2 ")
					cmdBuilder.Append(" group by DeliveryMaster.CustomerID),0) ")
					cmdBuilder.Append(" ) as Tax  ")
					' Received sums TotalBalance of the receipts dated in the range and is null
					' for a customer with none.
					cmdBuilder.Append(" , (select sum(AccountReceivableMaster.TotalBalance)  from AccountReceivableMaster   ")
					cmdBuilder.Append(" WHERE AccountReceivableMaster.ReceiveDate>=@BegDate And AccountReceivableMaster.ReceiveDate<=@EndDate " & _
									   " and AccountReceivableMaster.CustomerID = Customer.CustomerID " & _
									   " group by AccountReceivableMaster.CustomerID) as Received   ")
					cmdBuilder.Append(" from Customer ")
					' Only the name filter applies here, so every matching customer is listed,
					' including one with no activity, whose OutAMT, InAMT and Received come back
					' null.
					If mStrCustomerName <> "" Then cmdBuilder.Append(" Where CustomerAttribName LIKE @CustomerAttribName ")

			End Select
			' Fill opens and closes the adapter's connection itself, so no explicit Open is
			' needed.
			sdaAR = New SqlDataAdapter(cmdBuilder.ToString(), ConnectionString)
			AddSelectCommand_parm(sdaAR.SelectCommand)
			sdaAR.Fill(dsAR, strFrom)

		Catch ex As Exception
			Throw
		End Try

		Return dsAR

	End Function

	''' <summary>
	''' Computes per customer the balance before BegDate (ARBeginning), the deliveries from BegDate
	''' to EndDate (ARPeriod), the receipts in that span (ARReceive), and ARBalance = ARBeginning +
	''' ARPeriod - ARReceive. Both queries take every row up to EndDate, and the code splits each
	''' row on BegDate. Example: deliveries of 100 before BegDate and 50 inside, with receipts of 30
	''' before and 20 inside, give 70, 50, 20 and a balance of 100.
	''' </summary>
	Public Function CreateDsAR230() As DataSet
		Dim MyDataSet As New dsAR230
		Dim strSQL As New StringBuilder
		Dim drCustomer As DataRow
		Dim dtAR As DataTable
		Dim dvAR As DataView
		Dim drCustomerIndex As Integer
		Dim dateBegin As Date
		Dim dateEnd As Date
		Dim drtDelivery As SqlDataReader
		Dim drtReceive As SqlDataReader

		strSQL.Remove(0, strSQL.Length)
		strSQL.Append("SELECT DeliveryMaster.DeliveryDate, DeliveryMaster.CustomerID," & _
					  " Customer.CustomerAttribName, DeliveryMaster.AccountReceivable" & _
					  " FROM DeliveryMaster INNER JOIN Customer ON" & _
					  " DeliveryMaster.CustomerID = Customer.CustomerID" & _
					  " WHERE (DeliveryMaster.DeliveryDate <= @sDate) ")
		If mStrCustomerName <> "" Then strSQL.Append("And Customer.CustomerAttribName LIKE @CustomerAttribName ")
		cmdSQL1.CommandText = strSQL.ToString
		cmdSQL1.Connection = cnKS
		cmdSQL1.Parameters.Clear()
		' Only the type, size and source column are declared here; values are assigned just before
		' execution.
		cmdSQL1.Parameters.Add(New SqlParameter("@sDate", SqlDbType.DateTime, 8, "DeliveryDate"))
		cmdSQL1.Parameters.Add(New SqlParameter("@CustomerAttribName", SqlDbType.NVarChar, 22, "CustomerAttribName"))

		'應收帳款主檔，應收帳款總額欄
		strSQL.Remove(0, strSQL.Length)
		strSQL.Append("SELECT AccountReceivableMaster.ReceiveDate, AccountReceivableMaster.CustomerID," & _
					  " Customer.CustomerAttribName, AccountReceivableMaster.TotalBalance" & _
					  " FROM AccountReceivableMaster INNER JOIN Customer ON" & _
					  " AccountReceivableMaster.CustomerID = Customer.CustomerID" & _
					  " WHERE (AccountReceivableMaster.ReceiveDate <= @sDate) ")
		If mStrCustomerName <> "" Then strSQL.Append("And Customer.CustomerAttribName LIKE @CustomerAttribName ")
		cmdSQL2.CommandText = strSQL.ToString
		cmdSQL2.Connection = cnKS
		cmdSQL2.Parameters.Clear()
		cmdSQL2.Parameters.Add(New SqlParameter("@sDate", SqlDbType.DateTime, 8, "ReceiveDate"))
		cmdSQL2.Parameters.Add(New SqlParameter("@CustomerAttribName", SqlDbType.NVarChar, 22, "CustomerAttribName"))


		cnKS.ConnectionString = ConnectionString
		dtAR = New DataTable
		dtAR = MyDataSet.Tables("AR230")
		' Sorting the default view on CustomerID lets Find locate a customer's row by its ID.
		dvAR = dtAR.DefaultView
		dvAR.Sort = "CustomerID"

		' CDate throws if either stored range string does not parse as a date.
		dateBegin = CDate(mstrBegDate)
		dateEnd = CDate(mstrEndDate)
		'帶入參數
		cmdSQL1.Parameters("@sDate").Value = dateEnd

		cmdSQL1.Parameters("@CustomerAttribName").Value = "%" & mStrCustomerName & "%"
		'執行查詢動作
		Try
			cnKS.Open()
			' CommandBehavior.CloseConnection closes cnKS when this reader closes, which is why
			' the connection is opened again before the receipt query.
			drtDelivery = cmdSQL1.ExecuteReader(CommandBehavior.CloseConnection)

			While drtDelivery.Read()
				' A customer seen for the first time gets a new row with all amounts set to zero.
				drCustomerIndex = dvAR.Find(drtDelivery.GetString(1)) '找出Dataview的index編號。
				If drCustomerIndex = -1 Then
					drCustomer = dtAR.NewRow
					drCustomer("CustomerID") = drtDelivery.GetString(1)
					drCustomer("CustomerAttribName") = drtDelivery.GetString(2)
					drCustomer("ARBeginning") = 0
					drCustomer("ARPeriod") = 0
					drCustomer("ARReceive") = 0
					drCustomer("ARBalance") = 0
					dtAR.Rows.Add(drCustomer)
				End If
				' Find runs again because adding a row to the sorted view shifts positions, so the
				' new row's index is only known after searching the view.
				drCustomerIndex = dvAR.Find(drtDelivery.GetString(1)) '找出Dataview的index編號。
				If drCustomerIndex <> -1 Then
					dvAR(drCustomerIndex).BeginEdit()
					' Deliveries before BegDate count toward the opening balance; the rest, which
					' the query caps at EndDate, count toward the period.
					If drtDelivery.GetDateTime(0) < dateBegin Then
						dvAR(drCustomerIndex)("ARBeginning") = CType(dvAR(drCustomerIndex)("ARBeginning"), Decimal) + drtDelivery.GetDecimal(3)
					Else
						dvAR(drCustomerIndex)("ARPeriod") = CType(dvAR(drCustomerIndex)("ARPeriod"), Decimal) + drtDelivery.GetDecimal(3)
					End If
					dvAR(drCustomerIndex).EndEdit()
				End If
			End While
			drtDelivery.Close()

			'帶入參數
			cmdSQL2.Parameters("@sDate").Value = dateEnd
			cmdSQL2.Parameters("@CustomerAttribName").Value = "%" & mStrCustomerName & "%"
			'執行查詢動作
			cnKS.Open()
			drtReceive = cmdSQL2.ExecuteReader(CommandBehavior.CloseConnection)
			While drtReceive.Read()
				drCustomerIndex = dvAR.Find(drtReceive.GetString(1)) '找出Dataview的index編號。
				' Customers with receipts but no deliveries still get a row here.
				If drCustomerIndex = -1 Then
					drCustomer = dtAR.NewRow
					drCustomer("CustomerID") = drtReceive.GetString(1)
					drCustomer("CustomerAttribName") = drtReceive.GetString(2)
					drCustomer("ARBeginning") = 0
					drCustomer("ARPeriod") = 0
					drCustomer("ARReceive") = 0
					drCustomer("ARBalance") = 0
					dtAR.Rows.Add(drCustomer)
				End If

				drCustomerIndex = dvAR.Find(drtReceive.GetString(1)) '找出Dataview的index編號。
				If drCustomerIndex <> -1 Then
					dvAR(drCustomerIndex).BeginEdit()
					' Receipts mirror the delivery pass with the opposite sign for the opening
					' balance: one before BegDate is subtracted from ARBeginning, and a later one
					' is added to ARReceive.
					If drtReceive.GetDateTime(0) < dateBegin Then
						dvAR(drCustomerIndex)("ARBeginning") = CType(dvAR(drCustomerIndex)("ARBeginning"), Decimal) - drtReceive.GetDecimal(3)
					Else
						dvAR(drCustomerIndex)("ARReceive") = CType(dvAR(drCustomerIndex)("ARReceive"), Decimal) + drtReceive.GetDecimal(3)
					End If
					dvAR(drCustomerIndex).EndEdit()
				End If
			End While
			drtReceive.Close()
		Finally
			' Closes the connection if a read fails before its reader is closed.
			cnKS.Close()
		End Try

		' ARBalance is derived only after both passes finish, since each row's three inputs are
		' complete only then.
		For Each drCustomer In dtAR.Rows
			drCustomer.BeginEdit()
			drCustomer("ARBalance") = CType(drCustomer("ARBeginning"), Decimal) + CType(drCustomer("ARPeriod"), Decimal) - CType(drCustomer("ARReceive"), Decimal)
			drCustomer.EndEdit()
		Next

		Return MyDataSet
	End Function


	''' <summary>
	''' Ages each customer's outstanding delivery amounts (AccountReceivable minus Received) at the
	''' end of the chosen Year and Month into five calendar-month buckets, and totals them in
	''' ARBalance. Only deliveries in the BegID to EndID customer range that still have an unpaid
	''' remainder are read.
	''' </summary>
	Public Function CreateDsAR250() As DataSet
		Dim MyDataSet As New dsAR250
		Dim strSQL As New StringBuilder
		Dim dat0 As Date
		Dim dat30 As Date
		Dim dat60 As Date
		Dim dat90 As Date
		Dim drCustomer As DataRow
		Dim dtAR As DataTable
		Dim dvAR As DataView
		Dim drCustomerIndex As Integer
		Dim datDeliveryEnd As Date
		Dim drtDelivery As SqlDataReader

		strSQL.Remove(0, strSQL.Length)
		strSQL.Append("SELECT DeliveryMaster.DeliveryDate, DeliveryMaster.CustomerID," & _
					  " Customer.CustomerAttribName," & _
					  " DeliveryMaster.AccountReceivable - DeliveryMaster.Received AS AR" & _
					  " FROM DeliveryMaster INNER JOIN Customer ON" & _
					  " DeliveryMaster.CustomerID = Customer.CustomerID" & _
					  " WHERE (DeliveryMaster.DeliveryDate <= @sDate) AND" & _
					  " (DeliveryMaster.AccountReceivable <> DeliveryMaster.Received) ")
		strSQL.Append("And Customer.CustomerID>=@BegID And Customer.CustomerID<=@EndID ")
		If mStrCustomerName <> "" Then strSQL.Append("And Customer.CustomerAttribName LIKE @CustomerAttribName ")

		cmdSQL.CommandText = strSQL.ToString
		cmdSQL.Connection = cnKS
		cmdSQL.Parameters.Clear()
		cmdSQL.Parameters.Add(New SqlParameter("@sDate", SqlDbType.DateTime, 8, "DeliveryDate"))
		cmdSQL.Parameters.Add(New SqlParameter("@BegID", SqlDbType.VarChar, 10, "CustomerID"))
		cmdSQL.Parameters.Add(New SqlParameter("@EndID", SqlDbType.VarChar, 10, "CustomerID"))
		cmdSQL.Parameters.Add(New SqlParameter("@CustomerAttribName", SqlDbType.NVarChar, 22, "CustomerAttribName"))

		cnKS.ConnectionString = ConnectionString
		dtAR = New DataTable
		dtAR = MyDataSet.Tables("AR250")
		dvAR = dtAR.DefaultView
		dvAR.Sort = "CustomerID"


		'組合報表最後一天之日期
		Dim MaxMyDay As String = CStr(Str(DateTime.DaysInMonth(CInt(Val(MyYear)), CInt(Val(MyMonth)))))
		Dim strDeliveryDate As String
		strDeliveryDate = MyYear & "/" & MyMonth & "/" & MaxMyDay
		datDeliveryEnd = Convert.ToDateTime(strDeliveryDate)
		' This overwrites the shared end date, so a later call on this instance that reads
		' mstrEndDate sees this month end instead of the value given to EndDate.
		mstrEndDate = datDeliveryEnd.ToString


		' Bucket boundaries are month starts, not day counts. For Year 2024, Month 3 they are
		' 2024/3/1, 2024/2/1, 2024/1/1 and 2023/12/1, so a delivery on 2024/2/15 lands in AR3160
		' and one on 2023/11/30 lands in AR1200.
		dat0 = Convert.ToDateTime(MyYear & "/" & MyMonth & "/01")
		dat30 = dat0.AddMonths(-1)
		dat60 = dat30.AddMonths(-1)
		dat90 = dat60.AddMonths(-1)

		'帶入參數
		cmdSQL.Parameters("@sDate").Value = datDeliveryEnd
		cmdSQL.Parameters("@BegID").Value = mstrBegID
		' mstrEndID carries the trailing Chr(255) from the EndID setter, so the range takes in IDs
		' that extend the given end value.
		cmdSQL.Parameters("@EndID").Value = mstrEndID
		cmdSQL.Parameters("@CustomerAttribName").Value = "%" & mStrCustomerName & "%"

		'執行查詢動作
		Try
			cnKS.Open()
			drtDelivery = cmdSQL.ExecuteReader(CommandBehavior.CloseConnection)

			While drtDelivery.Read()
				drCustomerIndex = dvAR.Find(drtDelivery.GetString(1)) '找出Dataview的index編號。
				If drCustomerIndex = -1 Then
					drCustomer = dtAR.NewRow
					drCustomer("CustomerID") = drtDelivery.GetString(1)
					drCustomer("CustomerAttribName") = drtDelivery.GetString(2)
					drCustomer("AR0030") = 0
					drCustomer("AR3160") = 0
					drCustomer("AR6190") = 0
					drCustomer("AR9120") = 0
					drCustomer("AR1200") = 0
					drCustomer("ARBalance") = 0
					dtAR.Rows.Add(drCustomer)
				End If
				' Found again for the same reason as in CreateDsAR230: a freshly added row's view
				' index is not known until searched.
				drCustomerIndex = dvAR.Find(drtDelivery.GetString(1)) '找出Dataview的index編號。
				If drCustomerIndex <> -1 Then
					dvAR(drCustomerIndex).BeginEdit()
					' The five tests cover disjoint date ranges that together span all dates, so
					' each row adds to exactly one bucket. Rows after the cut-off never arrive,
					' because the query stops at @sDate.
					If drtDelivery.GetDateTime(0) >= dat0 Then
						dvAR(drCustomerIndex)("AR0030") = CType(dvAR(drCustomerIndex)("AR0030"), Decimal) + drtDelivery.GetDecimal(3)
					End If
					If drtDelivery.GetDateTime(0) >= dat30 And drtDelivery.GetDateTime(0) < dat0 Then
						dvAR(drCustomerIndex)("AR3160") = CType(dvAR(drCustomerIndex)("AR3160"), Decimal) + drtDelivery.GetDecimal(3)
					End If
					If drtDelivery.GetDateTime(0) >= dat60 And drtDelivery.GetDateTime(0) < dat30 Then
						dvAR(drCustomerIndex)("AR6190") = CType(dvAR(drCustomerIndex)("AR6190"), Decimal) + drtDelivery.GetDecimal(3)
					End If
					If drtDelivery.GetDateTime(0) >= dat90 And drtDelivery.GetDateTime(0) < dat60 Then
						dvAR(drCustomerIndex)("AR9120") = CType(dvAR(drCustomerIndex)("AR9120"), Decimal) + drtDelivery.GetDecimal(3)
					End If
					If drtDelivery.GetDateTime(0) < dat90 Then
						dvAR(drCustomerIndex)("AR1200") = CType(dvAR(drCustomerIndex)("AR1200"), Decimal) + drtDelivery.GetDecimal(3)
					End If
					dvAR(drCustomerIndex).EndEdit()
				End If
			End While
			drtDelivery.Close()
		Finally
			cnKS.Close()
		End Try
		' ARBalance is the sum of the five buckets, which equals the customer's total outstanding
		' amount up to the cut-off.
		For Each drCustomer In dtAR.Rows
			drCustomer.BeginEdit()
			drCustomer("ARBalance") = CType(drCustomer("AR0030"), Decimal) + CType(drCustomer("AR3160"), Decimal) + CType(drCustomer("AR6190"), Decimal) + CType(drCustomer("AR9120"), Decimal) + CType(drCustomer("AR1200"), Decimal)
			drCustomer.EndEdit()
		Next

		Return MyDataSet
	End Function

	''' <summary>
	''' Takes the per-customer period figures from CreateDataSet("AR280") and fills each customer's
	''' ARBegging with deliveries before BegDate minus receipts before BegDate. For example, 500
	''' delivered and 200 received earlier give 300. Customers returned only by the second query are
	''' added as new rows with zero period amounts.
	''' </summary>
	Public Function CreateDsAR280() As DataSet
		Dim MyDataSet As New DataSet
		Dim drCustomer As DataRowView
		Dim dtAR As DataTable
		Dim dvAR As DataView
		Dim cmdSQL2 As SqlCommand
		Dim cnSQL As SqlConnection
		Dim drtCustomer As SqlDataReader
		Dim drCustomerIndex As Integer
		Dim strSQL As New StringBuilder


		Try
			'取得CreateDataSet的DATA VIEW
			MyDataSet = CreateDataSet("AR280")
			dtAR = MyDataSet.Tables("AR280")
			dvAR = dtAR.DefaultView
			dvAR.Sort = "CustomerID"

			' A separate connection is opened here because this command runs directly through a
			' reader, not through an adapter.
			cnSQL = New SqlConnection(ConnectionString)
			cnSQL.Open()


			strSQL.Remove(0, strSQL.Length)
			strSQL.Append("SELECT DeliveryMaster.CustomerID,CustomerAttribName,sum(DeliveryMaster.AccountReceivable),")
			strSQL.Append("(select sum(AccountReceivableMaster.TotalBalance) from AccountReceivableMaster ")
			' The correlated subquery gives the same customer's receipts before BegDate, returned
			' as column 3, and is null when there are none.
			strSQL.Append(" where AccountReceivableMaster.ReceiveDate <@BegDate and DeliveryMaster.CustomerID = AccountReceivableMaster.CustomerID ")
			strSQL.Append(" group by AccountReceivableMaster.CustomerID)")
			strSQL.Append(" FROM DeliveryMaster LEFT JOIN Customer ON DeliveryMaster.CustomerID = Customer.CustomerID ")
			strSQL.Append(" WHERE DeliveryMaster.DeliveryDate<@BegDate ")
			If mStrCustomerName <> "" Then strSQL.Append("And CustomerAttribName LIKE @CustomerAttribName ")
			strSQL.Append(" GROUP  BY DeliveryMaster.CustomerID,CustomerAttribName ")
			' HAVING drops the group with a blank CustomerID after grouping.
			strSQL.Append(" Having DeliveryMaster.CustomerID <> '' ")

			cmdSQL2 = New SqlCommand(strSQL.ToString, cnSQL)
			cmdSQL2.Parameters.Add("@BegDate", SqlDbType.DateTime, 10)
			cmdSQL2.Parameters.Add("@CustomerAttribName", SqlDbType.NVarChar, 22)
			' mstrBegDate is a string and is converted to the DateTime parameter type when the
			' command runs.
			cmdSQL2.Parameters("@BegDate").Value = mstrBegDate
			cmdSQL2.Parameters("@CustomerAttribName").Value = "%" & mStrCustomerName & "%"

			'執行查詢動作
			drtCustomer = cmdSQL2.ExecuteReader(CommandBehavior.CloseConnection)

			Dim decAR As Decimal

			While drtCustomer.Read()
				' Column 0 is DeliveryMaster.CustomerID, and a null there skips the row; a null
				' receipt sum in column 3 counts as 0.
				If IsDBNull(drtCustomer.Item(0)) = False Then
					drCustomerIndex = dvAR.Find(drtCustomer.GetString(0)) '找出Dataview的index編號。

					decAR = 0
					If IsDBNull(drtCustomer.Item(3)) = False Then decAR = drtCustomer.GetDecimal(3)

					If drCustomerIndex = -1 Then
						' AddNew on the view creates the row, and EndEdit commits it into the
						' table.
						drCustomer = dvAR.AddNew
						drCustomer("CustomerID") = drtCustomer.GetString(0)
						drCustomer("CustomerAttribName") = drtCustomer.GetString(1)
						drCustomer("ARBegging") = drtCustomer.GetDecimal(2) - decAR
						drCustomer("OutAMT") = 0
						drCustomer("InAMT") = 0
						drCustomer("Tax") = 0
						drCustomer("Received") = 0
						drCustomer.EndEdit()
					Else
						' An existing customer keeps its period amounts; only the opening balance
						' is replaced.
						drCustomer = dvAR.Item(drCustomerIndex)
						drCustomer.BeginEdit()
						drCustomer("ARBegging") = drtCustomer.GetDecimal(2) - decAR
						drCustomer.EndEdit()
					End If
				End If
			End While

			drtCustomer.Close()
		Catch ex As Exception
			Throw
		Finally
			' cnSQL is Nothing if CreateDataSet failed before the connection was created;
			' otherwise it is closed whether or not the reader already closed it.
			If cnSQL IsNot Nothing Then cnSQL.Close()
		End Try
		Return MyDataSet
	End Function

	''' <summary>
	''' Lists customers in the ID range with their credit line, their balance (sum of
	''' AccountReceivable minus sum of Received across their deliveries), and AboveAMT, the part of
	''' the balance over the credit line. Example: a line of 1000 with a balance of 1300 gives
	''' AboveAMT 300, while a balance of 800 gives 0. A customer with no deliveries gets a balance
	''' of 0 through the left join and Isnull.
	''' </summary>
	Public Function CreateDsAR290() As DataSet
		Dim MyDataSet As New DataSet
		Dim strSQL As New StringBuilder

		Try
			MyDataSet.DataSetName = "AR290"

			strSQL.Remove(0, strSQL.Length)
			strSQL.Append("SELECT Customer.CustomerID,CustomerName,CustomerAttribName,CreditLine,Isnull(a.CreditBalance,0)CreditBalance,'AboveAMT' = CASE WHEN CreditLine>IsNull(a.CreditBalance,0) Then 0 Else Isnull(a.CreditBalance,0)-CreditLine END ")
			strSQL.Append("FROM Customer left join (Select CustomerID,(Sum(AccountReceivable)-Sum(Received)) CreditBalance from DeliveryMaster Group by CustomerID) a on Customer.CustomerID=a.CustomerID ")
			strSQL.Append("WHERE Customer.CustomerID >=@BegID And Customer.CustomerID <= @EndID ")

			If mStrCustomerName <> "" Then strSQL.Append("AND CustomerAttribName LIKE @CustomerAttribName ")

			' Each optional filter is appended only when its field passes IsNumeric. The matching
			' parameter below is added under the identical test, so the text and parameters agree.
			If IsNumeric(mdBegCreditLine) Then strSQL.Append("AND CreditLine >= @BegCreditLine ")
			If IsNumeric(mdEndCreditLine) Then strSQL.Append("AND CreditLine <= @EndCreditLine ")
			If IsNumeric(mdBegBalance) Then strSQL.Append("AND a.CreditBalance >= @BegBalance ")
			If IsNumeric(mdEndBalance) Then strSQL.Append("AND a.CreditBalance<= @EndBalance ")

			' Filters on the amount over the line; for example, 250 keeps a customer who is 300
			' over and drops one who is 200 over.
			If IsNumeric(mdAboveAMT) Then strSQL.Append("AND (CASE WHEN CreditLine>a.CreditBalance Then 0 Else Isnull(a.CreditBalance,0)-CreditLine END)>= @AboveAMT ")
			' With ZeroPrint left True, customers at or under their credit line are dropped;
			' setting it False lists everyone in range.
			If bZeroPrint Then strSQL.Append("AND (CASE WHEN CreditLine>a.CreditBalance Then 0 Else Isnull(a.CreditBalance,0)-CreditLine END) >0 ")
			strSQL.Append("ORDER BY Customer.CustomerID ")

			sdaAR = New SqlDataAdapter(strSQL.ToString, ConnectionString)
			With sdaAR.SelectCommand
				.Parameters.Add("@BegID", SqlDbType.VarChar, 8).Value = mstrBegID
				.Parameters.Add("@EndID", SqlDbType.VarChar, 8).Value = mstrEndID
				' The name parameter is bound only when the LIKE clause exists, unlike
				' CreateDataSet, which always binds it.
				If mStrCustomerName <> "" Then .Parameters.Add("@CustomerAttribName", SqlDbType.NVarChar, 22).Value = "%" & mStrCustomerName & "%"

				' The numeric filter strings are passed as values and converted to Decimal when
				' the command runs.
				If IsNumeric(mdBegCreditLine) Then .Parameters.Add("@BegCreditLine", SqlDbType.Decimal, 9).Value = mdBegCreditLine
				If IsNumeric(mdEndCreditLine) Then .Parameters.Add("@EndCreditLine", SqlDbType.Decimal, 9).Value = mdEndCreditLine
				If IsNumeric(mdBegBalance) Then .Parameters.Add("@BegBalance", SqlDbType.Decimal, 9).Value = mdBegBalance
				If IsNumeric(mdEndBalance) Then .Parameters.Add("@EndBalance", SqlDbType.Decimal, 9).Value = mdEndBalance
				If IsNumeric(mdAboveAMT) Then .Parameters.Add("@AboveAMT", SqlDbType.Decimal, 9).Value = mdAboveAMT
			End With
			sdaAR.Fill(MyDataSet, "AR290")
		Catch ex As Exception
			Throw
		End Try
		Return MyDataSet
	End Function

	''' <summary>
	''' Binds the shared filter fields to a CreateDataSet command. The five core parameters are
	''' added for every report, whether or not its text uses them, so each optional clause has a
	''' value. The customer ID bounds are added under the same non-empty tests that add their
	''' clauses.
	''' </summary>
	Private Sub AddSelectCommand_parm(ByVal cmd As SqlCommand)
		With cmd
			.Parameters.Add("@BegID", SqlDbType.VarChar, 10)
			.Parameters.Add("@EndID", SqlDbType.VarChar, 10)
			.Parameters.Add("@BegDate", SqlDbType.DateTime, 10)
			.Parameters.Add("@EndDate", SqlDbType.DateTime, 10)
			.Parameters.Add("@CustomerAttribName", SqlDbType.NVarChar, 22)
			.Parameters("@BegID").Value = mstrBegID
			.Parameters("@EndID").Value = mstrEndID
			.Parameters("@BegDate").Value = mstrBegDate
			.Parameters("@EndDate").Value = mstrEndDate
			.Parameters("@CustomerAttribName").Value = "%" & mStrCustomerName & "%"
			If mstrBegCustomerID <> "" Then
				.Parameters.Add("@BegCustomerID", SqlDbType.VarChar, 8).Value = mstrBegCustomerID
			End If
			If mstrEndCustomerID <> "" Then
				' Chr(255) is appended here, not in the setter, which gives EndCustomerID the same
				' prefix-inclusive upper bound that EndID gets; for example, "C01" still admits
				' "C0105".
				.Parameters.Add("@EndCustomerID", SqlDbType.VarChar, 8).Value = mstrEndCustomerID & Chr(255)
			End If
		End With
	End Sub

End Class
