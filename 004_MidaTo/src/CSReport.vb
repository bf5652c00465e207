' Builds cost report data sets from stored procedures, using a product ID range, a date range and
' a choice of average cost column. These values are held in fields that callers set through
' properties. Callers set those properties first and then call CreateDataset with a report code,
' which picks one stored procedure and fills one named table from it. The date setters fall back
' to the earliest or latest date that sp_GetCost2Date reports when given a non-date, and to a
' fixed date when that lookup yields nothing usable. Settings stay on the instance, so later calls
' reuse earlier values.
Imports System.Data.SqlClient

Public Class CSReport
   Inherits SBPDAL.DataObject
   Private objUti As New Utility
   Private sdaCS As New SqlDataAdapter
   ''' <summary>
   ''' With no range set, the product ID bounds reach from the empty string up to Chr(255).
   ''' </summary>
   Private mstrBegID As String = ""
   Private mstrEndID As String = Chr(255)
   Private mstrBegDate As String = "1911/1/1"
   Private mstrEndDate As String = "2070/12/31"
   Private mstrAvgCost As String = "MAvgCost"
   Private iCostType As String = "0"
   Private miDecimal As Integer = 2
   Private bZeroPrint As Boolean = True
   Public WriteOnly Property BegID() As String
      Set(ByVal Value As String)
         mstrBegID = Value
      End Set
   End Property

   Public WriteOnly Property EndID() As String
      Set(ByVal Value As String)
         ' Chr(255) is appended so that IDs which begin with the given value and run longer still
         ' fall within the upper bound. For example, EndID "P10" admits "P10-A", which a bare
         ' "P10" would exclude.
         mstrEndID = Value & Chr(255)
      End Set
   End Property

   Public Property BegDate() As String
      Get
         Return mstrBegDate
      End Get
      Set(ByVal Value As String)
         ' IIf evaluates both branches, so the stored procedure is queried on every set, even when
         ' Value is already a date. Its Min result is used only when Value is not a date.
         mSTrBegDate = Convert.ToString(IIf(IsDate(Value), Value, RunStoreProcedure("Min")))
         ' A failed or empty lookup leaves a non-date, which is replaced here with the fixed
         ' earliest default.
         If Not IsDate(mstrBegDate) Then mstrBegDate = "1911/01/01"
         mstrBegDate = objUti.FormatDateString(mstrBegDate)
      End Set
   End Property

   Public Property EndDate() As String
      Get
         Return mstrEndDate
      End Get
      Set(ByVal Value As String)
         mSTrEndDate = Convert.ToString(IIf(IsDate(Value), Value, RunStoreProcedure("Max")))
         ' The fallback end date stays inside the SmallDateTime range that the procedures' date
         ' parameters use.
         If Not IsDate(mstrEndDate) Then mstrEndDate = "2070/12/31"
         mstrEndDate = objUti.FormatDateString(mstrEndDate)
      End Set
   End Property

   Public Property AvgCostType() As String

      Get
         Return iCostType
      End Get
      Set(ByVal Value As String)
         iCostType = Value
         ' Only "0" and "1" change the column. Any other code is stored in iCostType but leaves
         ' the previous column name in place.
         Select Case Value
            Case "0"
               mstrAvgCost = "MAvgCost"
            Case "1"
               mstrAvgCost = "YAvgCost"
         End Select
      End Set
   End Property
   Public WriteOnly Property ZeroPrint() As Boolean
      Set(ByVal Value As Boolean)
         bZeroPrint = Value
      End Set

   End Property
   ''' <summary>
   ''' Asks sp_GetCost2Date for the earliest ("Min") or latest ("Max") date it holds. Any exception
   ''' is caught and the result stays unset, which the date setters then treat as not a date.
   ''' </summary>
   Private Function RunStoreProcedure(ByVal strMinMax As String) As String
      Dim strResult As String
      Dim Cmd1 As New SqlClient.SqlCommand
      Dim Conn1 As New SqlClient.SqlConnection(ConnectionString)
      With Cmd1
         .Connection = Conn1
         .CommandText = "sp_GetCost2Date"
         .CommandType = CommandType.StoredProcedure
         .Parameters.Add(New SqlClient.SqlParameter("@MinMax", SqlDbType.NVarChar, 10))
         .Parameters("@MinMax").Value = strMinMax
         Try
            Conn1.Open()
            strResult = .ExecuteScalar
         Catch eSql As Exception
         End Try
      End With
      Conn1.Close()
      Return strResult
   End Function
   ''' <summary>
   ''' Maps a report code to a procedure and a table name. An unknown code returns the DataSet
   ''' empty; a failure reaches the caller.
   ''' </summary>
   Function CreateDataset(ByVal strReportName As String) As DataSet
      Dim ds As New DataSet
      Dim cmd As SqlClient.SqlCommand
      Dim cncn As New SqlClient.SqlConnection(Me.ConnectionString)
      cmd = New SqlClient.SqlCommand()
      Try
         With cmd
            ' The connection is opened before Fill, so Fill leaves it open, and the Finally block
            ' closes it on both success and failure.
            cncn.Open()
            .Connection = cncn
            .CommandType = CommandType.StoredProcedure
         End With
         Select Case strReportName
            ' CS210 and AD100 share one procedure and take only the end date. CS240, further down,
            ' takes no product range.
            Case "CS210", "AD100"
               With cmd
                  .CommandText = "sp_CostData"
                  .Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = mstrEndDate
                  .Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegID
                  .Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndID
                  .Parameters.Add("@AvgCost", SqlDbType.VarChar, 10).Value = mstrAvgCost
               End With
               ' sdaCS is a field, so each call replaces its SelectCommand with the newly built
               ' command.
               sdaCS.SelectCommand = cmd
               sdaCS.Fill(ds, "CostData")
            Case "CS220"
               With cmd
                  .CommandText = "sp_CostLedger"
                  .Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = mstrBegDate
                  .Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = mstrEndDate
                  .Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegID
                  .Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndID
                  .Parameters.Add("@AvgCost", SqlDbType.VarChar, 10).Value = mstrAvgCost
               End With
               sdaCS.SelectCommand = cmd
               sdaCS.Fill(ds, "CostLedger")
            Case "CS230"
               With cmd
                  .CommandText = "sp_CostProfit"
                  .Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = mstrBegDate
                  .Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = mstrEndDate
                  .Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegID
                  .Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndID
                  .Parameters.Add("@AvgCost", SqlDbType.VarChar, 10).Value = mstrAvgCost
               End With
               sdaCS.SelectCommand = cmd
               ' Unlike the other cases, this table is named "sp_CostProfit", and callers find it
               ' in the DataSet under that name.
               sdaCS.Fill(ds, "sp_CostProfit")
            Case "CS240"
               With cmd
                  .CommandText = "sp_CostCalProfit"
                  .Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = mstrBegDate
                  .Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = mstrEndDate
                  .Parameters.Add("@AvgCost", SqlDbType.VarChar, 10).Value = mstrAvgCost
               End With
               sdaCS.SelectCommand = cmd
               sdaCS.Fill(ds, "CostCalProfit")
         End Select
      Catch e As Exception
         Throw
      Finally
         cncn.Close()
      End Try
      Return ds
   End Function

End Class
