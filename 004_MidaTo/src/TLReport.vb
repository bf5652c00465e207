Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL

''' <summary>
''' Document check (report TL200) over a date range: purchases, stock-count slips and sales whose
''' totals do not add up, that have no lines or name unknown products, suppliers or customers;
''' payments and receipts whose totals differ from the amounts written off or that name unknown
''' documents. One row per fault in table "TL200".
''' </summary>
Public Class TLReport
    Inherits DataObject
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "9999/12/31"
    Private mstrCheckTable As String = ""

    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
        End Set
    End Property

    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            mstrEndDate = IIf(IsDate(Value), Value, "9999/12/31").ToString
        End Set
    End Property

    ''' <summary>
    ''' The index of frmTL200's list: "" or "0" all, "1" purchases and stock-count slips, "2" sales,
    ''' "3" payments, "4" receipts.
    ''' </summary>
    Public WriteOnly Property CheckTable() As String
        Set(ByVal Value As String)
            mstrCheckTable = Value
        End Set
    End Property

    Public Function CreateDataset() As DataSet
        Dim ds As New DataSet
        Dim tbl As DataTable = ds.Tables.Add("TL200")
        For Each strName As String In "TableName,DocID,DocDate,ErrorMsg".Split(","c)
            tbl.Columns.Add(strName, GetType(String))
        Next
        Dim blnAll As Boolean = (mstrCheckTable = "" Or mstrCheckTable = "0")
        If blnAll Or mstrCheckTable = "1" Then CheckDocuments(tbl, "進貨", "Purchase", "Supplier")
        If blnAll Or mstrCheckTable = "2" Then CheckDocuments(tbl, "銷貨", "Delivery", "Customer")
        If blnAll Or mstrCheckTable = "3" Then CheckSettlements(tbl, "付款", "AccountPayable", "PaymentID", "PayDate", "PayAmount", "Supplier", "Purchase")
        If blnAll Or mstrCheckTable = "4" Then CheckSettlements(tbl, "收款", "AccountReceivable", "ReceiveID", "ReceiveDate", "ReceiveAmount", "Customer", "Delivery")
        Return ds
    End Function

    Private Function GetDocuments(ByVal strSQL As String) As DataTable
        Dim dtDoc As New DataTable
        Dim sda As New SqlDataAdapter(strSQL, ConnectionString)
        sda.SelectCommand.Parameters.Add("@BegDate", SqlDbType.DateTime).Value = mstrBegDate
        sda.SelectCommand.Parameters.Add("@EndDate", SqlDbType.DateTime).Value = mstrEndDate
        sda.Fill(dtDoc)
        Return dtDoc
    End Function

    ''' <summary>
    ''' strDoc names the tables (Purchase: PurchaseMaster, PurchaseDetail, PurchaseID, ...),
    ''' strPartner the supplier or customer table. Stock-count slips have no partner and their
    ''' amounts follow the cost calculation, so only their lines are checked.
    ''' </summary>
    Private Sub CheckDocuments(ByVal tbl As DataTable, ByVal strTitle As String, ByVal strDoc As String, ByVal strPartner As String)
        Dim sb As New StringBuilder
        Dim strD As String = strDoc & "Detail", strID As String = strDoc & "ID"
        Dim strAmount As String = IIf(strDoc = "Purchase", "PurchaseAmount", "SalesAmount").ToString
        sb.Append("SELECT m." & strID & " AS DocID, CONVERT(varchar,m." & strDoc & "Date,111) AS DocDate, m." & strDoc & "Property AS Property, m.SubTotal, m.ValueAddTax, m.Amount, p." & strPartner & "ID AS FoundID, ")
        sb.Append("(SELECT COUNT(*) FROM " & strD & " d WHERE d." & strID & " = m." & strID & ") AS LineCount, ")
        sb.Append("(SELECT SUM(d." & strAmount & ") FROM " & strD & " d WHERE d." & strID & " = m." & strID & ") AS LineTotal, ")
        sb.Append("(SELECT COUNT(*) FROM " & strD & " d LEFT JOIN Product ON d.ProductID = Product.ProductID WHERE d." & strID & " = m." & strID & " And Product.ProductID IS NULL) AS BadProduct ")
        sb.Append("FROM " & strDoc & "Master m LEFT JOIN " & strPartner & " p ON m." & strPartner & "ID = p." & strPartner & "ID ")
        sb.Append("WHERE m." & strDoc & "Date>=@BegDate And m." & strDoc & "Date<=@EndDate ORDER BY m." & strID)

        For Each dr As DataRow In GetDocuments(sb.ToString).Rows
            Dim blnSlip As Boolean = (strDoc = "Purchase" AndAlso dr("Property").ToString = "4")
            Dim strTitleRow As String = IIf(blnSlip, "盤點", strTitle).ToString
            If CInt(dr("LineCount")) = 0 Then AddFault(tbl, strTitleRow, dr, "無明細資料")
            If CInt(dr("BadProduct")) > 0 Then AddFault(tbl, strTitleRow, dr, "明細品號不存在")
            If Not blnSlip Then
                If IsDBNull(dr("FoundID")) Then AddFault(tbl, strTitleRow, dr, IIf(strPartner = "Supplier", "廠商不存在", "客戶不存在").ToString)
                If CDec(dr("SubTotal")) <> CDec(IIf(IsDBNull(dr("LineTotal")), 0, dr("LineTotal"))) Then AddFault(tbl, strTitleRow, dr, "小計與明細金額合計不符")
                If CDec(dr("Amount")) <> CDec(dr("SubTotal")) + CDec(dr("ValueAddTax")) Then AddFault(tbl, strTitleRow, dr, "總計不等於小計加稅額")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Payments (strTable AccountPayable, strDoc Purchase) or receipts: the total paid must equal
    ''' the amounts written off in the lines, which TotalBalance must hold, and every line must name
    ''' an existing document.
    ''' </summary>
    Private Sub CheckSettlements(ByVal tbl As DataTable, ByVal strTitle As String, ByVal strTable As String, ByVal strID As String, ByVal strDate As String, ByVal strAmount As String, ByVal strPartner As String, ByVal strDoc As String)
        Dim sb As New StringBuilder
        Dim strD As String = strTable & "Detail"
        sb.Append("SELECT m." & strID & " AS DocID, CONVERT(varchar,m." & strDate & ",111) AS DocDate, m." & strAmount & " AS PaidAmount, m.TotalBalance, p." & strPartner & "ID AS FoundID, ")
        sb.Append("(SELECT SUM(d.Balance) FROM " & strD & " d WHERE d." & strID & " = m." & strID & ") AS LineTotal, ")
        sb.Append("(SELECT COUNT(*) FROM " & strD & " d LEFT JOIN " & strDoc & "Master x ON d." & strDoc & "ID = x." & strDoc & "ID WHERE d." & strID & " = m." & strID & " And x." & strDoc & "ID IS NULL) AS BadDoc ")
        sb.Append("FROM " & strTable & "Master m LEFT JOIN " & strPartner & " p ON m." & strPartner & "ID = p." & strPartner & "ID ")
        sb.Append("WHERE m." & strDate & ">=@BegDate And m." & strDate & "<=@EndDate ORDER BY m." & strID)

        For Each dr As DataRow In GetDocuments(sb.ToString).Rows
            Dim decLines As Decimal = CDec(IIf(IsDBNull(dr("LineTotal")), 0, dr("LineTotal")))
            If IsDBNull(dr("FoundID")) Then AddFault(tbl, strTitle, dr, IIf(strPartner = "Supplier", "廠商不存在", "客戶不存在").ToString)
            If CInt(dr("BadDoc")) > 0 Then AddFault(tbl, strTitle, dr, "沖款單號不存在")
            If CDec(dr("TotalBalance")) <> decLines Then AddFault(tbl, strTitle, dr, "沖款總計與明細合計不符")
            If CDec(dr("PaidAmount")) <> decLines Then AddFault(tbl, strTitle, dr, "收付總計與沖款總計不符")
        Next
    End Sub

    Private Sub AddFault(ByVal tbl As DataTable, ByVal strTitle As String, ByVal dr As DataRow, ByVal strMsg As String)
        tbl.Rows.Add(New Object() {strTitle, dr("DocID"), dr("DocDate"), strMsg})
    End Sub
End Class
