' Queries Supplier rows into a typed dsSupplier and saves edited rows back through the same
' SqlDataAdapter. The query uses an ID range plus optional filters for purchase dates and invoice
' number, and substring matches on attribute name, phones and company address. CreateDataSet runs
' the query and then SetSqlCommand attaches INSERT, UPDATE and DELETE commands, so every filter
' property must be set before it. UpdateDataSet rebuilds the adapter if none exists yet.
' AddSupplierID proposes the next ID, and the two Check functions ask stored procedures whether an
' ID or an invoice number is unused.
Imports SBPDAL
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text

Public Class Supplier
    Inherits DALBase
    Private sdaSupplier As SqlDataAdapter
    Private mStrBegID As String = ""
    ''' <summary>
    ''' With no EndID set, this single high character is the only upper bound on the ID range.
    ''' </summary>
    Private mStrEndID As String = Chr(255)
    Private mStrUnifyNo As String = ""
    Private mStrSupplierAttribName As String = ""
    Private mStrCompanyAddress As String = ""
    Private mStrContactPhone1 As String = ""
    Private mStrContactPhone2 As String = ""
    Private mStrBegPurDate As String = ""
    Private mStrEndPurDate As String = ""

    Public WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mStrBegID = Value
        End Set
    End Property
    Public WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Appending Chr(255) keeps IDs that begin with the given text inside the range: "S1"
            ' plus Chr(255) still admits "S1000023".
            mStrEndID = Value + Chr(255)
        End Set
    End Property
    ''' <summary>
    ''' Matched by exact equality against InvoiceNo, unlike the other text filters, which are
    ''' substring matches.
    ''' </summary>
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
    ''' <summary>
    ''' Purchase dates are kept as text and only become DateTime parameter values when Fill runs, so
    ''' a string that cannot be read as a date fails there.
    ''' </summary>
    Public WriteOnly Property BegPurDate() As String
        Set(ByVal Value As String)
            mStrBegPurDate = Value
        End Set
    End Property
    Public WriteOnly Property EndPurDate() As String
        Set(ByVal Value As String)
            mStrEndPurDate = Value
        End Set
    End Property
    Public WriteOnly Property SupplierAttribName() As String
        Set(ByVal Value As String)
            mStrSupplierAttribName = Value
        End Set
    End Property
    Public WriteOnly Property CompanyAddress() As String
        Set(ByVal Value As String)
            mStrCompanyAddress = Value
        End Set
    End Property
    Overrides Function CreateDataSet() As DataSet
        Dim sqlConnectstr As String
        Dim dsSupplierData As New dsSupplier
        Dim sqlSELECT As New StringBuilder
        sqlSELECT.Remove(0, sqlSELECT.Length)
        ' CONVERT style 111 returns LastPurchaseDate as yyyy/mm/dd text rather than a date value;
        ' the UPDATE and INSERT send it back through a DateTime parameter.
        sqlSELECT.Append("SELECT SupplierID, SupplierAttribName, SupplierName, InvoiceNo, Owner, RocID, Phone1, Phone2, Fax, ContactName1, ContactName2, CompanyAddress, DeliveryAddress, InvoiceAddress, CONVERT(varchar,LastPurchaseDate,111) AS LastPurchaseDate, PayDays, Prepaid,Notes FROM Supplier ")
        sqlSELECT.Append("WHERE SupplierID>=@BegID And SupplierID<=@EndID ")
        ' Each optional clause is appended only for a non-empty field. All nine parameters below
        ' are declared regardless, and those the text does not mention are simply unused.
        If mStrBegPurDate <> "" Then
            sqlSELECT.Append("AND LastPurchaseDate>=@BegPurDate ")
        End If
        If mStrEndPurDate <> "" Then
            sqlSELECT.Append("AND LastPurchaseDate <=@EndPurDate ")
        End If
        If mStrUnifyNo <> "" Then
            ' A blank UnifyNo adds no clause, so an empty invoice number cannot be searched for.
            sqlSELECT.Append("AND InvoiceNo = @UnifyNo ")
        End If
        If mStrSupplierAttribName <> "" Then
            sqlSELECT.Append("AND SupplierAttribName LIKE @SupplierAttribName ")
        End If
        If mStrContactPhone1 <> "" Then
            sqlSELECT.Append("AND Phone1 LIKE @ContactPhone1 ")
        End If
        If mStrContactPhone2 <> "" Then
            sqlSELECT.Append("AND Phone2 LIKE @ContactPhone2 ")
        End If
        If mStrCompanyAddress <> "" Then
            sqlSELECT.Append("AND CompanyAddress LIKE @CompanyAddress ")
        End If
        sqlSELECT.Append("ORDER BY SupplierID;")

        sqlConnectstr = ConnectionString
        sdaSupplier = New SqlDataAdapter(sqlSELECT.ToString, sqlConnectstr)

        With sdaSupplier.SelectCommand
            .Parameters.Add("@BegID", SqlDbType.VarChar, 8)
            .Parameters.Add("@EndID", SqlDbType.VarChar, 8)
            .Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8)
            .Parameters.Add("@SupplierAttribName", SqlDbType.NVarChar, 22)
            .Parameters.Add("@ContactPhone1", SqlDbType.VarChar, 22)
            .Parameters.Add("@ContactPhone2", SqlDbType.VarChar, 22)
            .Parameters.Add("@CompanyAddress", SqlDbType.NVarChar, 62)
            .Parameters.Add("@BegPurDate", SqlDbType.DateTime, 10)
            .Parameters.Add("@EndPurDate", SqlDbType.DateTime, 10)

            .Parameters("@BegID").Value = mStrBegID
            .Parameters("@EndID").Value = mStrEndID
            .Parameters("@UnifyNo").Value = mStrUnifyNo
            ' Wrapping the value in % on both sides gives a contains match: "22" on Phone1 matches
            ' "02-2233". When the field is blank the pattern is "%%", but its clause is absent
            ' anyway.
            .Parameters("@SupplierAttribName").Value = "%" + mStrSupplierAttribName + "%"
            .Parameters("@ContactPhone1").Value = "%" + mStrContactPhone1 + "%"
            .Parameters("@ContactPhone2").Value = "%" + mStrContactPhone2 + "%"
            .Parameters("@CompanyAddress").Value = "%" + mStrCompanyAddress + "%"
            ' A blank date sends DBNull; its clause is then absent too, so the value only keeps
            ' the declared parameter defined.
            .Parameters("@BegPurDate").Value = IIf(mStrBegPurDate = "", DBNull.Value, mStrBegPurDate)
            .Parameters("@EndPurDate").Value = IIf(mStrEndPurDate = "", DBNull.Value, mStrEndPurDate)
        End With
        ' SetSqlCommand must come after the adapter is created, because it assigns commands onto
        ' sdaSupplier.
        sdaSupplier.Fill(dsSupplierData, "Supplier")
        SetSqlCommand()
        Return dsSupplierData

    End Function
    ''' <summary>
    ''' Builds the three write commands on one shared connection that is closed again at the end;
    ''' DataAdapter.Update opens a closed connection itself while it works.
    ''' </summary>
    Private Sub SetSqlCommand()
        Dim _sqlCmd As SqlCommand
        Dim _sqlConn As SqlConnection
        Dim _Param As SqlParameter
        Dim sqlUpdateBuilder As System.Text.StringBuilder = New System.Text.StringBuilder
        _sqlConn = New SqlConnection(ConnectionString)
        _sqlConn.Open()
        '---建立 InsertCommand --
        sqlUpdateBuilder.Remove(0, sqlUpdateBuilder.Length)
        sqlUpdateBuilder.Append("INSERT INTO Supplier(SupplierID, SupplierAttribName, SupplierName, InvoiceNo, Owner, RocID, Phone1, Phone2, Fax, ContactName1, ContactName2, CompanyAddress, DeliveryAddress, InvoiceAddress, LastPurchaseDate, PayDays, Prepaid,Notes) ")
        ' The INSERT has no refreshing SELECT, so after an insert the DataRow keeps exactly the
        ' values that were sent.
        sqlUpdateBuilder.Append("VALUES (@SupplierID, @SupplierAttribName, @SupplierName, @InvoiceNo, @Owner, @RocID, @Phone1, @Phone2, @Fax, @ContactName1, @ContactName2, @CompanyAddress, @DeliveryAddress, @InvoiceAddress, @LastPurchaseDate, @PayDays, @Prepaid,@Notes) ")
        _sqlCmd = New SqlCommand(sqlUpdateBuilder.ToString, _sqlConn)
        SetCmd(_sqlCmd)
        sdaSupplier.InsertCommand = _sqlCmd
        '---建立 DeleteCommand --
        sqlUpdateBuilder.Remove(0, sqlUpdateBuilder.Length)
        ' Deletion matches on the key alone and reads the Original SupplierID. A row whose key was
        ' edited before deletion is still found, and edits to other columns do not block the
        ' delete.
        _sqlCmd = New SqlCommand("DELETE FROM Supplier WHERE SupplierID = @SupplierID", _sqlConn)
        _Param = _sqlCmd.Parameters.Add("@SupplierID", SqlDbType.VarChar, 8, "SupplierID")
        _Param.SourceVersion = DataRowVersion.Original
        sdaSupplier.DeleteCommand = _sqlCmd
        '---建立 UpdateCommand --
        sqlUpdateBuilder.Append("UPDATE Supplier SET SupplierID = @SupplierID, SupplierAttribName = @SupplierAttribName, SupplierName = @SupplierName, InvoiceNo = @InvoiceNo, Owner = @Owner, RocID = @RocID, Phone1 = @Phone1, Phone2 = @Phone2, Fax = @Fax, ContactName1 = @ContactName1, ContactName2 = @ContactName2, CompanyAddress = @CompanyAddress, DeliveryAddress = @DeliveryAddress, InvoiceAddress = @InvoiceAddress, LastPurchaseDate = @LastPurchaseDate, PayDays = @PayDays, Prepaid = @Prepaid,Notes=@Notes ")
        sqlUpdateBuilder.Append("WHERE (SupplierID = @OldSupplierID)")
        _sqlCmd = New SqlCommand(sqlUpdateBuilder.ToString, _sqlConn)
        SetCmd(_sqlCmd)
        ' @OldSupplierID reads the Original version of SupplierID, while SetCmd's @SupplierID in
        ' the SET list reads the Current one, so an edit may change the key and still find its
        ' row.
        _sqlCmd.Parameters.Add(New SqlParameter("@OldSupplierID", SqlDbType.VarChar, 8, ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SupplierID", DataRowVersion.Original, Nothing))
        _Param.SourceVersion = DataRowVersion.Original
        sdaSupplier.UpdateCommand = _sqlCmd
        _sqlConn.Close()
    End Sub
    ''' <summary>
    ''' Adds eighteen parameters, one per written column, each mapped to the column of the same name
    ''' and reading the Current row version. Names and addresses are NVarChar; the other text
    ''' columns are VarChar.
    ''' </summary>
    Private Sub SetCmd(ByRef cmd As SqlCommand)
        cmd.Parameters.Add(New SqlParameter("@SupplierID", SqlDbType.VarChar, 8, "SupplierID"))
        cmd.Parameters.Add(New SqlParameter("@SupplierAttribName", SqlDbType.NVarChar, 20, "SupplierAttribName"))
        cmd.Parameters.Add(New SqlParameter("@SupplierName", SqlDbType.NVarChar, 60, "SupplierName"))
        cmd.Parameters.Add(New SqlParameter("@InvoiceNo", SqlDbType.VarChar, 8, "InvoiceNo"))
        cmd.Parameters.Add(New SqlParameter("@Owner", SqlDbType.VarChar, 8, "Owner"))
        cmd.Parameters.Add(New SqlParameter("@RocID", SqlDbType.VarChar, 10, "RocID"))
        cmd.Parameters.Add(New SqlParameter("@Phone1", SqlDbType.VarChar, 20, "Phone1"))
        cmd.Parameters.Add(New SqlParameter("@Phone2", SqlDbType.VarChar, 20, "Phone2"))
        cmd.Parameters.Add(New SqlParameter("@Fax", SqlDbType.VarChar, 20, "Fax"))
        cmd.Parameters.Add(New SqlParameter("@ContactName1", SqlDbType.VarChar, 8, "ContactName1"))
        cmd.Parameters.Add(New SqlParameter("@ContactName2", SqlDbType.VarChar, 8, "ContactName2"))
        cmd.Parameters.Add(New SqlParameter("@CompanyAddress", SqlDbType.NVarChar, 60, "CompanyAddress"))
        cmd.Parameters.Add(New SqlParameter("@DeliveryAddress", SqlDbType.NVarChar, 60, "DeliveryAddress"))
        cmd.Parameters.Add(New SqlParameter("@InvoiceAddress", SqlDbType.NVarChar, 60, "InvoiceAddress"))
        ' The column reaches the dataset as yyyy/mm/dd text from the SELECT, and it is converted
        ' to DateTime only when this parameter is sent.
        cmd.Parameters.Add(New SqlParameter("@LastPurchaseDate", SqlDbType.DateTime, 8, "LastPurchaseDate"))
        ' PayDays is declared with precision 3 and scale 0, so it holds whole numbers of up to
        ' three digits; Prepaid uses the same form with precision 12.
        cmd.Parameters.Add(New SqlParameter("@PayDays", SqlDbType.Decimal, 5, ParameterDirection.Input, False, CType(3, Byte), CType(0, Byte), "PayDays", DataRowVersion.Current, Nothing))
        cmd.Parameters.Add(New SqlParameter("@Prepaid", SqlDbType.Decimal, 9, ParameterDirection.Input, False, CType(12, Byte), CType(0, Byte), "Prepaid", DataRowVersion.Current, Nothing))
        cmd.Parameters.Add(New SqlParameter("@Notes", SqlDbType.VarChar, 100, "Notes"))
    End Sub

    ''' <summary>
    ''' Proposes the next SupplierID in the same way as the ID query for salesmen: the highest
    ''' matching ID is passed to AutoIncreseNo, and with no match the result is "0001" or FullString
    ''' of the criterion with 8.
    ''' </summary>
    Public Function AddSupplierID(ByVal strCriterial As String) As String
        Dim sqlCmd As SqlCommand
        Dim u As New Utility
        Dim sqlCon As New SqlConnection(ConnectionString)
        Dim sqlStr As New StringBuilder
        Dim sqlReader As SqlDataReader
        Dim nReturnID As String = ""
        sqlStr.Remove(0, sqlStr.Length)
        sqlStr.Append("SELECT MAX(SupplierID) AS MaxID ")
        sqlStr.Append(" From Supplier  ")
        strCriterial = strCriterial.Trim
        If strCriterial <> "" Then
            ' Only the criterion's length is placed in the SQL text: "S1" gives
            ' LEFT(SupplierID,2)=@Criterial, and the text itself is bound as a parameter.
            sqlStr.Append("WHERE LEFT(SupplierID," & strCriterial.Length.ToString & ")=@Criterial")
        End If
        Try
            sqlCon.Open()
            sqlCmd = New Sqlclient.SqlCommand(sqlStr.ToString, sqlCon)
            If strCriterial <> "" Then
                sqlCmd.Parameters.AddWithValue("@Criterial", strCriterial)
            End If
            sqlReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' MAX over no rows returns a single NULL, so this test is what separates "no matching
            ' supplier" from a real maximum.
            If sqlReader.Read AndAlso Not TypeOf sqlReader("MaxID") Is DBNull Then
                nReturnID = CType(sqlReader("MaxID"), String).Trim()
                nReturnID = u.AutoIncreseNo(nReturnID)
            End If
            sqlReader.Close()
            sqlCon.Close()
        Catch ex As Exception
            SetErrorMsg(ex.Message)
        Finally
            sqlCon.Close()
        End Try
        If nReturnID = "" Then
            If strCriterial = "" Then
                nReturnID = "0001"
            Else
                nReturnID = strCriterial
                nReturnID = u.FullString(nReturnID, 8)
            End If
        End If
        Return nReturnID
    End Function
    ''' <summary>
    ''' Returns True when sp_INVCheckSupplierID yields 0; an empty result comes back as Nothing,
    ''' which CInt also turns into 0. Open is inside the Try, so a failed open still reaches Finally
    ''' before the exception propagates.
    ''' </summary>
    Public Function CheckSupplierID(ByVal CurrentID As String) As Boolean
        Dim sqlCmd As SqlCommand
        Dim strSpName As String = "sp_INVCheckSupplierID"
        Dim sqlCon As New SqlConnection(ConnectionString)
        sqlCmd = New SqlCommand(strSpName, sqlCon)
        Dim bolResult As Boolean
        Try
            sqlCon.Open()
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Parameters.Add("@SupplierID", SqlDbType.VarChar, 8)
            sqlCmd.Parameters("@SupplierID").Value = CurrentID
            bolResult = CInt(sqlCmd.ExecuteScalar) = 0
        Finally
            sqlCon.Close()
        End Try
        Return bolResult
    End Function
    ''' <summary>
    ''' Same pattern for the invoice number: True means the stored procedure returned 0 (or nothing)
    ''' for this value.
    ''' </summary>
    Public Function CheckSupplierUnifyNo(ByVal CurrentUnifyNo As String) As Boolean
        Dim sqlCmd As SqlCommand
        Dim strSpName As String = "sp_INVCheckSupplierUnifyNo"
        Dim sqlCon As New SqlConnection(ConnectionString)
        sqlCmd = New SqlCommand(strSpName, sqlCon)
        Dim bolResult As Boolean
        Try
            sqlCon.Open()
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Parameters.Add("@UnifyNo", SqlDbType.VarChar, 8)
            sqlCmd.Parameters("@UnifyNo").Value = CurrentUnifyNo
            bolResult = CInt(sqlCmd.ExecuteScalar) = 0
        Finally
            sqlCon.Close()
        End Try
        Return bolResult
    End Function
    ''' <summary>
    ''' All three Run overrides share UpdateDataSet, because the adapter picks the INSERT, UPDATE or
    ''' DELETE command per row from its RowState.
    ''' </summary>
    Protected Overrides Function RunAddData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function
    Protected Overrides Function RunDeleteData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function
    Protected Overrides Function RunModifyData(ByRef inDS As System.Data.DataSet) As Boolean
        Try
            Return UpdateDataSet(inDS)
        Catch ex As Exception
            SetErrorMsg(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the Supplier table of inDS back and returns True only when Update finished; a Nothing
    ''' dataset returns False with no message recorded.
    ''' </summary>
    Protected Overrides Function UpdateDataSet(ByRef inDS As DataSet) As Boolean
        Dim TableName As String
        Dim bolResult As Boolean
        If Not inDS Is Nothing Then
            TableName = "Supplier"
            bolResult = False
            Try
                ' Without an earlier CreateDataSet, the full query runs with the current filter
                ' fields into a discarded dataset, only to obtain the write commands.
                If sdaSupplier Is Nothing Then
                    CreateDataSet()
                End If
                sdaSupplier.Update(inDS, TableName)
                bolResult = True
            Catch expSQL As SqlException
                ' SQL errors keep their server error number alongside the message, so callers can
                ' tell, for example, a key conflict from other failures.
                SetErrorMsg(expSQL.Message, expSQL.Number)
            Catch ex As Exception
                SetErrorMsg(ex.Message)
            End Try
        End If
        Return bolResult
    End Function
End Class
