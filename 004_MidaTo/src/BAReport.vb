' Builds filtered master-data datasets from SQL Server, one per report code. Callers first set the
' write-only filter properties, then call CreateDataSet with a report code. The method picks the
' table for that code, appends a WHERE condition only for each filter that is non-empty, binds
' matching parameters, and fills a DataSet table named after the source table. Filter values live
' in instance fields and are never reset, so one instance carries its filters from call to call.
Imports System.Data.SqlClient
Imports System.Text

Imports SBPDAL


''' <summary>
''' The base class supplies the connection string that every query here runs against.
''' </summary>
Public Class BAReport
    Inherits SBPDAL.DataObject

    ''' <summary>
    ''' Replaced with a new adapter for each report inside CreateDataSet; as a field it still holds
    ''' the last adapter after the call returns.
    ''' </summary>
    Private sdaBA As SqlDataAdapter
    ''' <summary>
    ''' Read once from the base class when the instance is created, so a later change to the base
    ''' ConnectionString does not reach these queries.
    ''' </summary>
    Private StrConnectionString As String = MyBase.ConnectionString

    ''' <summary>
    ''' With BegID left empty and EndID never set, the ID range runs from the empty string up to a
    ''' single Chr(255) character, leaving the ID bounds wide open.
    ''' </summary>
    Private mstrBegID As String = ""
    Private mstrEndID As String = Chr(255)
    ''' <summary>
    ''' In each of these date fields, an empty string means that bound is left out of the query. A
    ''' non-empty value is bound to a DateTime parameter, so it must be text SqlClient can convert
    ''' to a date; otherwise Fill raises the conversion error.
    ''' </summary>
    Private mstrBegDate As String = ""
    Private mstrEndDate As String = ""
    Private mstrBegDelDate As String = ""
    Private mstrEndDelDate As String = ""
    ''' <summary>
    ''' When True, BA240 keeps only products whose Quantity is at or below SafeStock.
    ''' </summary>
    Private mblnLessSafeStock As Boolean = False
    ''' <summary>
    ''' Several reports share this field, each against a different column: an exact ChineseName
    ''' match in BA210, and a substring LIKE on the attrib-name column of Customer, Supplier and
    ''' Bank.
    ''' </summary>
    Private mstrName As String = ""
    Private mstrUnifyNo As String = ""
    Private mstrContactPhone1 As String = ""
    Private mstrContactPhone2 As String = ""
    Private mstrCustomerAddress As String = ""
    Private mstrBegPurDate As String = ""
    Private mstrEndPurDate As String = ""
    Private mstrCompanyAddress As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Appending Chr(255) lets the upper bound take in IDs that extend the given prefix.
            ' For example, EndID "C005" is stored as "C005" plus Chr(255), so "C0051" still
            ' satisfies ID <= @EndID wherever Chr(255) sorts after the ID characters.
            mstrEndID = Value & Chr(255)
        End Set
    End Property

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

    Public WriteOnly Property BegDelDate() As String
        Set(ByVal Value As String)
            mstrBegDelDate = Value
        End Set
    End Property

    Public WriteOnly Property EndDelDate() As String
        Set(ByVal Value As String)
            mstrEndDelDate = Value
        End Set
    End Property

    Public WriteOnly Property LessSafeStock() As Boolean
        Set(ByVal Value As Boolean)
            mblnLessSafeStock = Value
        End Set
    End Property

    Public WriteOnly Property Name() As String
        Set(ByVal Value As String)
            mstrName = Value
        End Set
    End Property

    Public WriteOnly Property UnifyNo() As String
        Set(ByVal Value As String)
            mstrUnifyNo = Value
        End Set
    End Property
    Public WriteOnly Property ContactPhone1() As String
        Set(ByVal Value As String)
            mstrContactPhone1 = Value
        End Set
    End Property
    Public WriteOnly Property ContactPhone2() As String
        Set(ByVal Value As String)
            mstrContactPhone2 = Value
        End Set
    End Property
    Public WriteOnly Property CustomerAddress() As String
        Set(ByVal Value As String)
            mstrCustomerAddress = Value
        End Set
    End Property
    Public WriteOnly Property BegPurDate() As String
        Set(ByVal value As String)
            mstrBegPurDate = value
        End Set
    End Property
    Public WriteOnly Property EndPurDate() As String
        Set(ByVal Value As String)
            mstrEndPurDate = Value
        End Set
    End Property
    Public WriteOnly Property CompanyAddress() As String
        Set(ByVal Value As String)
            mstrCompanyAddress = Value
        End Set
    End Property

    ''' <summary>
    ''' The report code selects the source: BA240 reads Product, BA210 reads SalesMan, BA220, BA221
    ''' and BA222 share one Customer query joined to SalesMan, BA230 reads Supplier and BA250 reads
    ''' Bank. The result is a new DataSet holding one table named Product, SalesMan, Customer,
    ''' Supplier or Bank, filled from the query built for that code.
    ''' </summary>
    Public Function CreateDataSet(ByVal strReportName As String) As DataSet
        Dim objDataSet As New DataSet
        Dim strSQL As New System.Text.StringBuilder
        Dim strItem As String

        Try
            strSQL.Remove(0, strSQL.Length)
            strSQL.Remove(0, strSQL.Length)

            Select Case strReportName

                Case "BA240"
                    strItem = "Product"
                    strSQL.Append("SELECT * FROM Product ")
                    strSQL.Append("WHERE ProductID>=@BegProductID And ProductID<=@EndProductID ")
                    ' Each optional condition begins with "And", so it can follow the
                    ' always-present ID range. Any mix of the four dates and the safe-stock flag
                    ' can be combined.
                    If mstrBegDate <> "" Then
                        strSQL.Append("And LastPurchaseDate >=@BegDate ")
                    End If
                    If mstrEndDate <> "" Then
                        strSQL.Append("And LastPurchaseDate<=@EndDate ")
                    End If
                    If mstrBegDelDate <> "" Then
                        strSQL.Append("And LastDeliveryDate >=@BegDelDate ")
                    End If
                    If mstrEndDelDate <> "" Then
                        strSQL.Append("And LastDeliveryDate<=@EndDelDate ")
                    End If
                    If mblnLessSafeStock = True Then
                        strSQL.Append("And Quantity <=SafeStock ")
                    End If

                    sdaBA = New SqlDataAdapter(strSQL.ToString, StrConnectionString)
                    With sdaBA.SelectCommand
                        ' The two range parameters always bind. Each date parameter is added only
                        ' when its clause was appended above, which keeps the parameter list in
                        ' step with the SQL text.
                        .Parameters.Add("@BegProductID", SqlDbType.VarChar, 20)
                        .Parameters.Add("@EndProductID", SqlDbType.VarChar, 20)
                        .Parameters("@BegProductID").Value = mstrBegID
                        .Parameters("@EndProductID").Value = mstrEndID
                        If mstrBegDate <> "" Then
                            .Parameters.Add("@BegDate", SqlDbType.DateTime, 10)
                            .Parameters("@BegDate").Value = mstrBegDate
                        End If
                        If mstrEndDate <> "" Then
                            .Parameters.Add("@EndDate", SqlDbType.DateTime, 10)
                            .Parameters("@EndDate").Value = mstrEndDate
                        End If
                        If mstrBegDelDate <> "" Then
                            .Parameters.Add("@BegDelDate", SqlDbType.DateTime, 10)
                            .Parameters("@BegDelDate").Value = mstrBegDelDate
                        End If
                        If mstrEndDelDate <> "" Then
                            .Parameters.Add("@EndDelDate", SqlDbType.DateTime, 10)
                            .Parameters("@EndDelDate").Value = mstrEndDelDate
                        End If
                    End With
                    '庫存資料維護作業

                Case "BA210"
                    strItem = "SalesMan"
                    strSQL.Append("SELECT * FROM SalesMan ")
                    strSQL.Append("WHERE SalesManID>=@BegID And SalesManID <=@EndID ")
                    ' Unlike the other reports, the name filter here is an exact equality, not a
                    ' substring match.
                    If mstrName <> "" Then
                        strSQL.Append("And ChineseName = @ChineseName")
                    End If
                    sdaBA = New SqlDataAdapter(strSQL.ToString, StrConnectionString)
                    With sdaBA.SelectCommand
                        .Parameters.Add("@BegID", SqlDbType.VarChar, 8)
                        .Parameters.Add("@EndID", SqlDbType.VarChar, 8)
                        ' The name parameter is declared and set every time. When mstrName is
                        ' empty it carries an empty value that the SQL text never references.
                        .Parameters.Add("@ChineseName", SqlDbType.NVarChar, 8)
                        .Parameters("@BegID").Value = mstrBegID
                        .Parameters("@EndID").Value = mstrEndID
                        .Parameters("@ChineseName").Value = mstrName
                    End With
                    '業務員資料作業
                Case "BA220", "BA221", "BA222"
                    strItem = "Customer"
                    ' The LEFT OUTER JOIN keeps customers that have no matching salesman; for
                    ' those rows the joined ChineseName column comes back as NULL.
                    strSQL.Append("SELECT Customer.* ,SalesMan.ChineseName FROM Customer ")
                    strSQL.Append("LEFT OUTER JOIN SalesMan ON Customer.SalesManID = SalesMan.SalesManID ")
                    sdaBA = New SqlDataAdapter(strSQL.ToString, StrConnectionString)
                    strSQL.Append("WHERE CustomerID>=@BegID And CustomerID<=@EndID ")
                    If mstrBegDelDate <> "" Then
                        strSQL.Append("AND LastDeliveryDate>=@BegDelDate ")
                    End If
                    If mstrEndDelDate <> "" Then
                        strSQL.Append("AND LastDeliveryDate <=@EndDelDate ")
                    End If

                    If mstrUnifyNo <> "" Then
                        ' The unified number must match InvoiceNo exactly. The name, phone and
                        ' address filters below use LIKE instead.
                        strSQL.Append("AND InvoiceNo = @UnifyNo ")
                    End If
                    If mstrName <> "" Then
                        strSQL.Append("AND CustomerAttribName LIKE @CustomerAttribName ")
                    End If
                    If mstrContactPhone1 <> "" Then
                        strSQL.Append("AND ContactPhone1 LIKE @ContactPhone1 ")
                    End If
                    If mstrContactPhone2 <> "" Then
                        strSQL.Append("AND ContactPhone2 LIKE @ContactPhone2 ")
                    End If
                    If mstrCustomerAddress <> "" Then
                        strSQL.Append("AND CustomerAddress LIKE @CustomerAddress ")
                    End If
                    ' The ORDER BY must come after every optional condition, so it is appended
                    ' last.
                    strSQL.Append("ORDER BY CustomerID;")
                    sdaBA = New SqlDataAdapter(strSQL.ToString, StrConnectionString)
                    With sdaBA.SelectCommand
                        ' All nine parameters are declared no matter which filters were appended.
                        ' The WHERE text alone decides which of them take effect.
                        .Parameters.Add("@BegID", SqlDbType.VarChar, 8)
                        .Parameters.Add("@EndID", SqlDbType.VarChar, 8)
                        .Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8)
                        .Parameters.Add("@CustomerAttribName", SqlDbType.NVarChar, 22)
                        .Parameters.Add("@ContactPhone1", SqlDbType.VarChar, 22)
                        .Parameters.Add("@ContactPhone2", SqlDbType.VarChar, 22)
                        .Parameters.Add("@CustomerAddress", SqlDbType.NVarChar, 62)
                        .Parameters.Add("@BegDelDate", SqlDbType.DateTime, 10)
                        .Parameters.Add("@EndDelDate", SqlDbType.DateTime, 10)


                        .Parameters("@BegID").Value = mstrBegID
                        .Parameters("@EndID").Value = mstrEndID
                        .Parameters("@UnifyNo").Value = mstrUnifyNo
                        ' Wrapping the value in % makes each LIKE a contains-match; for example, a
                        ' name of "Lin" becomes "%Lin%" and matches any attrib name with "Lin"
                        ' anywhere in it.
                        .Parameters("@CustomerAttribName").Value = "%" & mstrName & "%"
                        .Parameters("@ContactPhone1").Value = "%" & mstrContactPhone1 & "%"
                        .Parameters("@ContactPhone2").Value = "%" & mstrContactPhone2 & "%"
                        .Parameters("@CustomerAddress").Value = "%" & mstrCustomerAddress & "%"
                        ' An empty date is sent as DBNull. That is harmless, because the matching
                        ' date clause was not appended when the field is empty.
                        .Parameters("@BegDelDate").Value = IIf(mstrBegDelDate = "", DBNull.Value, mstrBegDelDate)
                        .Parameters("@EndDelDate").Value = IIf(mstrEndDelDate = "", DBNull.Value, mstrEndDelDate)
                    End With


                Case "BA230"
                    strItem = "Supplier"
                    ' CONVERT with style 111 returns LastPurchaseDate as yyyy/mm/dd text, so this
                    ' DataSet column holds strings rather than dates. The column keeps its name
                    ' through the alias.
                    strSQL.Append("SELECT SupplierID, SupplierAttribName, SupplierName, InvoiceNo, Owner, RocID, Phone1, Phone2, Fax, ContactName1, ContactName2, CompanyAddress, DeliveryAddress, InvoiceAddress, CONVERT(varchar,LastPurchaseDate,111) AS LastPurchaseDate, PayDays, Prepaid FROM Supplier ")
                    strSQL.Append("WHERE SupplierID>=@BegID And SupplierID<=@EndID ")
                    ' Supplier filters on purchase dates (BegPurDate/EndPurDate), whereas Customer
                    ' filters on delivery dates.
                    If mstrBegPurDate <> "" Then
                        strSQL.Append("AND LastPurchaseDate>=@BegPurDate ")
                    End If
                    If mstrEndPurDate <> "" Then
                        strSQL.Append("AND LastPurchaseDate <=@EndPurDate ")
                    End If

                    If mstrUnifyNo <> "" Then
                        strSQL.Append("AND InvoiceNo = @UnifyNo ")
                    End If
                    If mstrName <> "" Then
                        strSQL.Append("AND SupplierAttribName LIKE @SupplierAttribName ")
                    End If
                    If mstrContactPhone1 <> "" Then
                        strSQL.Append("AND Phone1 LIKE @ContactPhone1 ")
                    End If
                    If mstrContactPhone2 <> "" Then
                        strSQL.Append("AND Phone2 LIKE @ContactPhone2 ")
                    End If
                    ' Supplier matches its address filter against CompanyAddress, set through the
                    ' CompanyAddress property, not CustomerAddress.
                    If mstrCompanyAddress <> "" Then
                        strSQL.Append("AND CompanyAddress LIKE @CompanyAddress ")
                    End If

                    strSQL.Append("ORDER BY SupplierID;")
                    sdaBA = New SqlDataAdapter(strSQL.ToString, StrConnectionString)
                    With sdaBA.SelectCommand
                        .Parameters.Add("@BegID", SqlDbType.VarChar, 8)
                        .Parameters.Add("@EndID", SqlDbType.VarChar, 8)
                        .Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8)
                        .Parameters.Add("@SupplierAttribName", SqlDbType.NVarChar, 22)
                        .Parameters.Add("@ContactPhone1", SqlDbType.VarChar, 22)
                        .Parameters.Add("@ContactPhone2", SqlDbType.VarChar, 22)
                        .Parameters.Add("@CompanyAddress", SqlDbType.NVarChar, 62)
                        .Parameters.Add("@BegPurDate", SqlDbType.DateTime, 10)
                        .Parameters.Add("@EndPurDate", SqlDbType.DateTime, 10)


                        .Parameters("@BegID").Value = mstrBegID
                        .Parameters("@EndID").Value = mstrEndID
                        .Parameters("@UnifyNo").Value = mstrUnifyNo
                        .Parameters("@SupplierAttribName").Value = "%" & mstrName & "%"
                        .Parameters("@ContactPhone1").Value = "%" & mstrContactPhone1 & "%"
                        .Parameters("@ContactPhone2").Value = "%" & mstrContactPhone2 & "%"

                        .Parameters("@CompanyAddress").Value = "%" & mstrCompanyAddress & "%"
                        ' As with Customer, an empty purchase date is sent as DBNull and has no
                        ' effect, because its clause is absent.
                        .Parameters("@BegPurDate").Value = IIf(mstrBegPurDate = "", DBNull.Value, mstrBegPurDate)
                        .Parameters("@EndPurDate").Value = IIf(mstrEndPurDate = "", DBNull.Value, mstrEndPurDate)
                    End With
                    '銀行資料維護作業
                Case "BA250"
                    strItem = "Bank"
                    strSQL.Append("SELECT BankID, BankAttribName, BankName, AccItemID FROM Bank ")
                    strSQL.Append("WHERE BankID>=@BegID And BankID<=@EndID ")
                    If mstrName <> "" Then
                        strSQL.Append("AND BankAttribName LIKE @BankAttribName ")
                    End If
                    strSQL.Append("ORDER BY BankID;")
                    sdaBA = New SqlDataAdapter(strSQL.ToString, StrConnectionString)
                    With sdaBA.SelectCommand
                        .Parameters.Add("@BegID", SqlDbType.VarChar, 8)
                        .Parameters.Add("@EndID", SqlDbType.VarChar, 8)
                        ' The bank name pattern is bound as a 100-character VarChar, unlike the
                        ' 22-character NVarChar used for the Customer and Supplier names.
                        .Parameters.Add("@BankAttribName", SqlDbType.VarChar, 100)

                        .Parameters("@BegID").Value = mstrBegID
                        .Parameters("@EndID").Value = mstrEndID
                        .Parameters("@BankAttribName").Value = "%" & mstrName & "%"
                    End With

            End Select

            ' The adapter was built from a connection string, so Fill opens its own connection and
            ' closes it again. It loads the rows into a table named by strItem.
            sdaBA.Fill(objDataSet, strItem)

        Catch ex As SqlException
            ' The SqlException is passed on to the caller.
            Throw
        End Try

        ' The caller receives the DataSet only after a successful fill; on a SqlException the
        ' catch above rethrows, so nothing is returned.
        Return objDataSet

    End Function

End Class
