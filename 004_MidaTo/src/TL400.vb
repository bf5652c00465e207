Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Exchange with the HyperWeb e-commerce database (HyperWebString): products to HyperWeb
''' (ShiftProduct), purchases to its stock-in slips (ShiftPurchase), HyperWeb products to new
''' products "SYS..." (ShiftHyperWebItem) and HyperWeb orders to sales (ShiftOrder, keeping the
''' order number in CustomerOrderNo). Documents already carried over are skipped.
''' </summary>
Public Class TL400
    Inherits DataObject
    ''' <summary>
    ''' Connection string of the HyperWeb database; the inherited ConnectionString points at the
    ''' database of this program.
    ''' </summary>
    Private mstrHyperWeb As String = ""
    ''' <summary>
    ''' String filters start as Nothing; Bound treats Nothing, an empty string and a lone Chr(255)
    ''' as no bound.
    ''' </summary>
    Private mstrHProductBegID, mstrHItemSpec, mstrPurchaseBegID, mstrSupplierID, mstrHProductBegID2, mstrHItemSpec2, mstrOrderBegNo As String
    Private mstrHProductEndID, mstrPurchaseEndID, mstrHProductEndID2, mstrOrderEndNo As String
    ''' <summary>
    ''' Dates that are never set stay at the Date default, which the Shift methods replace with wide
    ''' bounds.
    ''' </summary>
    Private mdtPurchaseBegDate, mdtPurchaseEndDate, mdtOrderBegDate, mdtOrderEndDate As Date
    Private mobjSectionID As Object
    Private mblnIsShow As Boolean

    Public WriteOnly Property HyperWebString() As String
        Set(ByVal Value As String)
            mstrHyperWeb = Value
        End Set
    End Property

#Region "Filters ("""" = no bound)"
    Public WriteOnly Property HProductBegID() As String
        Set(ByVal Value As String)
            mstrHProductBegID = Value
        End Set
    End Property
    Public WriteOnly Property HProductEndID() As String
        Set(ByVal Value As String)
            ' End setters append Chr(255) so codes that begin with the end value still pass the <=
            ' test; an empty end leaves only Chr(255), which Bound reads as no bound.
            mstrHProductEndID = Value & Chr(255)
        End Set
    End Property
    Public WriteOnly Property HItemSpec() As String
        Set(ByVal Value As String)
            mstrHItemSpec = Value
        End Set
    End Property
    ''' <summary>The HyperWeb page (ModelList.modellistid) the products go on.</summary>
    Public WriteOnly Property SectionID() As Object
        Set(ByVal Value As Object)
            mobjSectionID = Value
        End Set
    End Property
    Public WriteOnly Property IsShow() As Boolean
        Set(ByVal Value As Boolean)
            mblnIsShow = Value
        End Set
    End Property
    Public WriteOnly Property PurchaseBegID() As String
        Set(ByVal Value As String)
            mstrPurchaseBegID = Value
        End Set
    End Property
    Public WriteOnly Property PurchaseEndID() As String
        Set(ByVal Value As String)
            mstrPurchaseEndID = Value & Chr(255)
        End Set
    End Property
    Public WriteOnly Property PurchaseBegDate() As String
        Set(ByVal Value As String)
            ' Text that is not a date becomes the wide default bound.
            mdtPurchaseBegDate = CDate(IIf(IsDate(Value), Value, "1911/1/1"))
        End Set
    End Property
    Public WriteOnly Property PurchaseEndDate() As String
        Set(ByVal Value As String)
            mdtPurchaseEndDate = CDate(IIf(IsDate(Value), Value, "9999/12/31"))
        End Set
    End Property
    Public WriteOnly Property SupplierID() As String
        Set(ByVal Value As String)
            mstrSupplierID = Value
        End Set
    End Property
    Public WriteOnly Property HProductBegID2() As String
        Set(ByVal Value As String)
            mstrHProductBegID2 = Value
        End Set
    End Property
    Public WriteOnly Property HProductEndID2() As String
        Set(ByVal Value As String)
            mstrHProductEndID2 = Value & Chr(255)
        End Set
    End Property
    Public WriteOnly Property HItemSpec2() As String
        Set(ByVal Value As String)
            mstrHItemSpec2 = Value
        End Set
    End Property
    Public WriteOnly Property OrderBegNo() As String
        Set(ByVal Value As String)
            mstrOrderBegNo = Value
        End Set
    End Property
    Public WriteOnly Property OrderEndNo() As String
        Set(ByVal Value As String)
            mstrOrderEndNo = Value & Chr(255)
        End Set
    End Property
    Public WriteOnly Property OrderBegDate() As String
        Set(ByVal Value As String)
            mdtOrderBegDate = CDate(IIf(IsDate(Value), Value, "1911/1/1"))
        End Set
    End Property
    Public WriteOnly Property OrderEndDate() As String
        Set(ByVal Value As String)
            mdtOrderEndDate = CDate(IIf(IsDate(Value), Value, "9999/12/31"))
        End Set
    End Property
#End Region

    ''' <summary>Runs a query with the values as @p0, @p1, ... into a table of the given name.</summary>
    Private Function GetTable(ByVal strConnection As String, ByVal strTable As String, ByVal strSQL As String, ByVal ParamArray Values() As Object) As DataTable
        ' The adapter opens and closes its own connection for Fill, so the helper works against
        ' either database.
        Dim tbl As New DataTable(strTable), sda As New SqlDataAdapter(strSQL, strConnection)
        For i As Integer = 0 To Values.Length - 1
            ' Parameters are positional, so Values(0) is @p0, and a query may name one twice, as
            ' in (HItemSpec=@p2 Or @p2=''); Nothing binds DBNull, and the SQL type is inferred
            ' from each value.
            sda.SelectCommand.Parameters.AddWithValue("@p" & i.ToString, IIf(Values(i) Is Nothing, DBNull.Value, Values(i)))
        Next
        sda.Fill(tbl)
        Return tbl
    End Function

    ''' <summary>
    ''' Needs an open connection and returns the number of rows affected, which ShiftProduct uses to
    ''' tell an update from a miss.
    ''' </summary>
    Private Function Exec(ByVal cnn As SqlConnection, ByVal strSQL As String, ByVal ParamArray Values() As Object) As Integer
        Dim cmd As New SqlCommand(strSQL, cnn)
        For i As Integer = 0 To Values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i.ToString, IIf(Values(i) Is Nothing, DBNull.Value, Values(i)))
        Next
        Return cmd.ExecuteNonQuery()
    End Function

    Private Function Bound(ByVal Value As String, ByVal strDefault As String) As String
        ' For example, Bound("A" & Chr(255), Chr(255)) keeps the value, while Bound(Chr(255),
        ' Chr(255)) and Bound(Nothing, "") both give the default.
        Return IIf(Value Is Nothing OrElse Value = "" OrElse Value = Chr(255), strDefault, Value).ToString
    End Function

    ''' <summary>{products written, specs added}; {0, 0} on failure.</summary>
    Public Function ShiftProduct() As Integer()
        Dim intResult() As Integer = {0, 0}
        Dim cnn As New SqlConnection(mstrHyperWeb)
        Try
            ' Only products linked to a HyperWeb code are sent; an empty spec filter passes every
            ' spec through @p2=''.
            Dim tbl As DataTable = GetTable(ConnectionString, "Product", "SELECT ProductName, Unit, Price, HProductID, HItemSpec FROM Product WHERE HProductID<>'' And HProductID>=@p0 And HProductID<=@p1 And (HItemSpec=@p2 Or @p2='') ORDER BY HProductID", _
                Bound(mstrHProductBegID, ""), Bound(mstrHProductEndID, Chr(255)), Bound(mstrHItemSpec, ""))
            cnn.Open()
            For Each dr As DataRow In tbl.Rows
                ' The spec sent is HItemSpec, or the product name when HItemSpec is NULL or empty.
                Dim strSpec As String = IIf(IsDBNull(dr("HItemSpec")) OrElse CStr(dr("HItemSpec")) = "", dr("ProductName"), dr("HItemSpec")).ToString
                ' The spec check reads through its own connection in GetTable, while writes go
                ' through cnn; a missing spec is inserted first and counted in intResult(1).
                If GetTable(mstrHyperWeb, "ItemSpec", "SELECT ItemSpec FROM ItemSpec WHERE ItemSpec=@p0", strSpec).Rows.Count = 0 Then
                    intResult(1) += Exec(cnn, "INSERT INTO ItemSpec(ItemSpec) VALUES (@p0)", strSpec)
                End If
                ' One array feeds both statements: @p0 is the code, @p5 the page and @p6 the show
                ' flag.
                Dim Values() As Object = {dr("HProductID"), dr("ProductName"), strSpec, dr("Unit"), dr("Price"), mobjSectionID, mblnIsShow}
                ' Update comes first; when it touches no row, the product is new to HyperWeb and
                ' is inserted, so a rerun overwrites the product instead of duplicating it.
                If Exec(cnn, "UPDATE Products SET ProductName=@p1, ItemSpec=@p2, Unit=@p3, Price=@p4, modellistid=@p5, IsShow=@p6 WHERE ProductID=@p0", Values) = 0 Then
                    Exec(cnn, "INSERT INTO Products(ProductID, ProductName, ItemSpec, Unit, Price, modellistid, IsShow) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", Values)
                End If
                ' Counts every product sent, whether it was updated or inserted.
                intResult(0) += 1
            Next
        Catch ex As Exception
            ' Any error returns {0, 0}; writes made before the error stay, because no transaction
            ' wraps the loop.
            Return New Integer() {0, 0}
        Finally
            cnn.Close()
        End Try
        Return intResult
    End Function

    ''' <summary>Purchases (property 1) written as HyperWeb stock-in slips; -1 on failure.</summary>
    Public Function ShiftPurchase() As Integer
        Dim intCount As Integer = 0
        Dim cnn As New SqlConnection(mstrHyperWeb)
        Try
            ' Only kind 1 purchases are read; an empty SupplierID filter matches every supplier
            ' through @p4=''.
            Dim tbl As DataTable = GetTable(ConnectionString, "PurchaseMaster", "SELECT PurchaseID, PurchaseDate, SupplierID, Notes FROM PurchaseMaster WHERE PurchaseProperty='1' And PurchaseID>=@p0 And PurchaseID<=@p1 And PurchaseDate>=@p2 And PurchaseDate<=@p3 And (SupplierID=@p4 Or @p4='') ORDER BY PurchaseID", _
                Bound(mstrPurchaseBegID, ""), Bound(mstrPurchaseEndID, Chr(255)), IIf(mdtPurchaseBegDate = Nothing, #1/1/1911#, mdtPurchaseBegDate), IIf(mdtPurchaseEndDate = Nothing, #12/31/9999#, mdtPurchaseEndDate), Bound(mstrSupplierID, ""))
            cnn.Open()
            For Each dr As DataRow In tbl.Rows
                ' A slip already numbered with this PurchaseID marks the purchase as carried over,
                ' so it is skipped and not counted.
                If GetTable(mstrHyperWeb, "StockIn", "SELECT StockInNo FROM StockIn WHERE StockInNo=@p0", dr("PurchaseID")).Rows.Count > 0 Then Continue For
                Exec(cnn, "INSERT INTO StockIn(StockInNo, StockInDate, SupplierID, Notes) VALUES (@p0, @p1, @p2, @p3)", dr("PurchaseID"), dr("PurchaseDate"), dr("SupplierID"), dr("Notes"))
                ' Lines whose product has no HyperWeb code are left out; each slip line keeps the
                ' purchase SEQ and takes the HyperWeb code as its ProductID.
                For Each drLine As DataRow In GetTable(ConnectionString, "PurchaseDetail", "SELECT PurchaseDetail.SEQ, Product.HProductID, PurchaseDetail.PurchaseQuantity, PurchaseDetail.PurchaseUnitPrice FROM PurchaseDetail INNER JOIN Product ON PurchaseDetail.ProductID = Product.ProductID WHERE PurchaseDetail.PurchaseID=@p0 And Product.HProductID<>'' ORDER BY PurchaseDetail.SEQ", dr("PurchaseID")).Rows
                    Exec(cnn, "INSERT INTO StockInDetail(StockInNo, SEQ, ProductID, Quantity, Price) VALUES (@p0, @p1, @p2, @p3, @p4)", dr("PurchaseID"), drLine("SEQ"), drLine("HProductID"), drLine("PurchaseQuantity"), drLine("PurchaseUnitPrice"))
                Next
                ' Counts the slips written, not their lines.
                intCount += 1
            Next
        Catch ex As Exception
            Return -1
        Finally
            cnn.Close()
        End Try
        Return intCount
    End Function

    ''' <summary>HyperWeb products not yet linked (Product.HProductID) added as "SYS..." products.</summary>
    Public Function ShiftHyperWebItem() As Integer
        Dim intCount As Integer = 0
        ' Writes go to the database of this program and reads come from HyperWeb, the reverse of
        ' ShiftProduct.
        Dim cnn As New SqlConnection(ConnectionString)
        Try
            Dim tbl As DataTable = GetTable(mstrHyperWeb, "Products", "SELECT ProductID, ProductName, ItemSpec, Unit, Price FROM Products WHERE ProductID>=@p0 And ProductID<=@p1 And (ItemSpec=@p2 Or @p2='') ORDER BY ProductID", _
                Bound(mstrHProductBegID2, ""), Bound(mstrHProductEndID2, Chr(255)), Bound(mstrHItemSpec2, ""))
            cnn.Open()
            For Each dr As DataRow In tbl.Rows
                ' A HyperWeb product is skipped once any local product carries its code in
                ' HProductID.
                If GetTable(ConnectionString, "Product", "SELECT ProductID FROM Product WHERE HProductID=@p0", dr("ProductID")).Rows.Count > 0 Then Continue For
                ' The new ID is the first element that AddProductID returns for the prefix SYS; it
                ' is fetched for each product, after the previous insert.
                Dim strID As String = New Product().AddProductID("SYS")(0)
                ' Stock and safe stock start at 0, and a NULL HyperWeb price becomes 0; the
                ' HyperWeb code and spec are stored for later matching.
                Exec(cnn, "INSERT INTO Product(ProductID, ProductName, Unit, Price, Quantity, SafeStock, Notes, HProductID, HItemSpec) VALUES (@p0, @p1, @p2, @p3, 0, 0, '', @p4, @p5)", _
                    strID, dr("ProductName"), dr("Unit"), IIf(IsDBNull(dr("Price")), 0, dr("Price")), dr("ProductID"), dr("ItemSpec"))
                intCount += 1
            Next
        Catch ex As Exception
            Return -1
        Finally
            cnn.Close()
        End Try
        Return intCount
    End Function

    ''' <summary>
    ''' HyperWeb orders not yet carried over written as sales (tax included, TaxType 2); lines
    ''' take the product linked to the HyperWeb code. -1 on failure.
    ''' </summary>
    Public Function ShiftOrder() As Integer
        Dim intCount As Integer = 0
        Dim cnn As New SqlConnection(ConnectionString)
        ' The name of the current user fills UserNo and ModUser of the header and of every line.
        Dim strUser As String = SecUser.GetUserName
        Try
            Dim tbl As DataTable = GetTable(mstrHyperWeb, "Orders", "SELECT OrderNo, OrderDate, CustomerID, ShipAddress, Notes FROM Orders WHERE OrderNo>=@p0 And OrderNo<=@p1 And OrderDate>=@p2 And OrderDate<=@p3 ORDER BY OrderNo", _
                Bound(mstrOrderBegNo, ""), Bound(mstrOrderEndNo, Chr(255)), IIf(mdtOrderBegDate = Nothing, #1/1/1911#, mdtOrderBegDate), IIf(mdtOrderEndDate = Nothing, #12/31/9999#, mdtOrderEndDate))
            cnn.Open()
            For Each dr As DataRow In tbl.Rows
                ' An order is skipped once a sale carries its number in CustomerOrderNo.
                If GetTable(ConnectionString, "DeliveryMaster", "SELECT DeliveryID FROM DeliveryMaster WHERE CustomerOrderNo=@p0", dr("OrderNo")).Rows.Count > 0 Then Continue For
                Dim tblLine As DataTable = GetTable(mstrHyperWeb, "OrderDetail", "SELECT ProductID, Quantity, Price FROM OrderDetail WHERE OrderNo=@p0 ORDER BY SEQ", dr("OrderNo"))
                Dim decTotal As Decimal = 0
                For Each drLine As DataRow In tblLine.Rows
                    ' The total is the sum of the rounded line amounts, and Math.Round rounds
                    ' halves to even: 3 × 33.5 = 100.5 gives 100, and with a 2 × 10 line the total
                    ' is 120.
                    decTotal += Math.Round(CDec(drLine("Quantity")) * CDec(drLine("Price")), 0)
                Next
                ' The sale number comes from DeliveryOrder.AddDeliveryID, given the order date as
                ' yyyy/MM/dd text.
                Dim strID As String = New DeliveryOrder().AddDeliveryID(Format(dr("OrderDate"), "yyyy/MM/dd"))
                ' @p5 fills SubTotal, Amount and AccountReceivable alike, with ValueAddTax and
                ' Received set to 0; @p6 fills both user columns.
                Exec(cnn, "INSERT INTO DeliveryMaster(DeliveryID, DeliveryDate, CustomerID, DeliveryProperty, DeliveryAddress, CustomerOrderNo, SubTotal, ValueAddTax, Amount, AccountReceivable, Received, TaxType, InvType, UserNo, ModUser, Notes) " & _
                    "VALUES (@p0, @p1, @p2, '1', @p3, @p4, @p5, 0, @p5, @p5, 0, '2', '31', @p6, @p6, @p7)", strID, dr("OrderDate"), dr("CustomerID"), dr("ShipAddress"), dr("OrderNo"), decTotal, strUser, dr("Notes"))
                Dim intSEQ As Integer = 0
                For Each drLine As DataRow In tblLine.Rows
                    ' MIN picks one local product when several share the code; when none matches,
                    ' MIN yields a single NULL row, and the HyperWeb code itself is written as
                    ' ProductID.
                    Dim tblProduct As DataTable = GetTable(ConnectionString, "Product", "SELECT MIN(ProductID) AS ProductID FROM Product WHERE HProductID=@p0", drLine("ProductID"))
                    ' SEQ numbers the lines from 1, in the SEQ order of the HyperWeb order.
                    intSEQ += 1
                    Exec(cnn, "INSERT INTO DeliveryDetail(DeliveryID, SEQ, ProductID, SalesQuantity, SalesUnitPrice, DiscountRate, SalesAmount, Notes, UserNo, ModUser) VALUES (@p0, @p1, @p2, @p3, @p4, 10, @p5, '', @p6, @p6)", _
                        strID, intSEQ, IIf(IsDBNull(tblProduct.Rows(0)("ProductID")), drLine("ProductID"), tblProduct.Rows(0)("ProductID")), drLine("Quantity"), drLine("Price"), Math.Round(CDec(drLine("Quantity")) * CDec(drLine("Price")), 0), strUser)
                Next
                ' SaveAgain runs on the new sale only after its header and all its lines exist.
                Call New DeliveryOrder().SaveAgain(strID)
                intCount += 1
            Next
        Catch ex As Exception
            Return -1
        Finally
            cnn.Close()
        End Try
        Return intCount
    End Function

    ''' <summary>"ModelList": the HyperWeb pages (modellistid, pageTitle).</summary>
    Public Function GetModelList() As DataSet
        Dim ds As New DataSet
        Try
            ' Errors are swallowed, and the DataSet then holds no table, so a caller finds no
            ' ModelList.
            ds.Tables.Add(GetTable(mstrHyperWeb, "ModelList", "SELECT modellistid, pageTitle FROM ModelList ORDER BY modellistid"))
        Catch ex As Exception
        End Try
        Return ds
    End Function

    ''' <summary>"HyperWebProduct": ProductID and dbcFile = the code padded to 20 characters, then the name.</summary>
    Public Function GetProductID() As DataSet
        Dim ds As New DataSet
        Try
            Dim tbl As DataTable = GetTable(mstrHyperWeb, "HyperWebProduct", "SELECT ProductID, ProductName FROM Products ORDER BY ProductID")
            tbl.Columns.Add("dbcFile", GetType(String))
            For Each dr As DataRow In tbl.Rows
                ' For example, code A1 and name Pen give A1, then 18 spaces, a space and Pen, so
                ' every name starts at the 22nd character.
                dr("dbcFile") = CStr(dr("ProductID")).PadRight(20) & " " & dr("ProductName").ToString
            Next
            ds.Tables.Add(tbl)
        Catch ex As Exception
        End Try
        Return ds
    End Function

    ''' <summary>"HyperWebItemSpec": ItemSpec and dbcFile (the same text).</summary>
    Public Function GetItemSpec() As DataSet
        Dim ds As New DataSet
        Try
            ' The same column is selected twice, so dbcFile carries the spec text as well.
            ds.Tables.Add(GetTable(mstrHyperWeb, "HyperWebItemSpec", "SELECT ItemSpec, ItemSpec AS dbcFile FROM ItemSpec ORDER BY ItemSpec"))
        Catch ex As Exception
        End Try
        Return ds
    End Function
End Class
