Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Year-end close (CS300). Removes the purchases, stock-count slips and sales dated up to EndDate
''' together with the payments and receipts settling them, and carries their stock forward as one
''' stock-count slip dated EndDate, so that the book stock stays as it was. AccountType chooses
''' which documents stay: 1 those with an open payable or receivable, 2 sales with an open
''' receivable, 3 purchases with an open payable, 4 none.
''' </summary>
Public Class CSAccounting
    Inherits DataObject
    ''' <summary>
    ''' The defaults are the monthly cost and account type 1. EndDate starts empty, so CreateDataset
    ''' refuses to run until it is set.
    ''' </summary>
    Private mstrAvgCostType As String = "0"
    Private mintAccountType As Integer = 1
    Private mstrEndDate As String = ""

    ''' <summary>"0" monthly weighted (MAvgCost), "1" yearly weighted (YAvgCost).</summary>
    Public WriteOnly Property AvgCostType() As String
        Set(ByVal Value As String)
            mstrAvgCostType = Value
        End Set
    End Property

    Public WriteOnly Property AccountType() As Integer
        Set(ByVal Value As Integer)
            mintAccountType = Value
        End Set
    End Property

    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            mstrEndDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the close; "" on success, else the error text. The carried stock is valued at the
    ''' average cost of the sales of the last month (monthly) or year (yearly) before EndDate, or
    ''' at the average purchase price when none were costed.
    ''' </summary>
    Public Function CreateDataset() As String
        ' A missing or invalid EndDate returns a message before the database is touched.
        If Not IsDate(mstrEndDate) Then Return "截止日期錯誤!!"
        Dim dtEnd As Date = CDate(mstrEndDate)
        Dim strEnd As String = Format(dtEnd, "yyyy/MM/dd")
        ' The yearly cost runs from the first day of EndDate's year, and the monthly cost from the
        ' first day of its month. Both end at EndDate.
        Dim strBeg As String = IIf(mstrAvgCostType = "1", Format(dtEnd, "yyyy/01/01"), Format(dtEnd, "yyyy/MM/01")).ToString
        ' The column name is put into the SQL text itself, and it can only be one of the two fixed
        ' names.
        Dim strCostColumn As String = IIf(mstrAvgCostType = "1", "YAvgCost", "MAvgCost").ToString
        ' Types 1 and 3 close only purchases that are fully paid (AccountPayable = Paid), so open
        ' ones stay. Types 2 and 4 close every purchase up to EndDate. strDCond works the same way
        ' for receipts on sales.
        Dim strPCond As String = IIf(mintAccountType = 1 Or mintAccountType = 3, "And PurchaseMaster.AccountPayable = PurchaseMaster.Paid ", "").ToString
        Dim strDCond As String = IIf(mintAccountType = 1 Or mintAccountType = 2, "And DeliveryMaster.AccountReceivable = DeliveryMaster.Received ", "").ToString
        Dim cnn As New SqlConnection(ConnectionString)
        Try
            ' The carried stock is computed from exactly the documents about to be removed, using
            ' the same conditions. It has to be read before the deletes below run.
            Dim tblStock As DataTable = Product.StockTable(ConnectionString, strEnd, "", Chr(255), strPCond, strDCond)
            Dim tblCost As New DataTable
            ' The sales quantity and cost per product over the costing period are also read before
            ' any deletion, because sales in that period may be removed too.
            Dim sda As New SqlDataAdapter("SELECT DeliveryDetail.ProductID, SUM(DeliveryDetail.SalesQuantity) AS QTY, SUM(DeliveryDetail." & strCostColumn & ") AS COST " & _
                "FROM DeliveryDetail INNER JOIN DeliveryMaster ON DeliveryDetail.DeliveryID = DeliveryMaster.DeliveryID " & _
                "WHERE DeliveryMaster.DeliveryProperty = '1' And DeliveryMaster.DeliveryDate>=@BegDate And DeliveryMaster.DeliveryDate<=@EndDate GROUP BY DeliveryDetail.ProductID", ConnectionString)
            sda.SelectCommand.Parameters.Add("@BegDate", SqlDbType.DateTime).Value = strBeg
            sda.SelectCommand.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = strEnd
            sda.Fill(tblCost)
            ' With ProductID as the key, Rows.Find can look up each stock row's cost.
            tblCost.PrimaryKey = New DataColumn() {tblCost.Columns("ProductID")}

            cnn.Open()
            ' The order matters. Settlement lines go before the documents they refer to, while
            ' those documents can still be found by the subselect. Payment and receipt headers go
            ' only after their lines, because the NOT IN test looks at the lines that remain.
            For Each strSQL As String In New String() { _
                "DELETE FROM AccountPayableDetail WHERE PurchaseID IN (SELECT PurchaseID FROM PurchaseMaster WHERE PurchaseMaster.PurchaseDate<=@EndDate " & strPCond & ")", _
                "DELETE FROM AccountPayableMaster WHERE PayDate<=@EndDate And PaymentID NOT IN (SELECT PaymentID FROM AccountPayableDetail)", _
                "DELETE FROM PurchaseDetail WHERE PurchaseID IN (SELECT PurchaseID FROM PurchaseMaster WHERE PurchaseMaster.PurchaseDate<=@EndDate " & strPCond & ")", _
                "DELETE FROM PurchaseMaster WHERE PurchaseMaster.PurchaseDate<=@EndDate " & strPCond, _
                "DELETE FROM AccountReceivableDetail WHERE DeliveryID IN (SELECT DeliveryID FROM DeliveryMaster WHERE DeliveryMaster.DeliveryDate<=@EndDate " & strDCond & ")", _
                "DELETE FROM AccountReceivableMaster WHERE ReceiveDate<=@EndDate And ReceiveID NOT IN (SELECT ReceiveID FROM AccountReceivableDetail)", _
                "DELETE FROM DeliveryDetail WHERE DeliveryID IN (SELECT DeliveryID FROM DeliveryMaster WHERE DeliveryMaster.DeliveryDate<=@EndDate " & strDCond & ")", _
                "DELETE FROM DeliveryMaster WHERE DeliveryMaster.DeliveryDate<=@EndDate " & strDCond}
                Dim cmdDelete As New SqlCommand(strSQL, cnn)
                cmdDelete.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = strEnd
                cmdDelete.ExecuteNonQuery()
            Next

            ' One slip number is used for all of the carried-forward stock, dated EndDate.
            Dim strID As String = New PurchaseOrder().AddPurchaseID(strEnd)
            Dim strUser As String = SecUser.GetUserName
            Dim cmd As New SqlCommand("INSERT INTO PurchaseDetail(PurchaseID, SEQ, ProductID, PurchaseQuantity, PurchaseUnitPrice, DiscountRate, PurchaseAmount, Notes, UserNo, ModUser) " & _
                "VALUES (@PurchaseID, @SEQ, @ProductID, @PurchaseQuantity, @PurchaseUnitPrice, 10, @PurchaseAmount, '', @UserNo, @UserNo)", cnn)
            cmd.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = strID
            cmd.Parameters.Add("@SEQ", SqlDbType.Int)
            cmd.Parameters.Add("@PurchaseQuantity", SqlDbType.Decimal)
            cmd.Parameters.Add("@PurchaseUnitPrice", SqlDbType.Decimal)
            cmd.Parameters.Add("@PurchaseAmount", SqlDbType.Decimal)
            cmd.Parameters.Add("@UserNo", SqlDbType.VarChar, 10).Value = strUser
            cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20)
            Dim intSEQ As Integer = 0, decTotal As Decimal = 0
            ' The header is inserted with zero totals and corrected after the lines are written.
            Dim cmdMaster As New SqlCommand("INSERT INTO PurchaseMaster(PurchaseID, PurchaseDate, PurchaseProperty, SubTotal, ValueAddTax, Amount, AccountPayable, Paid, UserNo, ModUser, TaxType, Notes) " & _
                "VALUES (@PurchaseID, @PurchaseDate, '4', 0, 0, 0, 0, 0, @UserNo, @UserNo, '1', @Notes)", cnn)
            cmdMaster.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = strID
            cmdMaster.Parameters.Add("@PurchaseDate", SqlDbType.DateTime).Value = strEnd
            cmdMaster.Parameters.Add("@UserNo", SqlDbType.VarChar, 10).Value = strUser
            cmdMaster.Parameters.Add("@Notes", SqlDbType.NVarChar, 50).Value = "年底結轉 " & strEnd

            For Each dr As DataRow In tblStock.Rows
                ' Zero quantities are skipped. Non-zero ones, including negative ones, are carried
                ' forward.
                If CDec(dr("QTY")) = 0 Then Continue For
                ' The header is written when the first line is, so no empty slip is created when
                ' every quantity is zero.
                If intSEQ = 0 Then cmdMaster.ExecuteNonQuery()
                ' The average purchase price is the default. It is replaced by the average sales
                ' cost when the product had sales with a positive quantity and cost: COST 500 /
                ' QTY 20 = 25.00, so a stock of 12 is carried at 300.
                Dim decPrice As Decimal = AdjustOrder.UnitCost(dr)
                Dim drCost As DataRow = tblCost.Rows.Find(dr("ProductID"))
                If Not drCost Is Nothing AndAlso Not IsDBNull(drCost("COST")) AndAlso CDec(drCost("QTY")) > 0 AndAlso CDec(drCost("COST")) > 0 Then
                    decPrice = Math.Round(CDec(drCost("COST")) / CDec(drCost("QTY")), 2)
                End If
                intSEQ += 1
                cmd.Parameters("@SEQ").Value = intSEQ
                cmd.Parameters("@PurchaseQuantity").Value = dr("QTY")
                cmd.Parameters("@PurchaseUnitPrice").Value = decPrice
                cmd.Parameters("@PurchaseAmount").Value = Math.Round(CDec(dr("QTY")) * decPrice, 0)
                cmd.Parameters("@ProductID").Value = dr("ProductID")
                cmd.ExecuteNonQuery()
                ' The total adds up the same rounded amounts as the lines, so the header matches
                ' them.
                decTotal += Math.Round(CDec(dr("QTY")) * decPrice, 0)
            Next
            ' The totals are written only when a header was actually inserted.
            If intSEQ > 0 Then
                cmdMaster = New SqlCommand("UPDATE PurchaseMaster SET SubTotal = @Total, Amount = @Total WHERE PurchaseID = @PurchaseID", cnn)
                cmdMaster.Parameters.Add("@Total", SqlDbType.Decimal).Value = decTotal
                cmdMaster.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = strID
                cmdMaster.ExecuteNonQuery()
            End If
        Catch ex As Exception
            ' Any failure returns its message instead of "".
            Return ex.Message
        Finally
            cnn.Close()
        End Try
        Return ""
    End Function
End Class
