' Maps a lookup key to one fixed SELECT statement and fills a DataSet with its rows, under a table
' name tied to that key. The caller may set DataID first. Its value is sent as @CustomerID with
' every query, and only the DeliveryAddress query reads it. Each call builds a new adapter from
' the inherited connection string, so nothing but the DataID value is kept between calls.
Imports System.Text
Imports System.Data.SqlClient
Imports SBPDAL.SBPDAL
Public Class SelectData
    Inherits SBPDAL.DataObject

#Region " 變數宣告區 "

#End Region

#Region " Properties "
    Public WriteOnly Property DataID() As String
        Set(ByVal Value As String)
            _mStrDataID = Value
        End Set
    End Property
    Private _mStrDataID As String
#End Region

#Region " Methods "
    ''' <summary>
    ''' Returns a DataSet with one table named after the chosen query. For example, DataValue
    ''' "ProductID" gives a table "Product" with ProductID, ProductName, Price and Quantity, ordered
    ''' by ProductID. DataValue must equal one of the Case strings below.
    ''' </summary>
    Public Function CreateDataSet(ByVal DataValue As String) As DataSet
        Dim ds As New DataSet
        Dim sda As SqlDataAdapter
        Dim strTable As String
        Dim myBuf As New StringBuilder()

        ' Database errors are passed to the caller. Other errors are swallowed, so an unknown
        ' DataValue returns an empty DataSet.
        Try
            myBuf.Remove(0, myBuf.Length)
            Select Case DataValue
                Case "SupplierID"
                    strTable = "Supplier"
                    myBuf.Append("Select SupplierID , SupplierAttribName,Phone1,ContactName1 FROM Supplier Order by SupplierID")
                Case "CustomerID"
                    strTable = "Customer"
                    myBuf.Append("Select * FROM Customer Order by CustomerID")
                Case "DeliveryAddress"
                    ' Shares the Customer table name with the CustomerID key, but returns only the
                    ' name and three address columns for the one customer given by DataID.
                    strTable = "Customer"
                    myBuf.Append("Select CustomerAttribName,CustomerAddress,DeliveryAddress,InvoiceAddress FROM Customer ")
                    myBuf.Append("WHERE CustomerID=@CustomerID Order by CustomerID")
                ' Both keys run the same SalesMan query, so a caller cannot tell them apart from
                ' the result.
                Case "EmployeeID", "SalesManID"
                    strTable = "SalesMan"
                    myBuf.Append("Select SalesManID,ChineseName,MobilePhone From SalesMan Order by SalesManID")
                Case "Modules"
                    strTable = "Modules"
                    myBuf.Append("Select ModuleID , ModuleName FROM Modules ORDER BY ModuleID")
                Case "UserID"
                    strTable = "Users"
                    myBuf.Append("SELECT UserID, UserName  FROM Users Order By UserID ")
                Case "ProductID"
                    strTable = "Product"
                    myBuf.Append("Select ProductID , ProductName ,Price , Quantity  FROM Product ORDER BY ProductID")
                Case "HProductID"
                    strTable = "Product"
                    ' Rows with an empty HProductID are left out, and so are NULL ones, because a
                    ' comparison with NULL is never true. The second sort key orders items that
                    ' share an HProductID.
                    myBuf.Append("Select HProductID , HItemSpec, ProductID, ProductName   FROM Product WHERE HProductID<>''  ORDER BY HProductID,HItemSpec")
                Case "IndustryID"
                    strTable = "SetIndustry"
                    myBuf.Append("Select IndustryID , IndustryName FROM SetIndustry ORDER BY IndustryID")
                Case "DeliveryID"
                    strTable = "DeliveryMaster"
                    ' A DeliveryProperty of 1 is labelled as a sale and every other value as a
                    ' return, so this column comes back as text rather than the stored code.
                    myBuf.Append("Select DeliveryID,(CASE DeliveryProperty WHEN 1 THEN '銷貨' ELSE '銷退' END) AS DeliveryProperty,DeliveryDate,CustomerAttribName,DeliveryMaster.InvoiceNo  FROM DeliveryMaster ")
                    myBuf.Append("LEFT JOIN Customer ON DeliveryMaster.CustomerID = Customer.CustomerID ")
                    myBuf.Append("ORDER BY DeliveryID")
                Case "DeliveryNotes"
                    strTable = "DeliveryNotes"
                    ' Returns distinct non-null notes with no ordering. Unlike QuotationNotes, it
                    ' keeps empty strings.
                    myBuf.Append("Select Distinct Notes  FROM DeliveryMaster WHERE Not Notes  is null ")
                Case "PurchaseID"
                    strTable = "PurchaseMaster"
                    myBuf.Append("Select PurchaseID,(CASE PurchaseProperty WHEN 1 THEN '進貨' ELSE '進退' END) AS PurchaseProperty,PurchaseDate,SupplierAttribName,PurchaseMaster.InvoiceNo  FROM PurchaseMaster ")
                    myBuf.Append("LEFT JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    ' This key keeps rows with PurchaseProperty below 4 and PurchaseAjustID keeps
                    ' rows equal to 4. Rows equal to 4 still get the return label from the CASE,
                    ' because they are not 1.
                    myBuf.Append("Where PurchaseProperty <'4' ")
                    myBuf.Append("ORDER BY PurchaseID")
                Case "PurchaseAjustID"
                    strTable = "PurchaseMaster"
                    myBuf.Append("Select PurchaseID,(CASE PurchaseProperty WHEN 1 THEN '進貨' ELSE '進退' END) AS PurchaseProperty,PurchaseDate,SupplierAttribName,PurchaseMaster.InvoiceNo  FROM PurchaseMaster ")
                    myBuf.Append("LEFT JOIN Supplier ON PurchaseMaster.SupplierID = Supplier.SupplierID ")
                    myBuf.Append("Where PurchaseProperty ='4' ")
                    myBuf.Append("ORDER BY PurchaseID")
                Case "QuotationNo"
                    strTable = "QuotationMaster"
                    myBuf.Append("Select QuotationNo,QuotationDate,CustomerAttribName,ProjectName  FROM QuotationMaster ")
                    myBuf.Append("LEFT JOIN Customer ON QuotationMaster.CustomerID = Customer.CustomerID ")
                    myBuf.Append("ORDER BY QuotationNo")
                Case "QuotationNotes"
                    strTable = "QuotationNotes"
                    myBuf.Append("Select Distinct Notes  FROM QuotationMaster WHERE Not Notes  is null And Notes <>'' ")
                Case "QuotationProjectName"
                    strTable = "QuotationProjectName"
                    myBuf.Append("Select Distinct ProjectName  FROM QuotationMaster WHERE Not ProjectName  is null And ProjectName <>'' ")
                Case "PayMode"
                    strTable = "PayMode"
                    myBuf.Append("Select Distinct PayMode  FROM QuotationMaster WHERE Not PayMode  is null And PayMode <>'' ")
                Case "AdjustNo"
                    strTable = "AdjustMaster"
                    myBuf.Append("Select AdjustNo,AdjustDate FROM AdjustMaster ")
                    myBuf.Append("ORDER BY AdjustNo")
                Case "ReceiveID"
                    strTable = "AccountReceivableMaster"
                    ' Both joins are LEFT joins, so a receipt with no matching customer or bank is
                    ' still listed, with NULL names.
                    myBuf.Append("Select ReceiveID,ReceiveDate,CustomerAttribName,BankAttribName FROM AccountReceivableMaster ")
                    myBuf.Append("LEFT JOIN Customer ON AccountReceivableMaster.CustomerID = Customer.CustomerID ")
                    myBuf.Append("LEFT JOIN Bank ON AccountReceivableMaster.BankID = Bank.BankID ")
                    myBuf.Append("ORDER BY ReceiveID")
                Case "RecCheckNo"
                    strTable = "AccountReceivableMaster"
                    ' Lists the note numbers held on receivable records, ordered by NoteNo, with
                    ' the same customer and bank joins as ReceiveID.
                    myBuf.Append("Select NoteNo,DueDate,BankAttribName,AccountNo,CustomerAttribName FROM AccountReceivableMaster ")
                    myBuf.Append("LEFT JOIN Customer ON AccountReceivableMaster.CustomerID = Customer.CustomerID ")
                    myBuf.Append("LEFT JOIN Bank ON AccountReceivableMaster.BankID = Bank.BankID ")
                    myBuf.Append("ORDER BY NoteNo")
                Case "PaymentID"
                    strTable = "AccountPayableMaster"
                    myBuf.Append("Select PaymentID,PayDate,SupplierAttribName,BankAttribName FROM AccountPayableMaster ")
                    myBuf.Append("LEFT JOIN Supplier ON AccountPayableMaster.SupplierID = Supplier.SupplierID ")
                    myBuf.Append("LEFT JOIN Bank ON AccountPayableMaster.BankID = Bank.BankID ")
                    myBuf.Append("ORDER BY PaymentID")
                Case "PayCheckNo"
                    strTable = "AccountPayableMaster"
                    myBuf.Append("Select NoteNo,DueDate,BankAttribName,AccountNo,SupplierAttribName FROM AccountPayableMaster ")
                    myBuf.Append("LEFT JOIN Supplier ON AccountPayableMaster.SupplierID = Supplier.SupplierID ")
                    myBuf.Append("LEFT JOIN Bank ON AccountPayableMaster.BankID = Bank.BankID ")
                    myBuf.Append("ORDER BY NoteNo")
                Case "BankID"
                    strTable = "Bank"
                    myBuf.Append("Select * FROM Bank ORDER BY BankID ")
            End Select
            ' Given a connection string rather than an open connection, Fill opens and closes its
            ' own connection for this one call.
            sda = New SqlDataAdapter(myBuf.ToString, Me.ConnectionString)
            ' Every query gets this parameter, and the ones that do not name @CustomerID ignore
            ' it. If DataID was never set, an empty string is sent, so DeliveryAddress then
            ' matches only a customer whose CustomerID is empty.
            sda.SelectCommand.Parameters.AddWithValue("@CustomerID", If(_mStrDataID, ""))
            ' The table name comes from the Case, so the caller can look the result up by name,
            ' e.g. ds.Tables("Customer") after either CustomerID or DeliveryAddress.
            sda.Fill(ds, strTable)
        Catch ex As SqlException
            Throw
        Catch ex As Exception
        End Try
        Return ds
    End Function
#End Region

End Class
