Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Stock-count sheets: AdjustMaster with AdjustDetail lines holding each product's book stock
''' (FinalQTY, FinalCost) at the count date and the counted quantity (AdjustQTY). InsertInventory
''' posts the differences as a stock-count slip (PurchaseMaster, PurchaseProperty 4).
''' </summary>
Public Class AdjustOrder
    Inherits DALBase
    ''' <summary>
    ''' The dsAdjustOrder tables are filled under these names, and Update looks them up under the
    ''' same names.
    ''' </summary>
    Private Const MasterTableName As String = "AdjustMaster"
    Private Const DetailTableName As String = "AdjustDetail"
    ''' <summary>
    ''' CreateDataSet creates both adapters and SetSqlCommand gives them their write commands. The
    ''' Update methods call CreateDataSet first whenever either adapter is still Nothing.
    ''' </summary>
    Private sdaAdjustMaster As SqlDataAdapter
    Private sdaAdjustDetail As SqlDataAdapter

    ''' <summary>
    ''' By default every filter is open, so an unset filter selects all rows: IDs run from "" to
    ''' Chr(255) and dates from 1911/1/1 to 9999/12/31.
    ''' </summary>
    Private mstrBegID As String = ""
    Private mstrEndID As String = Chr(255)
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "9999/12/31"
    Private mstrBegProductID As String = ""
    Private mstrEndProductID As String = Chr(255)

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) is appended so that numbers starting with the given text still pass the <=
            ' test. For example, EndID "A10" also takes in "A1005".
            mstrEndID = Value & Chr(255)
        End Set
    End Property

    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            ' Text that is not a date falls back to the open lower bound, so it never reaches the
            ' query as a bad date.
            mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
        End Set
    End Property

    ''' <summary>Upper bound of the sheet dates, and the stock date for InsertAdjustData.</summary>
    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            ' Text that is not a date becomes 9999/12/31. InsertAdjustData then values the stock
            ' with every document counted.
            mstrEndDate = IIf(IsDate(Value), Value, "9999/12/31").ToString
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

    ''' <summary>Returns a dsAdjustOrder (relation "AdjustOrder").</summary>
    Public Overrides Function CreateDataSet() As DataSet
        Dim ds As New dsAdjustOrder, sb As New StringBuilder
        ' Both queries use one WHERE clause. The detail query joins AdjustMaster, so it returns
        ' exactly the lines of the headers that were selected, and the AdjustOrder relation finds
        ' a parent for every line.
        Const strCriterial As String = "WHERE AdjustMaster.AdjustNo>=@BegID And AdjustMaster.AdjustNo<=@EndID And AdjustMaster.AdjustDate>=@BegDate And AdjustMaster.AdjustDate<=@EndDate "
        Try
            ' CONVERT style 111 turns AdjustDate into yyyy/mm/dd text, so the DataSet column holds
            ' a string, not a DateTime.
            sdaAdjustMaster = New SqlDataAdapter("SELECT AdjustNo, CONVERT(varchar,AdjustDate,111) AS AdjustDate, Notes FROM AdjustMaster " & strCriterial & "ORDER BY AdjustNo", ConnectionString)
            ' Each SELECT command needs its own parameters. They take the current filter values at
            ' the moment CreateDataSet runs.
            AddSelectCommand(sdaAdjustMaster.SelectCommand)
            sdaAdjustMaster.Fill(ds, MasterTableName)

            sb.Append("SELECT AdjustDetail.AdjustNo, AdjustDetail.ProductID, Product.ProductName, AdjustDetail.FinalQTY, AdjustDetail.FinalCost, AdjustDetail.AdjustQTY, AdjustDetail.AdjustCost, AdjustDetail.Notes ")
            sb.Append("FROM AdjustDetail INNER JOIN AdjustMaster ON AdjustDetail.AdjustNo = AdjustMaster.AdjustNo LEFT JOIN Product ON AdjustDetail.ProductID = Product.ProductID ")
            sb.Append(strCriterial)
            sb.Append("ORDER BY AdjustDetail.AdjustNo, AdjustDetail.ProductID")
            sdaAdjustDetail = New SqlDataAdapter(sb.ToString, ConnectionString)
            AddSelectCommand(sdaAdjustDetail.SelectCommand)
            sdaAdjustDetail.Fill(ds, DetailTableName)
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try

        ' The write commands are attached even after a failed Fill. SetSqlCommand leaves without
        ' doing anything if either adapter was never created.
        SetSqlCommand()
        Return ds
    End Function

    Private Sub AddSelectCommand(ByVal cmd As SqlCommand)
        With cmd.Parameters
            ' The ID parameters are 11 characters long, one more than the 10-character AdjustNo,
            ' so that a full number plus the appended Chr(255) fits.
            .Add("@BegID", SqlDbType.VarChar, 11).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 11).Value = mstrEndID
            .Add("@BegDate", SqlDbType.DateTime).Value = mstrBegDate
            .Add("@EndDate", SqlDbType.DateTime).Value = mstrEndDate
        End With
    End Sub

    Private Sub SetSqlCommand()
        ' One connection object serves all six commands. Each adapter's Update opens and closes it
        ' as needed.
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand
        If sdaAdjustMaster Is Nothing Or sdaAdjustDetail Is Nothing Then Exit Sub

        cmd = New SqlCommand("INSERT INTO AdjustMaster(AdjustNo, AdjustDate, Notes) VALUES (@AdjustNo, @AdjustDate, @Notes)", cnn)
        AddMasterParameters(cmd)
        sdaAdjustMaster.InsertCommand = cmd
        cmd = New SqlCommand("UPDATE AdjustMaster SET AdjustNo = @AdjustNo, AdjustDate = @AdjustDate, Notes = @Notes WHERE AdjustNo = @oldAdjustNo", cnn)
        AddMasterParameters(cmd)
        ' The WHERE clause uses the Original version of AdjustNo, so a sheet whose number was
        ' changed in the grid still finds its stored row.
        cmd.Parameters.Add("@oldAdjustNo", SqlDbType.VarChar, 10, "AdjustNo").SourceVersion = DataRowVersion.Original
        sdaAdjustMaster.UpdateCommand = cmd
        cmd = New SqlCommand("DELETE FROM AdjustMaster WHERE AdjustNo = @AdjustNo", cnn)
        cmd.Parameters.Add("@AdjustNo", SqlDbType.VarChar, 10, "AdjustNo")
        sdaAdjustMaster.DeleteCommand = cmd

        cmd = New SqlCommand("INSERT INTO AdjustDetail(AdjustNo, ProductID, FinalQTY, FinalCost, AdjustQTY, AdjustCost, Notes) VALUES (@AdjustNo, @ProductID, @FinalQTY, @FinalCost, @AdjustQTY, @AdjustCost, @Notes)", cnn)
        AddDetailParameters(cmd)
        sdaAdjustDetail.InsertCommand = cmd
        ' The key of a detail line is AdjustNo plus ProductID. Both old values come from the
        ' Original row version, so either one can be edited.
        cmd = New SqlCommand("UPDATE AdjustDetail SET AdjustNo = @AdjustNo, ProductID = @ProductID, FinalQTY = @FinalQTY, FinalCost = @FinalCost, AdjustQTY = @AdjustQTY, AdjustCost = @AdjustCost, Notes = @Notes WHERE AdjustNo = @oldAdjustNo And ProductID = @oldProductID", cnn)
        AddDetailParameters(cmd)
        cmd.Parameters.Add("@oldAdjustNo", SqlDbType.VarChar, 10, "AdjustNo").SourceVersion = DataRowVersion.Original
        cmd.Parameters.Add("@oldProductID", SqlDbType.VarChar, 20, "ProductID").SourceVersion = DataRowVersion.Original
        sdaAdjustDetail.UpdateCommand = cmd
        cmd = New SqlCommand("DELETE FROM AdjustDetail WHERE AdjustNo = @AdjustNo And ProductID = @ProductID", cnn)
        cmd.Parameters.Add("@AdjustNo", SqlDbType.VarChar, 10, "AdjustNo")
        cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20, "ProductID")
        sdaAdjustDetail.DeleteCommand = cmd
    End Sub

    Private Sub AddMasterParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@AdjustNo", SqlDbType.VarChar, 10, "AdjustNo")
            .Add("@AdjustDate", SqlDbType.DateTime, 8, "AdjustDate")
            .Add("@Notes", SqlDbType.NVarChar, 50, "Notes")
        End With
    End Sub

    Private Sub AddDetailParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .Add("@AdjustNo", SqlDbType.VarChar, 10, "AdjustNo")
            .Add("@ProductID", SqlDbType.VarChar, 20, "ProductID")
            .Add("@FinalQTY", SqlDbType.Decimal, 9, "FinalQTY")
            .Add("@FinalCost", SqlDbType.Decimal, 9, "FinalCost")
            .Add("@AdjustQTY", SqlDbType.Decimal, 9, "AdjustQTY")
            .Add("@AdjustCost", SqlDbType.Decimal, 9, "AdjustCost")
            .Add("@Notes", SqlDbType.NVarChar, 50, "Notes")
        End With
    End Sub

    ''' <summary>The next sheet number: "" = today, a date = yyyyMMdd, then two digits.</summary>
    Public Function AddAdjustNo(ByVal strCriterial As String) As String
        Dim u As New Utility, strID As String
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand, obj As Object

        ' Empty text means today, and a date becomes that day's number. Any other text is used as
        ' the prefix just as it is.
        If strCriterial = "" Then
            strCriterial = u.AutoDateToString(Today)
        ElseIf IsDate(strCriterial) Then
            strCriterial = u.AutoDateToString(CDate(strCriterial))
        End If
        ' The first sheet for a prefix is the prefix followed by "01". This value also stays as
        ' the result when the lookup fails.
        strID = strCriterial & "01"

        Try
            ' The prefix length goes into the SQL as a number, while the prefix itself is sent as
            ' a parameter. LEFT(AdjustNo, n) then selects the numbers that share the prefix.
            cmd = New SqlCommand("SELECT MAX(AdjustNo) AS MaxID FROM AdjustMaster WHERE LEFT(AdjustNo," & Len(strCriterial).ToString & ") = @Criterial", cnn)
            cmd.Parameters.Add("@Criterial", SqlDbType.VarChar, 10).Value = strCriterial
            cnn.Open()
            obj = cmd.ExecuteScalar()
            ' MAX returns DBNull when no number has the prefix, and strID then keeps its "01"
            ' value. Otherwise the highest number is passed to AutoIncreseNo.
            If Not obj Is Nothing AndAlso Not TypeOf obj Is DBNull Then strID = u.AutoIncreseNo(CStr(obj))
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        Finally
            cnn.Close()
        End Try
        Return strID
    End Function

    ''' <summary>
    ''' Creates only the header, with an empty note. A duplicate number raises an exception, which
    ''' is recorded, and the method returns False.
    ''' </summary>
    Public Function InsertAdjustMaster(ByVal AdjustNo As String, ByVal AdjustDate As String) As Boolean
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("INSERT INTO AdjustMaster(AdjustNo, AdjustDate, Notes) VALUES (@AdjustNo, @AdjustDate, '')", cnn)
        cmd.Parameters.Add("@AdjustNo", SqlDbType.VarChar, 10).Value = AdjustNo
        cmd.Parameters.Add("@AdjustDate", SqlDbType.DateTime).Value = AdjustDate
        Try
            cnn.Open()
            Return cmd.ExecuteNonQuery() > 0
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the book stock at EndDate (quantity and cost at the average purchase price) of every
    ''' product in BegProductID..EndProductID that has documents: lines already on the sheet are
    ''' refreshed, missing ones added with a count of 0. False when there was no such product.
    ''' </summary>
    Public Function InsertAdjustData(ByVal AdjustNo As String) As Boolean
        Dim cnn As New SqlConnection(ConnectionString), cmdUpdate, cmdInsert As SqlCommand
        Dim intCount As Integer = 0
        Try
            ' The two empty condition strings let every document up to EndDate count toward the
            ' stock. CSAccounting passes conditions in these places instead.
            Dim tbl As DataTable = Product.StockTable(ConnectionString, mstrEndDate, mstrBegProductID, mstrEndProductID, "", "")
            cnn.Open()
            ' The UPDATE is tried before the INSERT. An existing line therefore keeps its
            ' AdjustQTY, AdjustCost and Notes, and only its book figures are refreshed.
            cmdUpdate = New SqlCommand("UPDATE AdjustDetail SET FinalQTY = @FinalQTY, FinalCost = @FinalCost WHERE AdjustNo = @AdjustNo And ProductID = @ProductID", cnn)
            cmdInsert = New SqlCommand("INSERT INTO AdjustDetail(AdjustNo, ProductID, FinalQTY, FinalCost, AdjustQTY, AdjustCost, Notes) VALUES (@AdjustNo, @ProductID, @FinalQTY, @FinalCost, 0, 0, '')", cnn)
            ' Both commands use the same parameter names, so the same loops can fill them.
            For Each cmd As SqlCommand In New SqlCommand() {cmdUpdate, cmdInsert}
                cmd.Parameters.Add("@FinalQTY", SqlDbType.Decimal)
                cmd.Parameters.Add("@FinalCost", SqlDbType.Decimal)
                cmd.Parameters.Add("@AdjustNo", SqlDbType.VarChar, 10).Value = AdjustNo
                cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20)
            Next
            For Each dr As DataRow In tbl.Rows
                For Each cmd As SqlCommand In New SqlCommand() {cmdUpdate, cmdInsert}
                    cmd.Parameters("@FinalQTY").Value = dr("QTY")
                    ' FinalCost is the quantity times the average purchase price, rounded to a
                    ' whole amount. For example, QTY 12 with PAMT 1000 and PQTY 30 gives 12 ×
                    ' 33.33 = 399.96, which becomes 400.
                    cmd.Parameters("@FinalCost").Value = Math.Round(CDec(dr("QTY")) * UnitCost(dr), 0)
                    cmd.Parameters("@ProductID").Value = dr("ProductID")
                Next
                ' When the UPDATE touches no row, the product is not on the sheet yet and is
                ' inserted.
                If cmdUpdate.ExecuteNonQuery() = 0 Then cmdInsert.ExecuteNonQuery()
                ' The count includes refreshed lines as well as new ones, so a sheet that is only
                ' refreshed still returns True.
                intCount += 1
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
        Return intCount > 0
    End Function

    ''' <summary>Average purchase unit cost of a StockTable row, 0 when nothing was bought.</summary>
    Friend Shared Function UnitCost(ByVal dr As DataRow) As Decimal
        ' A product with no purchased quantity gets a unit cost of 0, which also avoids dividing
        ' by zero.
        If CDec(dr("PQTY")) <= 0 Then Return 0
        ' The result is rounded to two decimals: PAMT 1000 / PQTY 30 = 33.33.
        Return Math.Round(CDec(dr("PAMT")) / CDec(dr("PQTY")), 2)
    End Function

    ''' <summary>
    ''' Posts the lines whose count differs from the book as a stock-count slip dated on the sheet:
    ''' quantity = AdjustQTY - FinalQTY at the book unit cost. IssueNo gets the slip number ("" when
    ''' nothing differs). Returns "" on success, else the error text.
    ''' </summary>
    Public Function InsertInventory(ByVal AdjustNo As String, ByRef IssueNo As String) As String
        Dim cnn As New SqlConnection(ConnectionString), cmd As SqlCommand
        Dim tbl As New DataTable, sda As SqlDataAdapter, strDate As String
        Dim strUser As String = SecUser.GetUserName
        ' IssueNo is cleared first, so callers read "" whenever no slip was written.
        IssueNo = ""
        Try
            ' Only lines whose count differs from the book are selected. Unit comes through a LEFT
            ' JOIN and is null when the product row is missing.
            sda = New SqlDataAdapter("SELECT CONVERT(varchar,AdjustMaster.AdjustDate,111) AS AdjustDate, AdjustDetail.ProductID, AdjustDetail.FinalQTY, AdjustDetail.FinalCost, AdjustDetail.AdjustQTY, Product.Unit " & _
                "FROM AdjustDetail INNER JOIN AdjustMaster ON AdjustDetail.AdjustNo = AdjustMaster.AdjustNo LEFT JOIN Product ON AdjustDetail.ProductID = Product.ProductID " & _
                "WHERE AdjustDetail.AdjustNo = @AdjustNo And AdjustDetail.AdjustQTY <> AdjustDetail.FinalQTY ORDER BY AdjustDetail.ProductID", ConnectionString)
            sda.SelectCommand.Parameters.Add("@AdjustNo", SqlDbType.VarChar, 10).Value = AdjustNo
            sda.Fill(tbl)
            ' A sheet with no differences counts as a success and posts no slip.
            If tbl.Rows.Count = 0 Then Return ""

            ' Every selected row belongs to the one sheet, so the first row gives the slip date.
            strDate = CStr(tbl.Rows(0)("AdjustDate"))
            Dim decQTY(tbl.Rows.Count - 1), decPrice(tbl.Rows.Count - 1), decAmount(tbl.Rows.Count - 1), decTotal As Decimal
            For i As Integer = 0 To tbl.Rows.Count - 1
                ' The quantity is counted minus book, so a shortage is negative: a count of 8
                ' against a book of 10 gives -2.
                decQTY(i) = CDec(tbl.Rows(i)("AdjustQTY")) - CDec(tbl.Rows(i)("FinalQTY"))
                ' The unit price is the book cost per unit. A zero book quantity leaves the price
                ' at 0. For example, FinalCost 400 / FinalQTY 12 = 33.33, and -2 × 33.33 = -66.66,
                ' which rounds to -67.
                If CDec(tbl.Rows(i)("FinalQTY")) <> 0 Then decPrice(i) = Math.Round(CDec(tbl.Rows(i)("FinalCost")) / CDec(tbl.Rows(i)("FinalQTY")), 2)
                decAmount(i) = Math.Round(decQTY(i) * decPrice(i), 0)
                ' The total adds up the rounded line amounts, so the header equals the sum of its
                ' lines.
                decTotal += decAmount(i)
            Next

            ' The slip number is taken for the sheet date before this method opens its own
            ' connection.
            Dim strID As String = New PurchaseOrder().AddPurchaseID(strDate)
            cnn.Open()
            ' SubTotal and Amount are both the line total, with no tax and no payable.
            cmd = New SqlCommand("INSERT INTO PurchaseMaster(PurchaseID, PurchaseDate, PurchaseProperty, SubTotal, ValueAddTax, Amount, AccountPayable, Paid, UserNo, ModUser, TaxType, Notes) " & _
                "VALUES (@PurchaseID, @PurchaseDate, '4', @SubTotal, 0, @SubTotal, 0, 0, @UserNo, @UserNo, '1', @Notes)", cnn)
            cmd.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = strID
            cmd.Parameters.Add("@PurchaseDate", SqlDbType.DateTime).Value = strDate
            cmd.Parameters.Add("@SubTotal", SqlDbType.Decimal).Value = decTotal
            cmd.Parameters.Add("@UserNo", SqlDbType.VarChar, 10).Value = strUser
            ' The note carries the sheet number, which links the slip back to its sheet.
            cmd.Parameters.Add("@Notes", SqlDbType.NVarChar, 50).Value = "盤點表 " & AdjustNo
            cmd.ExecuteNonQuery()

            cmd = New SqlCommand("INSERT INTO PurchaseDetail(PurchaseID, SEQ, ProductID, PurchaseQuantity, Unit, PurchaseUnitPrice, DiscountRate, PurchaseAmount, Notes, UserNo, ModUser) " & _
                "VALUES (@PurchaseID, @SEQ, @ProductID, @PurchaseQuantity, @Unit, @PurchaseUnitPrice, 10, @PurchaseAmount, '', @UserNo, @UserNo)", cnn)
            cmd.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = strID
            cmd.Parameters.Add("@SEQ", SqlDbType.Int)
            cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20)
            cmd.Parameters.Add("@PurchaseQuantity", SqlDbType.Decimal)
            cmd.Parameters.Add("@Unit", SqlDbType.NVarChar, 6)
            cmd.Parameters.Add("@PurchaseUnitPrice", SqlDbType.Decimal)
            cmd.Parameters.Add("@PurchaseAmount", SqlDbType.Decimal)
            cmd.Parameters.Add("@UserNo", SqlDbType.VarChar, 10).Value = strUser
            ' A single command is reused for every line. SEQ counts from 1 in ProductID order.
            For i As Integer = 0 To tbl.Rows.Count - 1
                cmd.Parameters("@SEQ").Value = i + 1
                cmd.Parameters("@ProductID").Value = tbl.Rows(i)("ProductID")
                cmd.Parameters("@PurchaseQuantity").Value = decQTY(i)
                cmd.Parameters("@Unit").Value = tbl.Rows(i)("Unit")
                cmd.Parameters("@PurchaseUnitPrice").Value = decPrice(i)
                cmd.Parameters("@PurchaseAmount").Value = decAmount(i)
                cmd.ExecuteNonQuery()
            Next
            ' IssueNo is set only after all the lines have been written.
            IssueNo = strID
            ' Product stock follows the slip, as it follows a purchase saved in PR110/AD110.
            Call New Product().UpdateLastQTY()
        Catch ex As Exception
            ' Any failure returns its message. IssueNo stays "" even if the header was already
            ' inserted.
            Return ex.Message
        Finally
            cnn.Close()
        End Try
        Return ""
    End Function

    ''' <summary>Saves the sheet headers only; True when a row was written.</summary>
    Public Function UpdateMaster(ByRef inDS As DataSet) As Boolean
        Try
            ' CreateDataSet is called here only to build the adapter, and the DataSet it returns
            ' is dropped.
            If sdaAdjustMaster Is Nothing Then CreateDataSet()
            Return sdaAdjustMaster.Update(inDS.Tables(MasterTableName)) > 0
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Adding and modifying both go through UpdateDataSet.
    ''' </summary>
    Protected Overrides Function RunAddData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    ''' <summary>Deleted lines go before deleted headers.</summary>
    Protected Overrides Function RunDeleteData(ByRef inDS As DataSet) As Boolean
        Try
            If sdaAdjustMaster Is Nothing Or sdaAdjustDetail Is Nothing Then CreateDataSet()
            ' Select with DataViewRowState.Deleted passes only the deleted rows. All deleted lines
            ' are removed before any deleted header, so at no step does a line outlive its header
            ' in the database.
            sdaAdjustDetail.Update(inDS.Tables(DetailTableName).Select("", "", DataViewRowState.Deleted))
            sdaAdjustMaster.Update(inDS.Tables(MasterTableName).Select("", "", DataViewRowState.Deleted))
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
        Return True
    End Function

    Protected Overrides Function RunModifyData(ByRef inDS As DataSet) As Boolean
        Return UpdateDataSet(inDS)
    End Function

    ''' <summary>Sends the master changes, then the detail changes.</summary>
    Protected Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean
        ' A missing DataSet returns False without recording an error.
        If inDS Is Nothing Then Return False
        Try
            If sdaAdjustMaster Is Nothing Or sdaAdjustDetail Is Nothing Then CreateDataSet()
            ' Headers are sent first, so a new header exists before its lines are inserted. In
            ' this order deleted headers would also go before their lines, which is why
            ' RunDeleteData does not use this method.
            sdaAdjustMaster.Update(inDS, MasterTableName)
            sdaAdjustDetail.Update(inDS, DetailTableName)
        Catch ex As SqlException
            SetErrorMsg(ex.Message, ex.Number)
            Return False
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
        Return True
    End Function
End Class
