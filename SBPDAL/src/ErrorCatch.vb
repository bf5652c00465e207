''' <summary>
''' Turns column names and SQL Server error numbers into the texts the forms show.
''' </summary>
Public Class ErrorCatch
    Private Shared ReadOnly mFieldNames As String(,) = { _
        {"CustomerID", "客戶編號"}, {"CustomerAttribName", "客戶名稱"}, {"SupplierID", "廠商編號"}, _
        {"SupplierAttribName", "廠商名稱"}, {"SalesManID", "業務員編號"}, {"EmployeeID", "業務員編號"}, _
        {"ProductID", "品名編號"}, {"ProductName", "品名"}, {"BankID", "銀行編號"}, _
        {"BankAttribName", "銀行名稱"}, {"UserID", "使用者編號"}, {"UserName", "使用者名稱"}, _
        {"ModuleID", "模組代號"}, {"ModuleName", "模組名稱"}, {"ProgramID", "程式代號"}, _
        {"DeliveryID", "銷貨單號"}, {"DeliveryDate", "銷貨日期"}, {"PurchaseID", "進貨單號"}, _
        {"PurchaseDate", "進貨日期"}, {"AdjustNo", "盤點單號"}, {"AdjustDate", "盤點日期"}, _
        {"PaymentID", "付款單號"}, {"PayDate", "付款日期"}, {"ReceiveID", "收款單號"}, _
        {"ReceiveDate", "收款日期"}, {"QuotationNo", "報價單號"}, {"QuotationDate", "報價日期"}, _
        {"InvoiceNo", "發票號碼"}, {"InvoiceDate", "發票日期"}, {"UnifyNo", "統一編號"}}

    ''' <summary>The caption of a column as the forms label it; unknown names come back unchanged.</summary>
    Public Function GetCHFieldName(ByVal ColumnID As String) As String
        For i As Integer = 0 To mFieldNames.GetUpperBound(0)
            If String.Compare(mFieldNames(i, 0), ColumnID, True) = 0 Then Return mFieldNames(i, 1)
        Next
        Return ColumnID
    End Function

    ''' <summary>The text for an SQL Server error number; other numbers keep ErrMsg.</summary>
    Public Function ShowErrorMsgBox(ByVal ErrNo As Integer, ByVal ErrMsg As String) As String
        Select Case ErrNo
            Case 2627, 2601
                Return "資料重複, 編號已經存在!!"
            Case 547
                Return "資料仍被其他資料參照或不符合檢查條件, 無法存檔!!"
            Case 515
                Return "必要欄位未輸入資料!!"
            Case 8152
                Return "輸入的資料超過欄位長度!!"
            Case -2
                Return "資料庫連線逾時!!"
            Case 18456, 4060, 53
                Return "無法連線到資料庫伺服器!!"
        End Select
        Return ErrMsg
    End Function
End Class
