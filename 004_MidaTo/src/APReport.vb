' Produces accounts-payable report data: payment lists, purchase lists, supplier prepayments, and
' two reports that work out per-supplier balances. Callers set the ID range, date range, supplier
' name and unpaid flag through properties. They then call CreateDataSet with a report name, or one
' of the CreateDs methods. CreateDataSet assembles SQL from the filters and fills one table, with
' parameters from AddSelectCommand_parm. CreateDsAP280 builds on it by adding opening balances.
' CreateDsAP230 reads purchases and payments with its own commands into dsAP230 and totals them in
' memory. Both date property pairs write the same two fields, so whichever is set last decides the
' range.
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Math
Imports SBPDAL

Public Class APReport
    Inherits DataObject
    '===============Define Private Data
    Private cnKS As New SqlConnection
    ''' <summary>
    ''' Class-level commands that CreateDsAP230 rebuilds on each call: cmdSQL1 reads purchases and
    ''' cmdSQL2 reads payments.
    ''' </summary>
    Private cmdSQL1 As New SqlCommand
    Private cmdSQL2 As New SqlCommand
    ''' <summary>
    ''' Holds the adapter from the latest CreateDataSet call.
    ''' </summary>
    Private sdaPA As SqlDataAdapter
    ''' <summary>
    ''' Copied from ConnectionString when the instance is constructed. CreateDataSet, CreateDsAP230
    ''' and CreateDsAP280 use this copy, while the stored-procedure helpers read ConnectionString
    ''' afresh.
    ''' </summary>
    Private strConnectionString As String = Me.ConnectionString
    Private mstrBegID As String = ""
    ''' <summary>
    ''' Chr(255) upper bound. EndID appends the same suffix, so IDs that extend the given end value
    ''' stay inside the inclusive range under a collation that sorts Chr(255) last.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    ''' <summary>
    ''' Date bounds shared by every report and by both pairs of date properties.
    ''' </summary>
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "9999/12/31"
    ''' <summary>
    ''' Supplier name filter; empty turns the LIKE clauses off. CreateDataSet wraps it in % signs,
    ''' while CreateDsAP230 and CreateDsAP280 bind it unchanged.
    ''' </summary>
    Private mstrSupplier As String = ""
    ''' <summary>
    ''' Read only by the AP220 case.
    ''' </summary>
    Private mblnUnPaid As Boolean = False
    '===============Define Parameters
    Public Property BegDate() As String
        Get
            BegDate = mstrBegDate
        End Get
        Set(ByVal Value As String)
            ' IIf evaluates both branches, so sp_GetPayDate runs on every set. A non-date Value
            ' takes the earliest pay date instead, and a Nothing result from the helper falls to
            ' the fixed floor below.
            mstrBegDate = IIf(IsDate(Value), Value, RunStoreProcedure("Min"))
            If Not IsDate(mstrBegDate) Then mstrBegDate = "1911/01/01"
            mstrBegDate = Format(mstrBegDate, "Short Date")
        End Set
    End Property

    Public Property EndDate() As String
        Get
            EndDate = mstrEndDate
        End Get
        Set(ByVal Value As String)
            ' Same as BegDate, but seeded from the latest pay date.
            mstrEndDate = IIf(IsDate(Value), Value, RunStoreProcedure("Max"))
            If Not IsDate(mstrEndDate) Then mstrEndDate = "9999/12/31"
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
            mstrEndID = Value + Chr(255)
        End Set
    End Property

    Public WriteOnly Property SupplierName() As String
        Set(ByVal Value As String)
            mstrSupplier = Value
        End Set
    End Property

    Public Property BegPurchaseDate() As String
        Get
            BegPurchaseDate = mstrBegDate
        End Get
        Set(ByVal Value As String)
            ' Writes the same field as BegDate, but seeds a non-date Value from the earliest
            ' purchase date through RunStoreProcedure2.
            mstrBegDate = Convert.ToString(IIf(IsDate(Value), Value, RunStoreProcedure2("Min")))
            If Not IsDate(mstrBegDate) Then mstrBegDate = "1911/01/01"
            mstrBegDate = Format(mstrBegDate, "Short Date")
        End Set
    End Property

    Public Property EndPurchaseDate() As String
        Get
            EndPurchaseDate = mstrEndDate
        End Get
        Set(ByVal Value As String)
            ' Mirrors EndDate, using the latest purchase date.
            mstrEndDate = Convert.ToString(IIf(IsDate(Value), Value, RunStoreProcedure2("Max")))
            If Not IsDate(mstrEndDate) Then mstrEndDate = "9999/12/31"
            mstrEndDate = Format(mstrEndDate, "Short Date")
        End Set
    End Property

    Public WriteOnly Property UnPaid() As Boolean
        Set(ByVal Value As Boolean)
            mblnUnPaid = Value
        End Set
    End Property

    Public Function CreateDataSet(ByVal strReportName As String) As DataSet
        Dim ds As New DataSet
        Dim sbSQL As StringBuilder
        Dim dstName As String = ""

        sbSQL = New StringBuilder

        ' Every failure reaches the caller, including an unknown report name that leaves the
        ' SQL empty.
        Try
            sbSQL.Remove(0, sbSQL.Length)
            Select Case strReportName
                ' Payments from AccountPayableMaster with supplier names, bounded by PaymentID and
                ' PayDate.
                Case "AP210"
                    dstName = "AP210"
                    sbSQL.Append("SELECT M.PayDate, M.PaymentID, M.SupplierID, S.SupplierAttribName, M.PayCash, ")
                    sbSQL.Append("M.PayCheck, M.Discount, M.Remittance, M.Prepaid, M.Others, M.PayAmount, M.TotalBalance, M.PrepaidType ")
                    sbSQL.Append("FROM AccountPayableMaster M INNER JOIN Supplier S ON M.SupplierID = S.SupplierID ")
                    sbSQL.Append("WHERE PaymentID>=@BegID And PaymentID <=@EndID ")
                    If mstrBegDate <> "" Then
                        sbSQL.Append("And PayDate>=@BegDate ")
                    End If
                    If mstrEndDate <> "" Then
                        sbSQL.Append("And PayDate<=@EndDate ")
                    End If
                    If mstrSupplier <> "" Then
                        sbSQL.Append("And SupplierAttribName LIKE @SupplierName ")
                    End If
                Case "AP220"
                    dstName = "PurchaseMaster"
                    ' The UnPaid column is each purchase's AccountPayable minus Paid.
                    sbSQL.Append("SELECT Supplier.SupplierName, Supplier.InvoiceNo AS UnifyNo, Supplier.ContactName1, Supplier.CompanyAddress, PurchaseMaster.PurchaseID, PurchaseMaster.PurchaseDate, PurchaseMaster.SupplierID, PurchaseMaster.PurchaseProperty, PurchaseMaster.EmployeeID, PurchaseMaster.InvoiceNo, PurchaseMaster.InvoiceDate, PurchaseMaster.SubTotal, PurchaseMaster.ValueAddTax, PurchaseMaster.Amount, PurchaseMaster.AccountPayable, PurchaseMaster.Paid, PurchaseMaster.LimitDate, PurchaseMaster.UserNo, PurchaseMaster.ModUser, PurchaseMaster.TaxType, PurchaseMaster.Notes, PurchaseMaster.VoucID, PurchaseMaster.AccountPayable - PurchaseMaster.Paid AS UnPaid, Supplier.SupplierID AS Expr1 ")
                    ' The LEFT JOIN keeps purchases with no supplier row. Once a supplier filter
                    ' is set, though, the LIKE on their NULL name drops them.
                    sbSQL.Append("FROM PurchaseMaster LEFT JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    sbSQL.Append("WHERE PurchaseID>=@BegID And PurchaseID<=@EndID ")
                    If mstrBegDate <> "" Then sbSQL.Append("And PurchaseDate>=@BegDate ")
                    If mstrEndDate <> "" Then sbSQL.Append("And PurchaseDate<=@EndDate ")
                    If mstrSupplier <> "" Then sbSQL.Append("And SupplierAttribName LIKE @SupplierName ")
                    ' With UnPaid set, only purchases with a non-zero balance remain. For example,
                    ' AccountPayable 500 and Paid 500 gives 0, so that purchase is excluded.
                    If mblnUnPaid = True Then sbSQL.Append("And (PurchaseMaster.AccountPayable - PurchaseMaster.Paid) <>0 ")

                Case "AP240"
                    dstName = "AP240"
                    ' AP240 lists suppliers with a non-zero prepayment. The ID bounds apply to
                    ' SupplierID here, and the date parameters are bound but not referenced.
                    sbSQL.Append("SELECT SupplierID, SupplierAttribName, Prepaid AS Advance FROM Supplier ")
                    sbSQL.Append("WHERE (Prepaid <> 0) AND SupplierID>=@BegID And SupplierID<=@EndID ")
                    If mstrSupplier <> "" Then sbSQL.Append("And SupplierAttribName LIKE @SupplierName ")

                Case "AP280" '進貨廠商明細表
                    dstName = "AP280"
                    ds.DataSetName = dstName
                    ' APBegging is a constant 0 placeholder that CreateDsAP280 later fills with
                    ' each supplier's opening balance.
                    sbSQL.Append("SELECT 0 AS APBegging, Supplier.SupplierAttribName, PurchaseMaster.PurchaseID, PurchaseMaster.PurchaseDate, PurchaseMaster.SupplierID, PurchaseMaster.PurchaseProperty, PurchaseMaster.EmployeeID, PurchaseMaster.InvoiceNo, PurchaseMaster.InvoiceDate, PurchaseMaster.SubTotal, PurchaseMaster.ValueAddTax, PurchaseMaster.Amount, PurchaseMaster.AccountPayable, PurchaseMaster.Paid, PurchaseMaster.LimitDate, PurchaseMaster.UserNo, PurchaseMaster.ModUser, PurchaseMaster.TaxType, PurchaseMaster.Notes, PurchaseMaster.VoucID, Supplier.SupplierID AS Expr1 ")
                    sbSQL.Append("FROM PurchaseMaster INNER JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    ' Unlike the cases above, AP280 always applies both date bounds, and it
                    ' ignores the ID range.
                    sbSQL.Append("WHERE PurchaseMaster.PurchaseDate>=@BegDate And PurchaseMaster.PurchaseDate<=@EndDate ")
                    If mstrSupplier <> "" Then sbSQL.Append("And SupplierAttribName LIKE @SupplierName ")
                    sbSQL.Append("ORDER BY PurchaseMaster.SupplierID ")
            End Select

            ' Every case shares this adapter setup. AddSelectCommand_parm adds all parameters
            ' whether or not the chosen SQL uses them.
            sdaPA = New SqlDataAdapter(sbSQL.ToString(), strConnectionString)
            '加入Parameter
            AddSelectCommand_parm(sdaPA.SelectCommand)
            sdaPA.Fill(ds, dstName)

        Catch ex As Exception
            Throw
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Builds a per-supplier payables summary in the AP230 table: opening balance before the begin
    ''' date, purchases and payments within the range, and the closing balance.
    ''' </summary>
    Public Function CreateDsAP230() As DataSet
        Dim sDate As Date   'Start  date
        Dim eDate As Date   'Ending date
        Dim row As DataRow
        Dim tab As DataTable
        Dim view As DataView
        Dim ds As dsAP230
        Dim dr As SqlDataReader
        Dim i As Integer
        Dim strSQL As String
        ds = New dsAP230
        ' Reads every purchase up to the end date. The loop below sorts earlier rows into the
        ' opening balance, so the query itself has no lower bound.
        strSQL = "SELECT PurchaseMaster.PurchaseDate, PurchaseMaster.SupplierID, " _
                + "Supplier.SupplierAttribName, PurchaseMaster.AccountPayable " _
                + "FROM PurchaseMaster INNER JOIN Supplier " _
                + "ON PurchaseMaster.SupplierID = Supplier.SupplierID " _
                + "WHERE (PurchaseMaster.PurchaseDate <= @sDate) "
        If mstrSupplier <> "" Then strSQL += "And Supplier.SupplierAttribName LIKE @SupplierName "
        cmdSQL1.CommandText = strSQL
        cmdSQL1.Connection = cnKS
        ' The class-level commands are cleared of their parameters first, so the same instance
        ' can run this report again.
        cmdSQL1.Parameters.Clear()
        cmdSQL1.Parameters.Add(New SqlParameter("@sDate", SqlDbType.DateTime, 8, "PurchaseDate"))
        ' Bound to mstrSupplier unchanged, without % wildcards, so this LIKE matches the whole
        ' name unless the caller supplies wildcards. The source column argument only matters for
        ' adapter updates, not for ExecuteReader.
        cmdSQL1.Parameters.Add(New SqlParameter("@SupplierName", SqlDbType.NVarChar, 20, "SupplierAttribName"))

        strSQL = "SELECT AccountPayableMaster.PayDate, AccountPayableMaster.SupplierID, " _
                + "Supplier.SupplierAttribName, AccountPayableMaster.TotalBalance " _
                + "FROM AccountPayableMaster INNER JOIN Supplier " _
                + "ON AccountPayableMaster.SupplierID = Supplier.SupplierID " _
                + "WHERE (AccountPayableMaster.PayDate <= @sDate) "
        If mstrSupplier <> "" Then strSQL += "And Supplier.SupplierAttribName LIKE @SupplierName "
        cmdSQL2.CommandText = strSQL
        cmdSQL2.Connection = cnKS
        cmdSQL2.Parameters.Clear()
        cmdSQL2.Parameters.Add(New SqlParameter("@sDate", SqlDbType.DateTime, 8, "PayDate"))
        cmdSQL2.Parameters.Add(New SqlParameter("@SupplierName", SqlDbType.NVarChar, 20, "SupplierAttribName"))

        cnKS.ConnectionString = strConnectionString

        tab = New DataTable
        tab = ds.Tables("AP230")
        view = tab.DefaultView
        ' Sorting the view on SupplierID is what lets Find locate a supplier's row by key.
        view.Sort = "SupplierID"

        ' The string bounds are converted to Date here, so an unparsable value throws before any
        ' query runs.
        sDate = mstrBegDate
        eDate = mstrEndDate
        cmdSQL1.Parameters("@sDate").Value = eDate
        cmdSQL1.Parameters("@SupplierName").Value = mstrSupplier
        Try
            cnKS.Open()
            ' CloseConnection makes dr.Close also close cnKS, which is why cnKS is opened again
            ' before the second reader.
            dr = cmdSQL1.ExecuteReader(CommandBehavior.CloseConnection)
            Do While dr.Read()
                ' Find returns the row's index in the sorted view, or -1. A supplier seen for the
                ' first time gets a zeroed row.
                i = view.Find(dr.GetString(1))
                If i = -1 Then
                    row = tab.NewRow
                    row("SupplierID") = dr.GetString(1)
                    row("SupplierAttribName") = dr.GetString(2)
                    row("APBeginning") = 0
                    row("APPeriod") = 0
                    row("APPay") = 0
                    row("APBalance") = 0
                    tab.Rows.Add(row)
                End If
                ' Looked up again because adding a row can shift positions in the sorted view.
                i = view.Find(dr.GetString(1))
                If i <> -1 Then
                    view(i).BeginEdit()
                    ' Purchases dated before the begin date add to the opening balance. The rest,
                    ' up to the end date, add to APPeriod.
                    If dr.GetDateTime(0) < sDate Then
                        view(i)("APBeginning") = CDec(view(i)("APBeginning")) + dr.GetDecimal(3)
                    Else
                        view(i)("APPeriod") = CDec(view(i)("APPeriod")) + dr.GetDecimal(3)
                    End If
                    view(i).EndEdit()
                End If
            Loop
            dr.Close()

            cmdSQL2.Parameters("@sDate").Value = eDate
            cmdSQL2.Parameters("@SupplierName").Value = mstrSupplier
            cnKS.Open()
            dr = cmdSQL2.ExecuteReader(CommandBehavior.CloseConnection)
            Do While dr.Read()
                i = view.Find(dr.GetString(1))
                If i = -1 Then
                    row = tab.NewRow
                    row("SupplierID") = dr.GetString(1)
                    row("SupplierAttribName") = dr.GetString(2)
                    row("APBeginning") = 0
                    row("APPeriod") = 0
                    row("APPay") = 0
                    row("APBalance") = 0
                    tab.Rows.Add(row)
                End If
                i = view.Find(dr.GetString(1))
                If i <> -1 Then
                    view(i).BeginEdit()
                    ' Payments before the begin date reduce the opening balance, and later ones up
                    ' to the end date add to APPay. A supplier with only payments still gets a row
                    ' from the lookup above.
                    If dr.GetDateTime(0) < sDate Then
                        view(i)("APBeginning") = CDec(view(i)("APBeginning")) - dr.GetDecimal(3)
                    Else
                        view(i)("APPay") = CDec(view(i)("APPay")) + dr.GetDecimal(3)
                    End If
                    view(i).EndEdit()
                End If
            Loop
            dr.Close()
        Finally
            cnKS.Close()
        End Try

        ' For example, purchases of 100 before and 50 within the range, with payments of 30 before
        ' and 20 within, give APBeginning 70, APPeriod 50, APPay 20 and APBalance 70 + 50 - 20 =
        ' 100.
        For Each row In tab.Rows
            row.BeginEdit()
            row("APBalance") = CDec(row("APBeginning")) + CDec(row("APPeriod")) - CDec(row("APPay"))
            row.EndEdit()
        Next
        Return ds
    End Function

    ''' <summary>
    ''' Adds opening balances to the AP280 detail: each supplier's outstanding amount on purchases
    ''' dated before the begin date.
    ''' </summary>
    Public Function CreateDsAP280() As DataSet
        Dim ds As New DataSet
        ' Detail rows for the range come from CreateDataSet, so its date and supplier filters
        ' apply to them.
        ds = CreateDataSet("AP280")
        Dim tab As DataTable
        tab = ds.Tables("AP280")

        Dim view As DataView
        view = tab.DefaultView
        view.Sort = "SupplierID"

        Dim cn As New SqlConnection(strConnectionString)
        cn.Open()

        '取待付帳款 (需要前面的資料)
        Dim dr As SqlDataReader
        Dim strSQL As String
        Dim cmd As SqlCommand

        strSQL = ""
        strSQL += "SELECT DISTINCT PurchaseMaster.SupplierID, SupplierAttribName,"
        ' Sums AccountPayable minus Paid per supplier over earlier purchases with a non-zero
        ' balance. For example, two older purchases owing 300 and 200 give an opening balance of
        ' 500.
        strSQL += "Sum (AccountPayable - Paid) AS APBegging "
        strSQL += "FROM PurchaseMaster LEFT JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID "
        strSQL += "WHERE (AccountPayable - Paid) <> 0 "
        strSQL += "And PurchaseMaster.PurchaseDate<@BegDate "
        If mstrSupplier <> "" Then strSQL += "And SupplierAttribName LIKE @SupplierName "
        strSQL += "GROUP  BY PurchaseMaster.SupplierID,SupplierAttribName"

        cmd = New SqlCommand(strSQL, cn)
        cmd.Parameters.Add("@BegDate", SqlDbType.DateTime, 10)
        ' As in CreateDsAP230, the supplier name is bound without % wildcards, unlike in the
        ' detail query.
        cmd.Parameters.Add("@SupplierName", SqlDbType.NVarChar, 10)
        cmd.Parameters("@BegDate").Value = mstrBegDate
        cmd.Parameters("@SupplierName").Value = mstrSupplier

        Dim i As Integer
        Dim row As DataRow
        Try
            ' CloseConnection together with the Finally block closes cn on both the success and
            ' the failure path.
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            Do While dr.Read()
                ' Rows with a NULL SupplierID from the LEFT JOIN are skipped.
                If Not IsDBNull(dr.Item(0)) Then
                    i = view.Find(dr.GetString(0))
                    ' A supplier with an opening balance but no purchases in range gets a summary
                    ' row with zero amounts and PurchaseProperty "1".
                    If i = -1 Then
                        row = tab.NewRow()
                        row("SupplierID") = dr.GetString(0)
                        row("SupplierAttribName") = dr.GetString(1)
                        row("PurchaseProperty") = "1"
                        row("APBegging") = dr.GetDecimal(2)
                        row("SubTotal") = 0
                        row("Amount") = 0
                        row("ValueAddTax") = 0
                        row("AccountPayable") = 0
                        row("Paid") = 0
                        tab.Rows.Add(row)
                    Else
                        ' Otherwise the balance goes onto the single row Find returns. The
                        ' supplier's other detail rows keep the placeholder 0.
                        row = view(i).Row
                        row.BeginEdit()
                        row("APBegging") = dr.GetDecimal(2)
                        row.EndEdit()
                    End If
                End If
            Loop
            dr.Close()
        Finally
            cn.Close()
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' The supplier value is wrapped for a contains match, so "Lin" becomes "%Lin%". A size of 22
    ''' leaves room for a 20-character name plus both wildcards.
    ''' </summary>
    Private Sub AddSelectCommand_parm(ByVal cmd As SqlCommand)
        With cmd
            .Parameters.Add("@BegID", SqlDbType.VarChar, 10)
            .Parameters.Add("@EndID", SqlDbType.VarChar, 10)
            .Parameters.Add("@BegDate", SqlDbType.DateTime, 8)
            .Parameters.Add("@EndDate", SqlDbType.DateTime, 8)
            .Parameters.Add("@SupplierName", SqlDbType.NVarChar, 22)
            .Parameters("@BegID").Value = mstrBegID
            .Parameters("@EndID").Value = mstrEndID
            .Parameters("@BegDate").Value = mstrBegDate
            .Parameters("@EndDate").Value = mstrEndDate
            .Parameters("@SupplierName").Value = "%" + mstrSupplier + "%"
        End With
    End Sub
    ''' <summary>
    ''' Failures from Open or the query are swallowed and leave the result Nothing, as does a
    ''' NULL result that CStr cannot convert.
    ''' </summary>
    Private Function RunStoreProcedure(ByVal strMinMax As String) As String
        Dim myCommand As New SqlCommand
        Dim myConnection As New SqlConnection(Me.ConnectionString)
        With myCommand
            .Connection = myConnection
            .CommandText = "sp_GetPayDate"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@MinMax", SqlDbType.NVarChar, 10))
            .Parameters("@MinMax").Value = strMinMax
            Try
                myConnection.Open()
                RunStoreProcedure = CStr(.ExecuteScalar())
            Catch ex As Exception
            End Try
        End With
        myConnection.Close()
    End Function

    ''' <summary>
    ''' Follows the same pattern as RunStoreProcedure, against sp_GetPurchaseDate. It gives the
    ''' purchase-date properties the earliest or latest purchase date.
    ''' </summary>
    Private Function RunStoreProcedure2(ByVal strMinMax As String) As String
        Dim myCommand As New SqlCommand
        Dim myConnection As New SqlConnection(Me.ConnectionString)
        With myCommand
            .Connection = myConnection
            .CommandText = "sp_GetPurchaseDate"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@MinMax", SqlDbType.NVarChar, 10))
            .Parameters("@MinMax").Value = strMinMax
            Try
                myConnection.Open()
                RunStoreProcedure2 = CStr(.ExecuteScalar())
            Catch ex As Exception
            End Try
        End With
        myConnection.Close()
    End Function

End Class
