Imports System.Data.SqlClient

''' <summary>
''' Look-ups the document forms make while a user types: names behind IDs, product prices and
''' the date range of a document table.
''' </summary>
Public Class GetData
    Inherits DataObject

    ''' <summary>
    ''' Runs a sp_Get*Date procedure with @MinMax "Min" or "Max"; "" when it fails or finds
    ''' nothing, so callers fall back on their own default date.
    ''' </summary>
    Public Function RunGetDate_SP(ByVal MinMax As String, ByVal spName As String) As String
        Dim cnn As New SqlConnection(ConnectionString)
        Try
            Dim cmd As New SqlCommand(spName, cnn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@MinMax", SqlDbType.NVarChar, 10).Value = MinMax
            cnn.Open()
            Dim objResult As Object = cmd.ExecuteScalar()
            If objResult Is Nothing OrElse IsDBNull(objResult) Then Return ""
            Return CStr(objResult)
        Catch ex As Exception
            Return ""
        Finally
            cnn.Close()
        End Try
    End Function

    ''' <summary>The customer's row with its salesman's ChineseName; closing the reader closes the connection.</summary>
    Public Function GetCustomerData(ByVal CustomerID As String) As SqlDataReader
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("SELECT Customer.*, SalesMan.ChineseName FROM Customer LEFT OUTER JOIN SalesMan ON Customer.SalesManID = SalesMan.SalesManID WHERE Customer.CustomerID = @CustomerID", cnn)
        cmd.Parameters.Add("@CustomerID", SqlDbType.VarChar, 8).Value = CustomerID
        cnn.Open()
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    Public Function GetCustomerData(ByVal CustomerID As String, ByVal FieldName As String) As String
        Return GetField("Customer", "CustomerID", CustomerID, FieldName)
    End Function

    Public Function GetSupplierData(ByVal SupplierID As String, ByVal FieldName As String) As String
        Return GetField("Supplier", "SupplierID", SupplierID, FieldName)
    End Function

    Public Function GetSalesManData(ByVal SalesManID As String, ByVal FieldName As String) As String
        Return GetField("SalesMan", "SalesManID", SalesManID, FieldName)
    End Function

    ''' <summary>Customers with the given unified business number (統一編號).</summary>
    Public Function GetCustomerData2(ByVal UnifyNo As String) As DataSet
        Return GetByUnifyNo("Customer", UnifyNo)
    End Function

    Public Function GetSupplierData2(ByVal UnifyNo As String) As DataSet
        Return GetByUnifyNo("Supplier", UnifyNo)
    End Function

    ''' <summary>{ProductID, ProductName, Unit, Price}; the name slots stay "" for an unknown ID.</summary>
    Public Function GetProductName(ByVal ProductID As String) As String()
        Dim strResult() As String = {ProductID, "", "", "0"}
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("SELECT ProductID, ProductName, Unit, Price FROM Product WHERE ProductID = @ProductID", cnn)
        cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20).Value = ProductID
        cnn.Open()
        Dim dr As SqlDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read Then
            For i As Integer = 0 To 3
                If Not dr.IsDBNull(i) Then strResult(i) = CStr(dr(i))
            Next
        End If
        dr.Close()
        Return strResult
    End Function

    ''' <summary>
    ''' As GetProductName, plus a fifth slot: the price and discount of the customer's latest
    ''' delivery of the product replace the list price when there is one.
    ''' </summary>
    Public Function GetProductName_new(ByVal ProductID As String, ByVal CustomerID As String) As String()
        Dim strProduct() As String = GetProductName(ProductID)
        Dim strResult() As String = {strProduct(0), strProduct(1), strProduct(2), strProduct(3), Nothing}
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("SELECT TOP 1 DeliveryDetail.SalesUnitPrice, DeliveryDetail.DiscountRate FROM DeliveryDetail INNER JOIN DeliveryMaster ON DeliveryDetail.DeliveryID = DeliveryMaster.DeliveryID WHERE DeliveryMaster.CustomerID = @CustomerID AND DeliveryDetail.ProductID = @ProductID ORDER BY DeliveryMaster.DeliveryDate DESC, DeliveryMaster.DeliveryID DESC, DeliveryDetail.SEQ DESC", cnn)
        cmd.Parameters.Add("@CustomerID", SqlDbType.VarChar, 8).Value = CustomerID
        cmd.Parameters.Add("@ProductID", SqlDbType.VarChar, 20).Value = ProductID
        cnn.Open()
        Dim dr As SqlDataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If dr.Read Then
            If Not dr.IsDBNull(0) Then strResult(3) = CStr(dr(0))
            If Not dr.IsDBNull(1) Then strResult(4) = CStr(dr(1))
        End If
        dr.Close()
        Return strResult
    End Function

    ''' <summary>One column of one row; "" when the row is missing. FieldName goes into the SQL text.</summary>
    Private Function GetField(ByVal TableName As String, ByVal KeyName As String, ByVal KeyValue As String, ByVal FieldName As String) As String
        Dim cnn As New SqlConnection(ConnectionString)
        Dim cmd As New SqlCommand("SELECT " & FieldName & " FROM " & TableName & " WHERE " & KeyName & " = @ID", cnn)
        cmd.Parameters.Add("@ID", SqlDbType.VarChar, 20).Value = KeyValue
        Try
            cnn.Open()
            Dim objResult As Object = cmd.ExecuteScalar()
            If objResult Is Nothing OrElse IsDBNull(objResult) Then Return ""
            Return CStr(objResult)
        Finally
            cnn.Close()
        End Try
    End Function

    Private Function GetByUnifyNo(ByVal TableName As String, ByVal UnifyNo As String) As DataSet
        Dim ds As New DataSet
        Dim sda As New SqlDataAdapter("SELECT * FROM " & TableName & " WHERE InvoiceNo = @UnifyNo", ConnectionString)
        sda.SelectCommand.Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8).Value = UnifyNo
        sda.Fill(ds, TableName)
        Return ds
    End Function
End Class
