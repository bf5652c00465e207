' Builds report DataSets for inventory adjustments and for purchase records of one property type,
' filtered by values the caller sets through properties before calling CreateDataSet. The ID and
' date setters fill private fields. When a date setter gets a non-date, it falls back to the
' earliest or latest date from a stored procedure, and to a fixed date if that also fails.
' CreateDataSet picks the SQL by report name, binds the stored fields as parameters (inline for
' AD102, through AddSelectCommand_parm for AD210) and fills one named table with a new
' SqlDataAdapter. Properties must be set first, because their values are read when the adapter is
' built.
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports SBPDAL

Public Class ADReport
    Inherits DataObject
    ''' <summary>
    ''' Lower bound of the inclusive ID range used by AD210. An empty string sorts before any ID, so
    ''' by default there is no lower limit.
    ''' </summary>
    Private mstrBegID As String = ""
    ''' <summary>
    ''' Upper ID bound, Chr(255) by default. EndID keeps this suffix, so where the collation sorts
    ''' Chr(255) after ordinary characters, an ID such as P001A still falls under an EndID of P001.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    ''' <summary>
    ''' Date bounds for AD210 are stored as strings and bound to DateTime parameters. Both defaults
    ''' are non-empty, so both date filters apply unless a caller changes them.
    ''' </summary>
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "2070/12/31"
    Private mstrAvgCost As String = "MAvgCost"
    ''' <summary>
    ''' Selects the single adjustment that AD102 returns. It is empty until AdjustNo is set.
    ''' </summary>
    Private mstrAdjustNo As String = ""
    ''' <summary>
    ''' Replaced by a new adapter on each CreateDataSet call for a known report, so it holds only
    ''' the latest one.
    ''' </summary>
    Private sdaAdjust As New SqlDataAdapter

    Public WriteOnly Property AdjustNo() As String
        Set(ByVal Value As String)
            mstrAdjustNo = Value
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

    Public Property BegDate() As String
        Get
            BegDate = mstrBegDate
        End Get
        Set(ByVal Value As String)
            ' IIf evaluates both arguments, so the Min query runs on every set, even when Value is
            ' already a date. A non-date Value takes the earliest date the procedure returns.
            mstrBegDate = IIf(IsDate(Value), Value, RunStoreProcedure("Min")).ToString()
            ' When the procedure fails or returns nothing usable, this fixed floor keeps the bound
            ' a valid date.
            If Not IsDate(mstrBegDate) Then mstrBegDate = "1911/01/01"
            mstrBegDate = Format(mstrBegDate, "Short Date")
        End Set
    End Property

    Public Property EndDate() As String
        Get
            EndDate = mstrEndDate
        End Get
        Set(ByVal Value As String)
            ' Same as BegDate but uses the Max query. The fallback below is 9999/12/31, not the
            ' 2070/12/31 field default.
            mstrEndDate = IIf(IsDate(Value), Value, RunStoreProcedure("Max")).ToString()
            If Not IsDate(mstrEndDate) Then mstrEndDate = "9999/12/31"
            mstrEndDate = Format(mstrEndDate, "Short Date")
        End Set
    End Property

    ''' <summary>
    ''' Failures from Open or the query leave the result empty.
    ''' </summary>
    Private Function RunStoreProcedure(ByVal strMinMax As String) As String
        Dim myCommand As New SqlCommand
        Dim myConnection As New SqlConnection(Me.ConnectionString)

        With myCommand
            .Connection = myConnection
            .CommandText = "sp_GetPurchaseAdjustDate"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@MinMax", SqlDbType.NVarChar, 10))
            .Parameters("@MinMax").Value = strMinMax
            RunStoreProcedure = ""
            Try
                myConnection.Open()
                ' Convert.ToString turns a NULL scalar into an empty string, which IsDate rejects
                ' in the calling setter.
                RunStoreProcedure = Convert.ToString(.ExecuteScalar())
            Catch ex As Exception
            End Try
        End With
        ' Also reached after the swallowed exception, so the connection is closed on every path.
        myConnection.Close()
    End Function

    Public Function CreateDataSet(ByVal strReportName As String) As DataSet
        Dim ds As New DataSet
        Dim strConnectionString As String
        strConnectionString = Me.ConnectionString

        Dim sbSQL As New StringBuilder
        Dim dstName As String

        ' SQL errors and other exceptions reach the caller. An unknown report name returns
        ' an empty DataSet.
        Try
            sbSQL.Remove(0, sbSQL.Length)
            ' Each known name fills exactly one table into ds, under the name held in dstName.
            Select Case strReportName
                Case "AD102"
                    dstName = "AdjustMaster"
                    sbSQL.Append("Select AdjustMaster.AdjustDate,AdjustDetail.AdjustNo,AdjustDetail.ProductID,FinalQTY,FinalCost,AdjustQTY,AdjustCost,AdjustDetail.Notes,ProductName ")
                    sbSQL.Append("FROM AdjustDetail INNER JOIN AdjustMaster ON AdjustDetail.AdjustNo = AdjustMaster.AdjustNo ")
                    sbSQL.Append("INNER JOIN Product ON AdjustDetail.ProductID =  Product.ProductID ")
                    ' AD102 filters only by mstrAdjustNo. The ID and date fields play no part.
                    sbSQL.Append("WHERE AdjustDetail.AdjustNo=@AdjustNo ")

                    sdaAdjust = New SqlDataAdapter(sbSQL.ToString(), Me.ConnectionString)
                    sdaAdjust.SelectCommand.Parameters.Add("@AdjustNo", SqlDbType.VarChar, 10)
                    sdaAdjust.SelectCommand.Parameters("@AdjustNo").Value = mstrAdjustNo
                    sdaAdjust.Fill(ds, dstName)

                Case "AD210"
                    dstName = "PurchaseMaster"
                    sbSQL.Append("SELECT Product.ProductName, PurchaseMaster.PurchaseID, PurchaseMaster.PurchaseDate, PurchaseMaster.SupplierID, PurchaseMaster.PurchaseProperty, PurchaseMaster.EmployeeID, PurchaseMaster.InvoiceNo, PurchaseMaster.InvoiceDate, PurchaseMaster.SubTotal, PurchaseMaster.ValueAddTax, PurchaseMaster.Amount, PurchaseMaster.AccountPayable, PurchaseMaster.Paid, PurchaseMaster.LimitDate, PurchaseMaster.UserNo, PurchaseMaster.ModUser, PurchaseMaster.TaxType, PurchaseMaster.Notes, PurchaseMaster.VoucID, PurchaseDetail.SEQ, PurchaseDetail.ProductID, PurchaseDetail.PurchaseQuantity, PurchaseDetail.Unit, PurchaseDetail.PurchaseUnitPrice, PurchaseDetail.PurchaseAmount,")
                    sbSQL.Append("Supplier.SupplierAttribName,PurchaseDetail.DiscountRate FROM PurchaseMaster ")
                    sbSQL.Append("INNER JOIN PurchaseDetail ON PurchaseMaster.PurchaseID = PurchaseDetail.PurchaseID ")
                    sbSQL.Append("INNER JOIN Product ON PurchaseDetail.ProductID = Product.ProductID ")
                    sbSQL.Append("LEFT OUTER JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    sbSQL.Append("WHERE PurchaseMaster.PurchaseID>=@BegPurchaseID  And PurchaseMaster.PurchaseID<=@EndPurchaseID ")
                    ' AD210 keeps only purchases whose PurchaseProperty is '4' and whose ID lies
                    ' within the inclusive range.
                    sbSQL.Append("And PurchaseMaster.PurchaseProperty='4' ")
                    ' Date clauses are appended only for non-empty bounds. Each appended clause
                    ' relies on a parameter that AddSelectCommand_parm adds.
                    If mstrBegDate <> "" Then
                        sbSQL.Append("And PurchaseDate>=@BegPurchaseDate ")
                    End If
                    If mstrEndDate <> "" Then
                        sbSQL.Append("And PurchaseDate<=@EndPurchaseDate ")
                    End If

                    sdaAdjust = New SqlDataAdapter(sbSQL.ToString(), strConnectionString)
                    '加入Parameter
                    AddSelectCommand_parm(sdaAdjust.SelectCommand)
                    sdaAdjust.Fill(ds, dstName)
            End Select
        Catch ex As System.Data.SqlClient.SqlException
            Throw
        End Try

        Return ds
    End Function

    Private Sub AddSelectCommand_parm(ByVal cmd As SqlCommand)
        With cmd
            .Parameters.Add("@BegPurchaseID", SqlDbType.NVarChar, 10)
            .Parameters.Add("@EndPurchaseID", SqlDbType.NVarChar, 10)
            ' The DateTime parameters receive the stored date strings, which are converted to
            ' DateTime when the command runs.
            .Parameters.Add("@BegPurchaseDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@EndPurchaseDate", SqlDbType.DateTime, 10)
            .Parameters("@BegPurchaseID").Value = mstrBegID
            .Parameters("@EndPurchaseID").Value = mstrEndID
            .Parameters("@BegPurchaseDate").Value = mstrBegDate
            .Parameters("@EndPurchaseDate").Value = mstrEndDate
            ' @AdjustNo is added as well, although the AD210 text does not reference it.
            .Parameters.Add("@AdjustNo", SqlDbType.VarChar, 10)
            .Parameters("@AdjustNo").Value = mstrAdjustNo
        End With
    End Sub
End Class
