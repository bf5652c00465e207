' Reads and writes the Customer table through one SqlDataAdapter. Callers set the write-only
' filter properties, then CreateDataSet builds a parameterised SELECT joined to SalesMan, fills a
' dsCustomer and attaches INSERT, DELETE and UPDATE commands to that same adapter. The add, delete
' and modify overrides all hand the changed DataSet to UpdateDataSet, which sends the Customer
' table's pending row changes through the adapter. If CreateDataSet has not run yet, UpdateDataSet
' runs it first to build the adapter. Other helpers propose the next customer ID for a prefix and
' check IDs and unify numbers through stored procedures.
Imports System.Data.SqlClient
Imports System.Text
Imports SBPDAL

Public Class Customer
    Inherits DALBase
    ''' <summary>
    ''' Created by CreateDataSet and given its write commands by SetSqlCommand; UpdateDataSet
    ''' depends on it, so it stays Nothing until a query has run.
    ''' </summary>
    Private sdaCustomer As SqlDataAdapter
    ''' <summary>
    ''' Filter values set through the write-only properties below; an empty string means the
    ''' matching condition is left out of the SELECT.
    ''' </summary>
    Private mStrBegID As String = ""
    Private mStrEndID As String = ""
    Private mStrUnifyNo As String = ""
    Private mStrCustomerAttribName As String = ""
    Private mStrCustomerAddress As String = ""
    Private mStrContactPhone1 As String = ""
    Private mStrContactPhone2 As String = ""
    Private mStrBegDelDate As String = ""
    Private mStrEndDelDate As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mStrBegID = Value
        End Set
    End Property

    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            mStrEndID = Value
        End Set
    End Property

    Public WriteOnly Property UnifyNo() As String
        Set(ByVal Value As String)
            mStrUnifyNo = Value
        End Set
    End Property

    Public WriteOnly Property ContactPhone1() As String
        Set(ByVal Value As String)
            mStrContactPhone1 = Value
        End Set
    End Property

    Public WriteOnly Property ContactPhone2() As String
        Set(ByVal Value As String)
            mStrContactPhone2 = Value
        End Set
    End Property

    Public WriteOnly Property BegDelDate() As String
        Set(ByVal Value As String)
            mStrBegDelDate = Value
        End Set
    End Property

    Public WriteOnly Property EndDelDate() As String
        Set(ByVal Value As String)
            mStrEndDelDate = Value
        End Set
    End Property
    Public WriteOnly Property CustomerAttribName() As String
        Set(ByVal Value As String)
            mStrCustomerAttribName = Value
        End Set
    End Property

    Public WriteOnly Property CustomerAddress() As String
        Set(ByVal Value As String)
            mStrCustomerAddress = Value
        End Set
    End Property


    ''' <summary>
    ''' Each time it runs, it replaces sdaCustomer with a new adapter, so later updates use commands
    ''' built from this call.
    ''' </summary>
    Public Overrides Function CreateDataSet() As DataSet
        Dim dsResult As New dsCustomer
        Dim strSQL As New System.Text.StringBuilder
        strSQL.Remove(0, strSQL.Length)
        ' CONVERT style 111 returns LastDeliveryDate as yyyy/mm/dd text rather than a date.
        strSQL.Append("SELECT CustomerID, CustomerAttribName, CustomerName, InvoiceNo, Owner, RocID, ContactMan1, ContactMan2, ContactPhone1, ContactPhone2, Fax, Customer.SalesManID,SalesMan.ChineseName, CustomerAddress, DeliveryAddress, InvoiceAddress, PayDays, CreditLine, CreditBalance,CONVERT (varchar,Customer.LastDeliveryDate,111) AS LastDeliveryDate, Advance, Notes FROM Customer ")
        ' The outer join keeps customers that have no matching salesman; ChineseName is then null
        ' for them.
        strSQL.Append("LEFT  OUTER JOIN SalesMan ON Customer.SalesManID = SalesMan.SalesManID ")
        ' This always-true condition lets every optional filter below be appended with a leading
        ' AND.
        strSQL.Append("WHERE CustomerID IS NOT NULL ")
        If mStrBegID <> "" Then
            strSQL.Append("And CustomerID>=@BegID ")
        End If
        If mStrEndID <> "" Then
            strSQL.Append("And CustomerID<=@EndID ")
        End If
        If mStrBegDelDate <> "" Then
            strSQL.Append("AND LastDeliveryDate>=@BegDelDate ")
        End If
        If mStrEndDelDate <> "" Then
            strSQL.Append("AND LastDeliveryDate <=@EndDelDate ")
        End If
        If mStrUnifyNo <> "" Then
            strSQL.Append("AND InvoiceNo = @UnifyNo ")
        End If
        If mStrCustomerAttribName <> "" Then
            ' The LIKE filters act as "contains" matches because their values are wrapped in %
            ' below; for example, an address filter of "Road" becomes '%Road%'.
            strSQL.Append("AND CustomerAttribName LIKE @CustomerAttribName ")
        End If
        If mStrContactPhone1 <> "" Then
            strSQL.Append("AND ContactPhone1 LIKE @ContactPhone1 ")
        End If
        If mStrContactPhone2 <> "" Then
            strSQL.Append("AND ContactPhone2 LIKE @ContactPhone2 ")
        End If
        If mStrCustomerAddress <> "" Then
            strSQL.Append("AND CustomerAddress LIKE @CustomerAddress ")
        End If
        strSQL.Append("ORDER BY CustomerID;")
        sdaCustomer = New SqlDataAdapter(strSQL.ToString, ConnectionString)
        With sdaCustomer.SelectCommand
            ' All nine parameters are declared whatever filters were appended, so their values
            ' need not match the SQL text.
            .Parameters.Add("@BegID", SqlDbType.VarChar, 8)
            .Parameters.Add("@EndID", SqlDbType.VarChar, 8)
            .Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8)
            ' These sizes are two larger than the matching column sizes in SetCmd (20 becomes 22,
            ' 60 becomes 62), which leaves room for the two % wildcards.
            .Parameters.Add("@CustomerAttribName", SqlDbType.NVarChar, 22)
            .Parameters.Add("@ContactPhone1", SqlDbType.VarChar, 22)
            .Parameters.Add("@ContactPhone2", SqlDbType.VarChar, 22)
            .Parameters.Add("@CustomerAddress", SqlDbType.NVarChar, 62)
            .Parameters.Add("@BegDelDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@EndDelDate", SqlDbType.DateTime, 10)

            .Parameters("@BegID").Value = mStrBegID
            .Parameters("@EndID").Value = mStrEndID
            .Parameters("@UnifyNo").Value = mStrUnifyNo
            .Parameters("@CustomerAttribName").Value = "%" & mStrCustomerAttribName & "%"
            .Parameters("@ContactPhone1").Value = "%" & mStrContactPhone1 & "%"
            .Parameters("@ContactPhone2").Value = "%" & mStrContactPhone2 & "%"
            .Parameters("@CustomerAddress").Value = "%" & mStrCustomerAddress & "%"
            ' An empty date filter is sent as DBNull. Otherwise the text goes to a DateTime
            ' parameter, so text that cannot convert to a date makes Fill throw, and this method
            ' does not catch it.
            .Parameters("@BegDelDate").Value = IIf(mStrBegDelDate = "", DBNull.Value, mStrBegDelDate)
            .Parameters("@EndDelDate").Value = IIf(mStrEndDelDate = "", DBNull.Value, mStrEndDelDate)
        End With
        sdaCustomer.Fill(dsResult, "Customer")
        ' This must follow the creation of sdaCustomer, since SetSqlCommand attaches its commands
        ' to that adapter.
        SetSqlCommand()
        Return dsResult
    End Function

    Private Sub SetSqlCommand()
        Dim cmd As SqlCommand
        Dim sprmParameter As SqlParameter
        Dim strSQL As New StringBuilder
        Dim cnn As New SqlConnection(ConnectionString)
        ' The connection is closed again at the end; the commands only keep a reference to it, and
        ' the adapter opens and closes it itself during Update.
        cnn.Open()
        '----- 新增
        strSQL.Remove(0, strSQL.Length)
        strSQL.Append("INSERT INTO Customer(CustomerID, CustomerAttribName, CustomerName, InvoiceNo, Owner, RocID, ContactMan1, ContactMan2, ContactPhone1, ContactPhone2, Fax, SalesManID, CustomerAddress, DeliveryAddress, InvoiceAddress, PayDays, CreditLine, CreditBalance, LastDeliveryDate, Advance,Notes) ")
        strSQL.Append("VALUES (@CustomerID, @CustomerAttribName, @CustomerName, @InvoiceNo, @Owner, @RocID, @ContactMan1, @ContactMan2, @ContactPhone1, @ContactPhone2, @Fax, @SalesManID, @CustomerAddress, @DeliveryAddress, @InvoiceAddress, @PayDays, @CreditLine, @CreditBalance, @LastDeliveryDate, @Advance,@Notes )")
        ' The INSERT takes its parameters from SetCmd; each is bound to the source column of the
        ' same name and reads the row's current values.
        cmd = New SqlCommand(strSQL.ToString, cnn)
        SetCmd(cmd)
        sdaCustomer.InsertCommand = cmd
        '----- 刪除
        strSQL.Remove(0, strSQL.Length)
        ' Deleted rows no longer have current values, so the key has to come from the original
        ' version.
        cmd = New SqlCommand("DELETE FROM Customer WHERE CustomerID = @CustomerID", cnn)
        sprmParameter = cmd.Parameters.Add("@CustomerID", SqlDbType.VarChar, 8, "CustomerID")
        '使用Input參數，設定SourceVersion為Original
        sprmParameter.SourceVersion = DataRowVersion.Original
        sdaCustomer.DeleteCommand = cmd
        '----- 更新
        strSQL.Append("UPDATE Customer SET CustomerID = @CustomerID, CustomerAttribName = @CustomerAttribName, CustomerName = @CustomerName, InvoiceNo = @InvoiceNo, Owner = @Owner, RocID = @RocID, ContactMan1 = @ContactMan1, ContactMan2 = @ContactMan2, ContactPhone1 = @ContactPhone1, ContactPhone2 = @ContactPhone2, Fax = @Fax, SalesManID = @SalesManID, CustomerAddress = @CustomerAddress, DeliveryAddress = @DeliveryAddress, InvoiceAddress = @InvoiceAddress, PayDays = @PayDays, CreditLine = @CreditLine, CreditBalance = @CreditBalance, LastDeliveryDate = @LastDeliveryDate, Advance = @Advance,Notes = @Notes ")
        ' @OldCustomerID reads the original key, so a row whose CustomerID was edited is still
        ' found. For example, changing C001 to C002 runs SET CustomerID = 'C002' WHERE CustomerID
        ' = 'C001'.
        strSQL.Append("WHERE (CustomerID = @OldCustomerID)")
        cmd = New SqlCommand(strSQL.ToString, cnn)
        SetCmd(cmd)
        cmd.Parameters.Add(New SqlParameter("@OldCustomerID", SqlDbType.VarChar, 8, ParameterDirection.Input, False, 0, 0, "CustomerID", DataRowVersion.Original, Nothing))
        sprmParameter.SourceVersion = DataRowVersion.Original
        sdaCustomer.UpdateCommand = cmd

        cnn.Close()
    End Sub

    ''' <summary>
    ''' The INSERT and UPDATE commands share these parameters, so a new column has to be added here
    ''' and in both statements. SqlClient binds parameters by name, so their order here does not
    ''' matter.
    ''' </summary>
    Private Sub SetCmd(ByRef cmd As SqlCommand)
        cmd.Parameters.Add(New SqlParameter("@CustomerID", SqlDbType.VarChar, 8, "CustomerID"))
        cmd.Parameters.Add(New SqlParameter("@CustomerAttribName", SqlDbType.NVarChar, 20, "CustomerAttribName"))
        cmd.Parameters.Add(New SqlParameter("@CustomerName", SqlDbType.NVarChar, 60, "CustomerName"))
        cmd.Parameters.Add(New SqlParameter("@InvoiceNo", SqlDbType.VarChar, 8, "InvoiceNo"))
        cmd.Parameters.Add(New SqlParameter("@Owner", SqlDbType.VarChar, 8, "Owner"))
        cmd.Parameters.Add(New SqlParameter("@RocID", SqlDbType.VarChar, 10, "RocID"))
        cmd.Parameters.Add(New SqlParameter("@ContactMan1", SqlDbType.VarChar, 10, "ContactMan1"))
        cmd.Parameters.Add(New SqlParameter("@ContactMan2", SqlDbType.VarChar, 10, "ContactMan2"))
        cmd.Parameters.Add(New SqlParameter("@ContactPhone1", SqlDbType.VarChar, 20, "ContactPhone1"))
        cmd.Parameters.Add(New SqlParameter("@ContactPhone2", SqlDbType.VarChar, 20, "ContactPhone2"))
        cmd.Parameters.Add(New SqlParameter("@Fax", SqlDbType.VarChar, 20, "Fax"))
        cmd.Parameters.Add(New SqlParameter("@SalesManID", SqlDbType.VarChar, 8, "SalesManID"))
        cmd.Parameters.Add(New SqlParameter("@CustomerAddress", SqlDbType.NVarChar, 60, "CustomerAddress"))
        cmd.Parameters.Add(New SqlParameter("@DeliveryAddress", SqlDbType.NVarChar, 60, "DeliveryAddress"))
        cmd.Parameters.Add(New SqlParameter("@InvoiceAddress", SqlDbType.NVarChar, 60, "InvoiceAddress"))
        ' Precision 3 and scale 0 allow whole numbers up to 999. The money-like columns below use
        ' precision 12 and scale 0.
        cmd.Parameters.Add(New SqlParameter("@PayDays", SqlDbType.Decimal, 5, ParameterDirection.Input, False, 3, 0, "PayDays", DataRowVersion.Current, Nothing))
        cmd.Parameters.Add(New SqlParameter("@CreditLine", SqlDbType.Decimal, 9, ParameterDirection.Input, False, 12, 0, "CreditLine", DataRowVersion.Current, Nothing))
        cmd.Parameters.Add(New SqlParameter("@CreditBalance", SqlDbType.Decimal, 9, ParameterDirection.Input, False, 12, 0, "CreditBalance", DataRowVersion.Current, Nothing))
        cmd.Parameters.Add(New SqlParameter("@LastDeliveryDate", SqlDbType.DateTime, 8, "LastDeliveryDate"))
        cmd.Parameters.Add(New SqlParameter("@Advance", SqlDbType.Decimal, 9, ParameterDirection.Input, False, 12, 0, "Advance", DataRowVersion.Current, Nothing))
        cmd.Parameters.Add(New SqlParameter("@Notes", SqlDbType.VarChar, 100, "Notes"))
    End Sub


    ''' <summary>
    ''' Finds the highest CustomerID that starts with the trimmed prefix and passes it to
    ''' theUtility.AutoIncreseNo. If no row matches, or the query fails, it returns a default built
    ''' from the prefix instead.
    ''' </summary>
    Public Function AddCustomerID(ByVal strCriterial As String) As String
        Dim cmd As SqlCommand
        Dim cnn As SqlConnection
        Dim theUtility As New Utility
        cnn = New SqlConnection(ConnectionString)
        Dim strSQL As New StringBuilder
        Dim drComm As SqlDataReader
        Dim strMaxID As String = ""
        strSQL.Remove(0, strSQL.Length)
        strSQL.Append("SELECT MAX(CustomerID) AS MaxID  From Customer  ")
        strCriterial = strCriterial.Trim
        If strCriterial <> "" Then
            ' Only the prefix length is put into the SQL text; the prefix itself goes in as a
            ' parameter. For example, "A1" gives WHERE LEFT(CustomerID,2)=@Criterial.
            strSQL.Append("WHERE LEFT(CustomerID," & strCriterial.Length.ToString & ")=@Criterial")
        End If
        Try
            cnn.Open()
            cmd = New SqlCommand(strSQL.ToString, cnn)
            If strCriterial <> "" Then
                cmd.Parameters.Add("@Criterial", SqlDbType.VarChar, strCriterial.Length).Value = strCriterial
            End If
            ' CloseConnection makes closing the reader also close cnn.
            drComm = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            If drComm.Read Then
                ' MAX over no matching rows returns NULL, so strMaxID stays empty and the default
                ' below is used.
                If Not TypeOf drComm("MaxID") Is DBNull Then
                    strMaxID = CType(drComm("MaxID"), String).Trim
                    strMaxID = theUtility.AutoIncreseNo(strMaxID)
                End If
            End If
            drComm.Close()
            cnn.Close()
        Catch sqlEx As SqlException
            SetErrorMsg(sqlEx.Message, sqlEx.Number)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        Finally
            cnn.Close()
        End Try
        ' With no prefix the default is "0001". With a prefix, the prefix is passed to
        ' theUtility.FullString with length 8.
        If strMaxID = "" Then
            If strCriterial = "" Then
                strMaxID = "0001" 'Default MEMBER ID
            Else
                strMaxID = strCriterial
                strMaxID = theUtility.FullString(strMaxID, 8)
            End If
        End If
        Return strMaxID
    End Function

    ''' <summary>
    ''' Returns True only when the stored procedure's scalar result is 0. An empty result gives
    ''' Nothing, which converts to 0 and so also gives True. Exceptions reach the caller, and the
    ''' connection is still closed.
    ''' </summary>
    Public Function CheckCustomerID(ByVal CurrentID As String) As Boolean
        Dim cmd As SqlCommand
        Dim cnn As New SqlConnection(ConnectionString)
        cmd = New SqlCommand("sp_INVCheckCustomerID", cnn)
        cnn.Open()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@CustomerID", SqlDbType.VarChar, 8)
        cmd.Parameters("@CustomerID").Value = CurrentID
        Dim iResult As Integer
        Try
            iResult = CType(cmd.ExecuteScalar(), Integer)
        Finally
            cnn.Close()
        End Try
        Return iResult = 0
    End Function

    ''' <summary>
    ''' Works the same way as CheckCustomerID, passing the unify number to its own stored procedure.
    ''' </summary>
    Public Function CheckCustomerUnifyNo(ByVal CurrentUnifyNo As String) As Boolean
        Dim cmd As SqlCommand
        Dim cnn As New SqlConnection(ConnectionString)
        cmd = New SqlCommand("sp_INVCheckCustomerUnifyNo", cnn)
        cnn.Open()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8)
        cmd.Parameters("@UnifyNo").Value = CurrentUnifyNo
        Dim iResult As Integer
        Try
            iResult = CType(cmd.ExecuteScalar(), Integer)
        Finally
            cnn.Close()
        End Try
        Return iResult = 0
    End Function
    ''' <summary>
    ''' Adds, deletes and modifies all go through UpdateDataSet, because one adapter Update call
    ''' applies each row according to its RowState.
    ''' </summary>
    Protected Overrides Function RunAddData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function

    Protected Overloads Overrides Function RunDeleteData(ByRef inDS As DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function


    Protected Overloads Overrides Function RunModifyData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Returns False for a Nothing DataSet and for any failure; errors are recorded through
    ''' SetErrorMsg rather than thrown.
    ''' </summary>
    Protected Overloads Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean
        If Not inDS Is Nothing Then
            Dim strTableName As String = "Customer"
            Dim iResult As Boolean = False
            Try
                ' Without an adapter there are no write commands. CreateDataSet builds them, but
                ' it also runs a query with the current filters and discards the result.
                If sdaCustomer Is Nothing Then CreateDataSet()
                ' Only the table named "Customer" in inDS is sent, and an error on any row ends
                ' the Update with an exception.
                sdaCustomer.Update(inDS, strTableName)
                iResult = True
            Catch sqlEx As SqlException
                SetErrorMsg(sqlEx.Message, sqlEx.Number)
            Catch ex As Exception
                SetErrorMsg(ex.Message)
            End Try
            Return iResult
        End If
        Return False
    End Function

End Class
