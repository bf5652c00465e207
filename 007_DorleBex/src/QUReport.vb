' Builds and runs the quotation report query and returns the joined master, detail, product,
' customer and salesman rows in a DataSet. The rows are filtered by quotation number range, date
' range, customer and salesman. Callers set the write-only properties first, and each one keeps
' its value in a private field. AddSelectCommand_parm turns those fields into SQL parameters when
' CreateDataSet runs. Unset properties keep defaults that let every quotation through, and an
' empty customer ID or name turns that filter off.
Imports System.Text
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports SBPDAL.SBPDAL
Public Class QUReport
    Inherits SBPDAL.DataObject
    Private mstrBegID As String = ""   '單據起號 
    ''' <summary>
    ''' Default upper bound for the number range. EndID replaces it with the given value plus
    ''' Chr(255).
    ''' </summary>
    Private mstrEndID As String = Chr(255) '單據迄號
    Private mstrBegDate As String = "1911/1/1"  '開始日期{預設值}
    Private mstrEndDate As String = "2070/12/31" '結束日期{預設值}
    ''' <summary>
    ''' Adds all seven filter parameters to the command. It must run after the query text is set and
    ''' before Fill, and the query names each of them.
    ''' </summary>
    Private Sub AddSelectCommand_parm(ByVal cmd As SqlClient.SqlCommand)
        With cmd.Parameters
            .Add("@BegDate", SqlDbType.DateTime, 10).Value = mstrBegDate
            .Add("@EndDate", SqlDbType.DateTime, 10).Value = mstrEndDate
            ' The sizes of 12 here and 10 for @CustomerID cap the ID strings sent to the server at
            ' that many characters.
            .Add("@BegID", SqlDbType.VarChar, 12).Value = mstrBegID
            .Add("@EndID", SqlDbType.VarChar, 12).Value = mstrEndID
            .Add("@CustomerID", SqlDbType.VarChar, 10).Value = mstrCustomerID
            ' The size is taken from the value, wildcards included, so the trailing % is kept.
            ' This applies to @ChineseName as well.
            .Add("@CustomerAttribName", SqlDbType.VarChar).Value = "%" & mstrCustomerAttribName & "%"
            .Add("@ChineseName", SqlDbType.VarChar).Value = "%" & mstrChineseName & "%"
        End With
    End Sub

#Region " Methods "
    ''' <summary>
    ''' When set to True, the query keeps only quotations that have no DeliveryID yet.
    ''' </summary>
    Public WriteOnly Property Chk() As Boolean
        Set(ByVal Value As Boolean)
            mBolChk = Value
        End Set
    End Property
    Private mBolChk As Boolean = False
    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegID = Value
        End Set
    End Property
    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) pushes the bound past IDs that only begin with the given value. For
            ' example, EndID Q001 still admits Q0015, wherever Chr(255) sorts after digits.
            mstrEndID = Value & Chr(255)
        End Set
    End Property
    Public WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            ' A value that is not a date falls back to 1911/1/1, the same as the field default.
            mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
            mstrBegDate = Format(mstrBegDate, "Short Date")
        End Set
    End Property
    Public WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            ' A value that is not a date falls back to 9999/12/31, while an EndDate that is never
            ' set keeps the field default of 2070/12/31.
            mstrEndDate = IIf(IsDate(Value), Value, "9999/12/31").ToString
            mstrEndDate = Format(mstrEndDate, "Short Date")
        End Set
    End Property
    Private mstrCustomerID As String = ""  '客戶編號
    Public WriteOnly Property CustomerID() As String
        Set(ByVal Value As String)
            mstrCustomerID = Value
        End Set
    End Property
    Private mstrCustomerAttribName As String = ""  '客戶簡稱
    Public WriteOnly Property CustomerAttribName() As String
        Set(ByVal Value As String)
            mstrCustomerAttribName = Value
        End Set
    End Property
    Private mstrChineseName As String = "" '收件人中文名稱  
    Public WriteOnly Property ChineseName() As String
        Set(ByVal Value As String)
            mstrChineseName = Value
        End Set
    End Property
    Private sdaQuotationReport As SqlDataAdapter
    ''' <summary>
    ''' Opens its own connection, builds the SQL for the given report name, adds the filter
    ''' parameters and fills one table named QuotationMaster. The connection is closed in every
    ''' case, and any error is passed on.
    ''' </summary>
    Public Function CreateDataSet(ByVal strReportName As String) As DataSet
        Dim ds As New DataSet
        Dim conDB As SqlConnection
        Dim myBuf As New StringBuilder()
        Dim strTable As String

        Try
            conDB = New SqlConnection(ConnectionString)
            conDB.Open()

            myBuf.Remove(0, myBuf.Length)

            ' Only QuotationReport builds a query. Any other name runs an empty command, whose
            ' error is passed on.
            Select Case strReportName
                Case "QuotationReport"
                    strTable = "QuotationMaster"
                    With myBuf
                        .Append("SELECT QuotationDetail.SEQ, QuotationDetail.ProductID, QuotationDetail.Price, QuotationDetail.QTY, QuotationDetail.DiscountRate, QuotationDetail.SaleAMT, QuotationDetail.Notes AS DetailNotes, SalesMan.ChineseName, Product.ProductName, Customer.CustomerAttribName, Customer.CustomerName, Customer.ContactMan1, Customer.ContactMan2, Customer.ContactPhone1, Customer.ContactPhone2, Customer.Fax, Customer.CustomerAddress, Customer.DeliveryAddress AS Expr2, Customer.InvoiceAddress, SalesMan.EMail, QuotationMaster.QuotationNo, QuotationMaster.QuotationDate, QuotationMaster.ProjectName, QuotationMaster.CustomerID, QuotationMaster.DeliveryID, QuotationMaster.DeliveryAddress, QuotationMaster.DeliveryDate, QuotationMaster.ValidPeriod, QuotationMaster.PayMode, QuotationMaster.SalesManID, QuotationMaster.InvType, QuotationMaster.TaxType, QuotationMaster.SumSaleAMT, QuotationMaster.SumTax, QuotationMaster.SumAMT, QuotationMaster.Notes ")
                        ' Detail lines whose product is missing drop out through the inner join. A
                        ' quotation with no salesman or customer keeps its lines, with NULLs,
                        ' unless the matching name filter is used.
                        .Append("FROM QuotationMaster INNER JOIN QuotationDetail ON QuotationMaster.QuotationNo = QuotationDetail.QuotationNo INNER JOIN Product ON QuotationDetail.ProductID = Product.ProductID LEFT JOIN SalesMan ON QuotationMaster.SalesManID = SalesMan.SalesManID LEFT JOIN Customer ON QuotationMaster.CustomerID = Customer.CustomerID ")
                        .Append("WHERE QuotationMaster.QuotationNo >=@BegID And QuotationMaster.QuotationNo<=@EndID ")
                        .Append("And QuotationMaster.QuotationDate>=@BegDate ")
                        .Append("And QuotationMaster.QuotationDate<=@EndDate ")
                        ' An empty CustomerID, which is the default, makes this condition always
                        ' true, so no customer filter applies.
                        .Append("And (QuotationMaster.CustomerID = @CustomerID OR @CustomerID = '') ")
                        ' A blank name gives the pattern %%, which this OR treats as no filter.
                        ' Any other text matches names that contain it.
                        .Append("And (Customer.CustomerAttribName Like @CustomerAttribName OR @CustomerAttribName ='%%') ")
                        .Append("And (SalesMan.ChineseName Like @ChineseName OR @ChineseName = '%%')  ")
                        If mBolChk Then
                            .Append("And QuotationMaster.DeliveryID IS NULL ")
                        End If
                    End With
            End Select

            ' The adapter gets an already open connection, so Fill leaves it open and the Finally
            ' block closes it.
            sdaQuotationReport = New SqlDataAdapter(myBuf.ToString, conDB)
            AddSelectCommand_parm(sdaQuotationReport.SelectCommand)
            sdaQuotationReport.Fill(ds, strTable)
        Catch ex As Exception
            Throw
        Finally
            ' conDB stays Nothing if the connection could not be created, which is why it is
            ' checked here.
            If conDB IsNot Nothing Then conDB.Close()
        End Try
        Return ds
    End Function
#End Region
End Class
