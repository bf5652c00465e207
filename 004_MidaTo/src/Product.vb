Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Data access for the Product table. CreateDataSet builds the commands the updates use.
''' StockTable works out book stock from the documents for UpdateLastQTY, AdjustOrder and
''' CSAccounting.
''' </summary>
Public Class Product
    Inherits DALBase
    ''' <summary>
    ''' CreateDataSet creates this adapter and sets its write commands. UpdateDataSet calls
    ''' CreateDataSet first when the adapter is Nothing.
    ''' </summary>
    Private sdaProduct As SqlDataAdapter
    Private mstrBegID As String = ""
    ''' <summary>
    ''' With mstrBegID empty, this range takes in every ProductID until the properties narrow it.
    ''' </summary>
    Private mstrEndID As String = Chr(255)
    Private mstrProductName As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) stretches the bound to codes that start with the given text, in a collation
            ' that sorts it last. A 20-character code plus this character fits the size 21 of
            ' @EndID.
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public WriteOnly Property ProductName() As String
        Set(ByVal Value As String)
            mstrProductName = Value
        End Set
    End Property

    ''' <summary>
    ''' Product rows are filled under the ID range and optional name filter, then the write commands
    ''' are built. Only a SqlException from Fill is caught, and the commands are built even after
    ''' one.
    ''' </summary>
    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As New DataSet, sb As New StringBuilder
        sb.Append("SELECT ProductID, ProductName, Unit, Price, Quantity, SafeStock, CONVERT(varchar,LastPurchaseDate,111) AS LastPurchaseDate, ")
        sb.Append("CONVERT(varchar,LastDeliveryDate,111) AS LastDeliveryDate, Notes, HProductID, HItemSpec FROM Product WHERE ProductID>=@BegID And ProductID<=@EndID ")
        If mstrProductName <> "" Then sb.Append("And ProductName LIKE @ProductName ")
        sb.Append("ORDER BY ProductID")
        sdaProduct = New SqlDataAdapter(sb.ToString, ConnectionString)
        With sdaProduct.SelectCommand.Parameters
            .Add("@BegID", SqlDbType.VarChar, 21).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 21).Value = mstrEndID
            ' This parameter is added even when the LIKE clause is absent. The two % signs take a
            ' 60-character name to 62.
            .Add("@ProductName", SqlDbType.NVarChar, 62).Value = "%" & mstrProductName & "%"
        End With
        Try
            sdaProduct.Fill(ds, "Product")
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        End Try

        ' The last purchase and delivery dates are shown only; the documents set them.
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand
        ' The three commands share this connection, and the adapter opens and closes it around
        ' each Update.
        cmd = New SqlCommand("INSERT INTO Product(ProductID, ProductName, Unit, Price, Quantity, SafeStock, Notes, HProductID, HItemSpec) VALUES (@ProductID, @ProductName, @Unit, @Price, @Quantity, @SafeStock, @Notes, @HProductID, @HItemSpec)", cnn)
        AddParameters(cmd)
        sdaProduct.InsertCommand = cmd
        cmd = New SqlCommand("UPDATE Product SET ProductID = @ProductID, ProductName = @ProductName, Unit = @Unit, Price = @Price, Quantity = @Quantity, SafeStock = @SafeStock, Notes = @Notes, HProductID = @HProductID, HItemSpec = @HItemSpec WHERE ProductID = @oldProductID", cnn)
        AddParameters(cmd)
        ' The original code in the WHERE lets an edit change ProductID itself.
        cmd.Parameters.Add("@oldProductID", SqlDbType.VarChar, 20, "ProductID").SourceVersion = DataRowVersion.Original
        sdaProduct.UpdateCommand = cmd
        cmd = New SqlCommand("DELETE FROM Product WHERE ProductID = @ProductID", cnn)
        cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20, "ProductID")
        sdaProduct.DeleteCommand = cmd
        Return ds
    End Function

    Private Sub AddParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@ProductID", SqlDbType.VarChar, 20, "ProductID")
            .Add("@ProductName", SqlDbType.NVarChar, 60, "ProductName")
            .Add("@Unit", SqlDbType.NVarChar, 6, "Unit")
            .Add("@Price", SqlDbType.Decimal, 9, "Price")
            .Add("@Quantity", SqlDbType.Decimal, 9, "Quantity")
            .Add("@SafeStock", SqlDbType.Decimal, 9, "SafeStock")
            .Add("@Notes", SqlDbType.NVarChar, 50, "Notes")
            .Add("@HProductID", SqlDbType.VarChar, 50, "HProductID")
            .Add("@HItemSpec", SqlDbType.NVarChar, 100, "HItemSpec")
        End With
    End Sub

    ''' <summary>
    ''' {new ProductID, name, unit}: the next code after the highest one starting with the prefix,
    ''' else "0001" (no prefix) or the prefix padded to 8; the name and unit are always the new
    ''' row's own (none, 個), never another product's.
    ''' </summary>
    Public Function AddProductID(ByVal strCriterial As String) As String()
        ' Index 0 is the new code, index 1 the name and index 2 the unit.
        Dim u As New Utility, strResult() As String = {"", "", "個"}
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand, rdr As SqlDataReader
        Dim sb As New StringBuilder
        strCriterial = strCriterial.Trim
        ' MAX over no matching rows is NULL, and ProductID = NULL matches nothing. The reader then
        ' returns no row, and the fallback below applies.
        sb.Append("SELECT ProductID FROM Product WHERE ProductID = (SELECT MAX(ProductID) FROM Product ")
        ' The prefix length is written into the SQL text, while the prefix itself goes as a
        ' parameter. With no prefix, MAX covers the whole table.
        If strCriterial <> "" Then sb.Append("WHERE LEFT(ProductID," & strCriterial.Length.ToString & ") = @Criterial")
        sb.Append(")")
        Try
            cmd = New SqlCommand(sb.ToString, cnn)
            cmd.Parameters.Add("@Criterial", SqlDbType.VarChar, 20).Value = strCriterial
            cnn.Open()
            rdr = cmd.ExecuteReader(CommandBehavior.SingleRow)
            If rdr.Read Then
                ' The highest code is trimmed before AutoIncreseNo derives the next one from it.
                strResult(0) = u.AutoIncreseNo(rdr.GetString(0).Trim)
            End If
            rdr.Close()
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        Finally
            cnn.Close()
        End Try
        ' This is reached when no code matched or the query failed. No prefix gives "0001";
        ' otherwise FullString pads the prefix to 8.
        If strResult(0) = "" Then strResult(0) = IIf(strCriterial = "", "0001", u.FullString(strCriterial, 8)).ToString
        Return strResult
    End Function

    ''' <summary>True when the code is free.</summary>
    Public Function CheckProductID(ByVal CurrentID As String) As Boolean
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("sp_INVCheckProductID", cnn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20).Value = CurrentID
        ' Open is outside the Try, so a connection failure goes to the caller.
        cnn.Open()
        Dim iNo As Integer
        Try
            iNo = CInt(cmd.ExecuteScalar)
        Finally
            cnn.Close()
        End Try
        Return iNo = 0
    End Function

    ''' <summary>
    ''' Sets every product's Quantity to its book stock over all documents; products without
    ''' documents get 0.
    ''' </summary>
    Public Function UpdateLastQTY() As Boolean
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand
        Try
            ' The range from "" to Chr(255) covers every product code. The stock is worked out
            ' before the connection below opens.
            Dim tbl As DataTable = StockTable(ConnectionString, "9999/12/31", "", Chr(255), "", "")
            cnn.Open()
            ' StockTable returns only products that appear in some document. So every product is
            ' zeroed first, and those in the table are overwritten below.
            cmd = New SqlCommand("UPDATE Product SET Quantity = 0", cnn)
            cmd.ExecuteNonQuery()
            cmd = New SqlCommand("UPDATE Product SET Quantity = @Quantity WHERE ProductID = @ProductID", cnn)
            ' The parameters are made once, and only their values change for each row.
            cmd.Parameters.Add("@Quantity", SqlDbType.Decimal)
            cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20)
            For Each dr As DataRow In tbl.Rows
                cmd.Parameters("@Quantity").Value = dr("QTY")
                cmd.Parameters("@ProductID").Value = dr("ProductID")
                cmd.ExecuteNonQuery()
            Next
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' All three operations go to UpdateDataSet, since one adapter Update sends the table's
    ''' inserts, updates and deletes together.
    ''' </summary>
    Protected Overrides Function RunAddData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    Protected Overrides Function RunDeleteData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    Protected Overrides Function RunModifyData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    Protected Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean
        If inDS Is Nothing Then Return False
        Try
            ' The update commands exist only after CreateDataSet, so it is called when sdaProduct
            ' is Nothing.
            If sdaProduct Is Nothing Then CreateDataSet()
            sdaProduct.Update(inDS, "Product")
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
    ''' Book stock per product up to EndDate for BegID..EndID: ProductID, QTY (purchases 1 and
    ''' stock-count slips 4 add, purchase returns 2 and sales 1 take off, sales returns 2 add back),
    ''' PQTY and PAMT (net purchased quantity and amount, for an average unit cost). The two
    ''' conditions (fixed SQL text starting with "And", or "") narrow the purchase and sales
    ''' documents taken.
    ''' </summary>
    Friend Shared Function StockTable(ByVal strConnection As String, ByVal EndDate As String, ByVal BegID As String, ByVal EndID As String, ByVal strPurchaseCondition As String, ByVal strDeliveryCondition As String) As DataTable
        ' The function is Shared and takes its own connection string, so DeliveryOrder calls it
        ' without a Product instance.
        Dim sb As New StringBuilder, tbl As New DataTable("Stock")
        ' The inner union gives one row per document line, and the outer query sums them per
        ' product.
        sb.Append("SELECT s.ProductID, SUM(s.QTY) AS QTY, SUM(s.PQTY) AS PQTY, SUM(s.PAMT) AS PAMT FROM (")
        ' Worked example: buy 10 for 100 (property 1), return 2 for 20 (property 2), count 3 on a
        ' slip (property 4) and sell 4. QTY is 10-2+3-4 = 7, PQTY is 8 and PAMT is 80, an average
        ' cost of 10. Any purchase property other than '2' adds to QTY, but only '1' and '2' reach
        ' PQTY and PAMT.
        sb.Append("SELECT PurchaseDetail.ProductID, CASE WHEN PurchaseMaster.PurchaseProperty = '2' THEN -PurchaseDetail.PurchaseQuantity ELSE PurchaseDetail.PurchaseQuantity END AS QTY, ")
        sb.Append("CASE PurchaseMaster.PurchaseProperty WHEN '1' THEN PurchaseDetail.PurchaseQuantity WHEN '2' THEN -PurchaseDetail.PurchaseQuantity ELSE 0 END AS PQTY, ")
        sb.Append("CASE PurchaseMaster.PurchaseProperty WHEN '1' THEN PurchaseDetail.PurchaseAmount WHEN '2' THEN -PurchaseDetail.PurchaseAmount ELSE 0 END AS PAMT ")
        sb.Append("FROM PurchaseDetail INNER JOIN PurchaseMaster ON PurchaseDetail.PurchaseID = PurchaseMaster.PurchaseID ")
        sb.Append("WHERE PurchaseMaster.PurchaseDate<=@EndDate And PurchaseDetail.ProductID>=@BegID And PurchaseDetail.ProductID<=@EndID ")
        ' The condition is appended as raw SQL after the fixed WHERE. It can use this half's
        ' tables and the three parameters.
        sb.Append(strPurchaseCondition)
        ' UNION ALL keeps identical lines; UNION would merge them into one and undercount.
        sb.Append(" UNION ALL ")
        ' Sales returns ('2') add back, and every other delivery property subtracts.
        sb.Append("SELECT DeliveryDetail.ProductID, CASE WHEN DeliveryMaster.DeliveryProperty = '2' THEN DeliveryDetail.SalesQuantity ELSE -DeliveryDetail.SalesQuantity END AS QTY, 0 AS PQTY, 0 AS PAMT ")
        sb.Append("FROM DeliveryDetail INNER JOIN DeliveryMaster ON DeliveryDetail.DeliveryID = DeliveryMaster.DeliveryID ")
        sb.Append("WHERE DeliveryMaster.DeliveryDate<=@EndDate And DeliveryDetail.ProductID>=@BegID And DeliveryDetail.ProductID<=@EndID ")
        sb.Append(strDeliveryCondition)
        sb.Append(") s GROUP BY s.ProductID ORDER BY s.ProductID")
        Dim sda As New SqlDataAdapter(sb.ToString, strConnection)
        With sda.SelectCommand.Parameters
            ' The date text is converted to DateTime when the query runs. Callers pass a far end
            ' date to take in all documents.
            .Add("@EndDate", SqlDbType.DateTime).Value = EndDate
            ' Size 21 leaves room for a 20-character code plus Chr(255).
            .Add("@BegID", SqlDbType.VarChar, 21).Value = BegID
            .Add("@EndID", SqlDbType.VarChar, 21).Value = EndID
        End With
        sda.Fill(tbl)
        Return tbl
    End Function
End Class
