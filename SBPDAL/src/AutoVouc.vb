Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' Accounting vouchers for purchases, deliveries and payments (frmAutoVouc). The CreateDataSet_*
''' functions list the documents without a voucher (VoucID empty) that match the filters; the
''' Run* methods write one balanced voucher per listed document into Voucher (VoucID yyyyMMddNN
''' by document date, one row per account) and stamp its VoucID on the document.
''' </summary>
Public Class AutoVouc
    Inherits DataObject
    Private mstrBegDate As String = ""
    Private mstrEndDate As String = ""
    Private mstrProperty As String = ""
    Private mstrBegID As String = ""
    Private mstrEndID As String = Chr(255)

    ''' <summary>
    ''' The date is used only if IsDate accepts it; any other text drops the date condition.
    ''' </summary>
    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            mstrBegDate = Value
        End Set
    End Property
    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            mstrEndDate = Value
        End Set
    End Property
    ''' <summary>"1" sales/purchases, "2" returns, "" both.</summary>
    Public WriteOnly Property PurchaseProperty() As String
        Set(ByVal Value As String)
            mstrProperty = Value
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

    Public Function CreateDataSet_Purchase() As DataSet
        ' The property column is selected second, and RunVouchers relies on that by reading dr(1).
        Return CreateDataSet("PurchaseMaster", "PurchaseID", "PurchaseDate", "PurchaseProperty", "SubTotal, ValueAddTax, Amount", "")
    End Function

    Public Function CreateDataSet_Delivery() As DataSet
        Return CreateDataSet("DeliveryMaster", "DeliveryID", "DeliveryDate", "DeliveryProperty", "SubTotal, ValueAddTax, Amount", "")
    End Function

    Public Function CreateDataSet_PayablePurchase() As DataSet
        ' There is no property column here, so dr(1) would be the date; RunStoreProcedure3 never
        ' reads it.
        Return CreateDataSet("AccountPayableMaster", "PaymentID", "PayDate", "", "Supplier.SupplierAttribName, PayCash, PayCheck, Discount, Remittance, AccountPayableMaster.Prepaid, Others", _
            "LEFT OUTER JOIN Supplier ON Supplier.SupplierID = AccountPayableMaster.SupplierID ")
    End Function

    ''' <summary>Vouchers for the listed purchases: 進貨 and 進項稅額 against 應付帳款 (returns the other way).</summary>
    Public Function RunStoreProcedure() As Boolean
        ' With isSales False, a purchase gets blnGoodsDebit True: SubTotal 1000, tax 50 and Amount
        ' 1050 give 進貨 debit 1000, 進項稅額 debit 50 and 應付帳款 credit 1050.
        Return RunVouchers(CreateDataSet_Purchase(), "PurchaseMaster", "PurchaseID", "PurchaseDate", _
            New String() {"進貨", "進項稅額", "應付帳款"}, New String() {"進貨退出", "進項稅額", "應付帳款"}, False)
    End Function

    ''' <summary>Vouchers for the listed deliveries: 應收帳款 against 銷貨收入 and 銷項稅額 (returns the other way).</summary>
    Public Function RunStoreProcedure2() As Boolean
        ' With isSales True, a normal delivery gets blnGoodsDebit False, so 應收帳款 is the debit and
        ' sales and tax are credits; a return reverses all three.
        Return RunVouchers(CreateDataSet_Delivery(), "DeliveryMaster", "DeliveryID", "DeliveryDate", _
            New String() {"銷貨收入", "銷項稅額", "應收帳款"}, New String() {"銷貨退回", "銷項稅額", "應收帳款"}, True)
    End Function

    ''' <summary>Vouchers for the listed payments: 應付帳款 against each way it was settled.</summary>
    Public Function RunStoreProcedure3() As Boolean
        Dim ds As DataSet = CreateDataSet_PayablePurchase()
        Dim cols() As String = {"PayCash", "PayCheck", "Discount", "Remittance", "Prepaid", "Others"}
        Dim items() As String = {"現金", "應付票據", "進貨折讓", "匯費", "暫付款", "其他"}
        Dim sqlCon As New SqlConnection(ConnectionString)
        Try
            sqlCon.Open()
            For Each dr As DataRow In ds.Tables(0).Rows
                Dim lines As New ArrayList
                Dim decTotal As Decimal = 0
                ' Every settlement column becomes a credit line. For example, PayCash 500,
                ' PayCheck 300 and the rest NULL give 應付帳款 debit 800, 現金 credit 500 and 應付票據
                ' credit 300.
                For i As Integer = 0 To cols.Length - 1
                    Dim decValue As Decimal = ToDecimal(dr(cols(i)))
                    decTotal += decValue
                    lines.Add(New Object() {items(i), 0D, decValue})
                Next
                ' The total debit is inserted first so it receives SEQ 1; the zero credit lines
                ' are dropped by WriteVoucher.
                lines.Insert(0, New Object() {"應付帳款", decTotal, 0D})
                WriteVoucher(sqlCon, "AccountPayableMaster", "PaymentID", CStr(dr("PaymentID")), CStr(dr("PayDate")), lines)
            Next
            ' Each statement runs on its own, so vouchers written before a failure remain even
            ' though False is returned.
            Return True
        Catch ex As Exception
            Return False
        Finally
            sqlCon.Close()
        End Try
    End Function

    ''' <summary>
    ''' items = {sales or purchase account, tax account, receivable or payable account} for a
    ''' property "1" document, returnItems for "2". For a purchase the first two are debits; for
    ''' a delivery (isSales) the receivable is.
    ''' </summary>
    Private Function RunVouchers(ByVal ds As DataSet, ByVal table As String, ByVal idColumn As String, ByVal dateColumn As String, ByVal items() As String, ByVal returnItems() As String, ByVal isSales As Boolean) As Boolean
        Dim sqlCon As New SqlConnection(ConnectionString)
        Try
            sqlCon.Open()
            For Each dr As DataRow In ds.Tables(0).Rows
                ' Column 1 is the document's property ("2" = return).
                Dim isReturn As Boolean = (dr(1).ToString.Trim = "2")
                Dim names() As String = IIf(isReturn, returnItems, items)
                Dim decSub As Decimal = ToDecimal(dr("SubTotal"))
                Dim decTax As Decimal = ToDecimal(dr("ValueAddTax"))
                Dim decAmount As Decimal = ToDecimal(dr("Amount"))
                ' The goods side is a debit for a purchase or a sales return.
                Dim blnGoodsDebit As Boolean = (isSales = isReturn)
                Dim lines As New ArrayList
                lines.Add(New Object() {names(0), IIf(blnGoodsDebit, decSub, 0D), IIf(blnGoodsDebit, 0D, decSub)})
                lines.Add(New Object() {names(1), IIf(blnGoodsDebit, decTax, 0D), IIf(blnGoodsDebit, 0D, decTax)})
                ' The payable or receivable line uses the Amount column as stored, so it balances
                ' the other two only when Amount equals SubTotal plus ValueAddTax.
                lines.Add(New Object() {names(2), IIf(blnGoodsDebit, 0D, decAmount), IIf(blnGoodsDebit, decAmount, 0D)})
                WriteVoucher(sqlCon, table, idColumn, CStr(dr(idColumn)), CStr(dr(dateColumn)), lines)
            Next
            Return True
        Catch ex As Exception
            Return False
        Finally
            sqlCon.Close()
        End Try
    End Function

    ''' <summary>Writes the non-zero lines {account, debit, credit} as one voucher and stamps the document.</summary>
    Private Sub WriteVoucher(ByVal sqlCon As SqlConnection, ByVal table As String, ByVal idColumn As String, ByVal documentID As String, ByVal documentDate As String, ByVal lines As ArrayList)
        Dim datVouc As Date = CDate(documentDate)
        ' Voucher numbers restart each day: the highest existing number for the date's prefix is
        ' found and its last two characters are incremented, so "…07" is followed by "…08".
        Dim strPrefix As String = datVouc.ToString("yyyyMMdd")
        Dim cmd As New SqlCommand("SELECT MAX(VoucID) FROM Voucher WHERE LEFT(VoucID, 8) = @Prefix", sqlCon)
        cmd.Parameters.Add("@Prefix", SqlDbType.VarChar, 8).Value = strPrefix
        Dim objMax As Object = cmd.ExecuteScalar()
        ' The first voucher of a day ends in "01".
        Dim strVoucID As String = strPrefix & "01"
        If objMax IsNot Nothing AndAlso Not IsDBNull(objMax) Then strVoucID = strPrefix & (CInt(CStr(objMax).Substring(8)) + 1).ToString("00")

        Dim intSEQ As Integer = 0
        For Each line As Object() In lines
            ' Lines that are zero on both sides are skipped, and SEQ counts only the written
            ' lines, so it stays consecutive.
            If CDec(line(1)) <> 0 OrElse CDec(line(2)) <> 0 Then
                intSEQ += 1
                cmd = New SqlCommand("INSERT INTO Voucher (VoucID, SEQ, VoucDate, SourceID, AccItemName, Debit, Credit) VALUES (@VoucID, @SEQ, @VoucDate, @SourceID, @AccItemName, @Debit, @Credit)", sqlCon)
                With cmd.Parameters
                    .Add("@VoucID", SqlDbType.VarChar, 10).Value = strVoucID
                    .Add("@SEQ", SqlDbType.Int).Value = intSEQ
                    .Add("@VoucDate", SqlDbType.DateTime).Value = datVouc
                    .Add("@SourceID", SqlDbType.VarChar, 10).Value = documentID
                    .Add("@AccItemName", SqlDbType.NVarChar, 20).Value = line(0)
                    .Add("@Debit", SqlDbType.Decimal).Value = line(1)
                    .Add("@Credit", SqlDbType.Decimal).Value = line(2)
                End With
                cmd.ExecuteNonQuery()
            End If
        Next
        ' The table and column names come from the fixed literals in the Run* methods. Stamping
        ' VoucID here keeps the document out of later CreateDataSet lists.
        cmd = New SqlCommand("UPDATE " & table & " SET VoucID = @VoucID WHERE " & idColumn & " = @ID", sqlCon)
        cmd.Parameters.Add("@VoucID", SqlDbType.VarChar, 10).Value = strVoucID
        cmd.Parameters.Add("@ID", SqlDbType.VarChar, 10).Value = documentID
        cmd.ExecuteNonQuery()
    End Sub

    Private Function ToDecimal(ByVal value As Object) As Decimal
        ' A NULL amount counts as zero, so a missing column value adds nothing to the totals.
        If IsDBNull(value) Then Return 0D
        Return CDec(value)
    End Function

    ''' <summary>
    ''' Documents of table without a voucher in the ID range (and the date range and property
    ''' when given): ID, [property,] date as yyyy/MM/dd, then columns.
    ''' </summary>
    Private Function CreateDataSet(ByVal table As String, ByVal idColumn As String, ByVal dateColumn As String, ByVal propertyColumn As String, ByVal columns As String, ByVal joins As String) As DataSet
        Dim sqlSELECT As New StringBuilder
        sqlSELECT.Append("SELECT " & table & "." & idColumn & ", ")
        If propertyColumn <> "" Then sqlSELECT.Append(propertyColumn & ", ")
        ' Style 111 gives yyyy/mm/dd text aliased with the date column's own name, so callers read
        ' dr(dateColumn) and WriteVoucher parses it with CDate.
        sqlSELECT.Append("CONVERT(varchar, " & dateColumn & ", 111) AS " & dateColumn & ", " & columns & " FROM " & table & " " & joins)
        ' Only documents whose VoucID is NULL or empty are listed.
        sqlSELECT.Append("WHERE (" & table & ".VoucID IS NULL OR " & table & ".VoucID = '') ")
        sqlSELECT.Append("AND " & table & "." & idColumn & ">=@BegID AND " & table & "." & idColumn & "<=@EndID ")
        If propertyColumn <> "" Then
            If mstrProperty = "" Then
                ' An empty property limits the list to '1' and '2'; any other property value is
                ' left out.
                sqlSELECT.Append("AND " & propertyColumn & " IN ('1', '2') ")
            Else
                sqlSELECT.Append("AND " & propertyColumn & "=@Property ")
            End If
        End If
        If IsDate(mstrBegDate) Then sqlSELECT.Append("AND " & dateColumn & ">=@BegDate ")
        If IsDate(mstrEndDate) Then sqlSELECT.Append("AND " & dateColumn & "<=@EndDate ")
        sqlSELECT.Append("ORDER BY " & table & "." & idColumn)
        Dim sda As New SqlDataAdapter(sqlSELECT.ToString, ConnectionString)
        ' Every parameter is added whether or not its condition was appended; the ones the SQL
        ' does not reference go unused.
        With sda.SelectCommand.Parameters
            .Add("@BegID", SqlDbType.VarChar, 10).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 11).Value = mstrEndID
            .Add("@Property", SqlDbType.VarChar, 1).Value = mstrProperty
            ' A non-date text is sent as NULL, so the date conversion is never attempted on it.
            .Add("@BegDate", SqlDbType.DateTime).Value = IIf(IsDate(mstrBegDate), mstrBegDate, DBNull.Value)
            .Add("@EndDate", SqlDbType.DateTime).Value = IIf(IsDate(mstrEndDate), mstrEndDate, DBNull.Value)
        End With
        Dim ds As New DataSet
        ' The result table is named after the source table, but callers read it as Tables(0).
        sda.Fill(ds, table)
        Return ds
    End Function
End Class
