' Computes monthly or yearly weighted-average cost per product and writes the results back to
' delivery lines and stock-count adjustment lines through stored procedures. CreateDataSet steps
' through each period in the date range and sets comBegDate and comEndDate, which every loader
' reads as parameters. It then refills the shared myDataset from the procedures in a fixed order
' and calls AvgCost to price that period's deliveries. Loaders store each result under its
' procedure name, and AvgCost and UpdateAdjustCost look tables up by that name. Progress is shown
' on the owning form's label and progress bar.
Imports SBPDAL
Imports System.Data.SqlClient
Public Class CostProcess
    Inherits SBPDAL.DataObject

    ''' <summary>
    ''' Supplies RoundValue, which rounds stored amounts and per-line delivery costs to iDecimal
    ''' places.
    ''' </summary>
    Private objUtility As New SBPDAL.Utility

    ''' <summary>
    ''' Always cast to frmCostProcess for its lblMSG and ProgressBar1, so the constructor must
    ''' receive that form type.
    ''' </summary>
    Private curForm As Form

    ''' <summary>
    ''' Default range bounds, also reused by the setters when the given text is not a date.
    ''' </summary>
    Private mstrBegDate As String = "1911/1/1"
    Private mstrEndDate As String = "2070/12/31"

    ''' <summary>
    ''' Product ID bounds passed to every loader. EndID appends Chr(255) to the value it is given,
    ''' and the default upper bound is Chr(255) alone.
    ''' </summary>
    Private mstrBegProductID As String = ""
    Private mstrEndProductID As String = Chr(255)

    Private currAvgCost As String = "MAvgCost"

    ''' <summary>
    ''' Decimal places passed to RoundValue for ending-stock amounts and delivery line costs.
    ''' </summary>
    Private iDecimal As Integer = 2

    ''' <summary>
    ''' Holds one table per loader procedure for the current period only. CreateDataSet wipes it
    ''' before each period.
    ''' </summary>
    Private myDataset As New DataSet

    ''' <summary>
    ''' Bounds of the period being processed, set by CreateDataSet before any loader runs.
    ''' </summary>
    Private comBegDate As Date
    Private comEndDate As Date

    Public Sub New(ByVal myForm As Form)
        curForm = myForm
    End Sub

    Friend WriteOnly Property BegDate() As String
        Set(ByVal Value As String)
            ' A value that IsDate rejects silently falls back to the default start date, so no
            ' error reaches the caller.
            mstrBegDate = IIf(IsDate(Value), Value, "1911/1/1").ToString
            mstrBegDate = Format(mstrBegDate, "Short Date")
        End Set
    End Property

    Friend WriteOnly Property EndDate() As String
        Set(ByVal Value As String)
            mstrEndDate = IIf(IsDate(Value), Value, "2070/12/31").ToString
            mstrEndDate = Format(mstrEndDate, "Short Date")
        End Set
    End Property

    Friend WriteOnly Property BegID() As String
        Set(ByVal Value As String)
            mstrBegProductID = Value
        End Set
    End Property

    Friend WriteOnly Property EndID() As String
        Set(ByVal Value As String)
            ' Chr(255) is added here, so callers pass the bare end ID.
            mstrEndProductID = Value & Chr(255)
        End Set
    End Property

    Friend WriteOnly Property ComAvgCost() As String
        Set(ByVal Value As String)
            currAvgCost = Value
        End Set
    End Property

    Friend WriteOnly Property comDecimal() As Integer
        Set(ByVal Value As Integer)
            iDecimal = Value
        End Set
    End Property

    Public Sub CreateDataSet()
        Dim iInterval As Integer
        Dim myMonth As String

        ' DateDiff counts month or year boundaries crossed. For example, a start in March and an
        ' end in May gives 2, so the loop below runs three periods (0 to 2).
        If currAvgCost = "MAvgCost" Then
            iInterval = DateDiff(DateInterval.Month, CDate(mstrBegDate), CDate(mstrEndDate))
        Else
            iInterval = DateDiff(DateInterval.Year, CDate(mstrBegDate), CDate(mstrEndDate))
        End If

        Dim strResult As String
        For i As Integer = 0 To iInterval
            If currAvgCost = "MAvgCost" Then
                ' Each monthly period starts i months after the range start and ends the day
                ' before the next one starts. A start on the 15th gives periods running from the
                ' 15th to the 14th.
                comBegDate = DateAdd(DateInterval.Month, i, CDate(mstrBegDate))
                comEndDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, comBegDate))
                ' Only used in the progress caption: a month number for monthly runs, a year
                ' number for yearly runs.
                myMonth = Month(comBegDate).ToString()
            Else
                comBegDate = DateAdd(DateInterval.Year, i, CDate(mstrBegDate))
                ' A yearly period runs twelve months from its start, minus one day.
                comEndDate = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 12, comBegDate))
                myMonth = Year(comBegDate).ToString()
            End If

            ' Clear alone would keep the table schemas, and Reset removes the tables. Each Fill
            ' below then creates its table fresh instead of adding rows to last period's data.
            myDataset.Clear()
            myDataset.Reset()

            CType(curForm, frmCostProcess).lblMSG.Caption = "所有品名..."
            AllProduct()

            CType(curForm, frmCostProcess).lblMSG.Caption = "期初存貨..."
            CostBegin()

            CType(curForm, frmCostProcess).lblMSG.Caption = "本期進貨..."
            ' The first purchase load must come before UpdateAdjustCost, which averages begin
            ' stock with this purchase table to price stock-count lines. The second load (IsFirst
            ' False) fills the same table name again before AvgCost reads it.
            CostPurchaseAvg(True)

            CType(curForm, frmCostProcess).lblMSG.Caption = "盤點資料..."
            CostAdjustData()
            UpdateAdjustCost()

            CostPurchaseAvg(False)
            CostRecAvg()

            CType(curForm, frmCostProcess).lblMSG.Caption = "本期銷貨..."
            CostDeliveryQTY()
            CostDelivery()

            CType(curForm, frmCostProcess).lblMSG.Caption = "資料讀取中..."
            ' AvgCost writes every delivery line for the period. A non-empty result is an error
            ' text and stops the remaining periods.
            strResult = AvgCost(myMonth)

            If strResult <> "" Then
                Exit For
            End If
        Next

        ' strResult has no initial value. If the end date is before the start, iInterval is
        ' negative and the loop never runs; VB treats Nothing as equal to "", so the success
        ' message still shows.
        If strResult = "" Then
            MessageBox.Show("成本計算成功!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(strResult, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        CType(curForm, frmCostProcess).lblMSG.Caption = ""
    End Sub

    ''' <summary>
    ''' Loads the list of products to process for the current period and ID range into table
    ''' "sp_CostAllProduct". Both AvgCost and UpdateAdjustCost loop over this list.
    ''' </summary>
    Private Sub AllProduct()
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostAllProduct", Conn)
        Dim Da As New SqlDataAdapter(Cmd)

        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = comBegDate
        Cmd.Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = comEndDate

        Cmd.Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegProductID
        Cmd.Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndProductID

        Try
            ' Fill names the new table after CommandText, which is how the cost methods find it by
            ' procedure name. Exceptions are swallowed here, so a failed load just leaves the
            ' table out.
            Da.Fill(myDataset, Cmd.CommandText)
        Catch ex As Exception
        End Try

        Conn.Close()
    End Sub

    ''' <summary>
    ''' Loads opening stock for each product into "sp_CostBegin". Only the period start is passed,
    ''' since opening stock depends on what came before it. Rows must hold BegQTY and a column named
    ''' by currAvgCost.
    ''' </summary>
    Private Sub CostBegin()
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostBegin", Conn)
        Dim Da As New SqlDataAdapter(Cmd)

        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = comBegDate

        Cmd.Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegProductID
        Cmd.Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndProductID

        Try
            Da.Fill(myDataset, Cmd.CommandText)
        Catch ex As Exception
        End Try

        Conn.Close()
    End Sub

    ''' <summary>
    ''' Loads period purchases into "sp_CostPurchaseAvg", with PurQTY and a currAvgCost column per
    ''' product. IsFirst is sent as bit 1 or 0, and the procedure receives the cost mode.
    ''' </summary>
    Private Sub CostPurchaseAvg(ByVal IsFirst As Boolean)
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostPurchaseAvg", Conn)
        Dim Da As New SqlDataAdapter(Cmd)

        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = comBegDate
        Cmd.Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = comEndDate

        Cmd.Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegProductID
        Cmd.Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndProductID

        Cmd.Parameters.Add("@IsFirst", SqlDbType.Bit, 20).Value = IIf(IsFirst, 1, 0)

        Cmd.Parameters.Add("@CurrAvgCost", SqlDbType.VarChar, 10).Value = currAvgCost

        Try
            Da.Fill(myDataset, Cmd.CommandText)
        Catch ex As Exception
        End Try

        Conn.Close()
    End Sub

    ''' <summary>
    ''' Loads "sp_CostRecAvg" for the current period, product range and cost mode, into the shared
    ''' dataset.
    ''' </summary>
    Private Sub CostRecAvg()
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostRecAvg", Conn)
        Dim Da As New SqlDataAdapter(Cmd)

        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = comBegDate
        Cmd.Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = comEndDate

        Cmd.Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegProductID
        Cmd.Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndProductID

        Cmd.Parameters.Add("@CurrAvgCost", SqlDbType.VarChar, 10).Value = currAvgCost

        Try
            Da.Fill(myDataset, Cmd.CommandText)
        Catch ex As Exception
        End Try

        Conn.Close()
    End Sub

    ''' <summary>
    ''' Loads stock-count adjustment lines into "sp_CostAdjust". Each row needs PurchaseID, SEQ,
    ''' PurchaseQuantity and ProductID, which UpdateAdjustCost reads.
    ''' </summary>
    Private Sub CostAdjustData()
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostAdjust", Conn)
        Dim Da As New SqlDataAdapter(Cmd)

        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = comBegDate
        Cmd.Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = comEndDate

        Cmd.Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegProductID
        Cmd.Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndProductID

        Try
            Da.Fill(myDataset, Cmd.CommandText)
        Catch ex As Exception
        End Try

        Conn.Close()
    End Sub

    ''' <summary>
    ''' Loads each product's total delivered quantity (dDelQTY) for the period into
    ''' "sp_CostDeliveryQTY".
    ''' </summary>
    Private Sub CostDeliveryQTY()
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostDeliveryQTY", Conn)
        Dim Da As New SqlDataAdapter(Cmd)

        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = comBegDate
        Cmd.Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = comEndDate

        Cmd.Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegProductID
        Cmd.Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndProductID

        Try
            Da.Fill(myDataset, Cmd.CommandText)
        Catch ex As Exception
        End Try

        Conn.Close()
    End Sub

    ''' <summary>
    ''' Loads individual delivery lines (DeliveryID, SEQ, SalesQuantity) into "sp_CostDelivery",
    ''' which AvgCost prices one by one.
    ''' </summary>
    Private Sub CostDelivery()
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostDelivery", Conn)
        Dim Da As New SqlDataAdapter(Cmd)

        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@BegDate", SqlDbType.SmallDateTime).Value = comBegDate
        Cmd.Parameters.Add("@EndDate", SqlDbType.SmallDateTime).Value = comEndDate

        Cmd.Parameters.Add("@BegProductID", SqlDbType.VarChar, 20).Value = mstrBegProductID
        Cmd.Parameters.Add("@EndProductID", SqlDbType.VarChar, 20).Value = mstrEndProductID

        Try
            Da.Fill(myDataset, Cmd.CommandText)
        Catch ex As Exception
        End Try

        Conn.Close()
    End Sub

    ''' <summary>
    ''' For each product, average cost = (opening amount + purchase amount) / (opening qty +
    ''' purchase qty). Ending stock is the rounded average times the quantity left, and delivered
    ''' cost is total amount minus ending stock, split over delivery lines by quantity. Example:
    ''' opening 10 units at 100 plus purchases of 30 units at 500 gives 600/40 = 15. Delivering 25
    ''' leaves 15 units worth 225, so deliveries carry 375, and a 10-unit line gets 375 × 10/25 =
    ''' 150. Returns "" on success or the first error text.
    ''' </summary>
    Public Function AvgCost(ByVal myDate As String) As String
        Dim periodBegQty, periodBegAmt As Decimal
        periodBegQty = 0
        periodBegAmt = 0

        Dim productID As String
        Dim strMEntry As String
        Dim dAvgQty, dAvgAmt As Decimal
        Dim dPeriodAVGCost As Decimal
        Dim dNextQty, dNextAmt As Decimal
        Dim dCurrQty, dCurrAmt As Decimal
        Dim dNextPrice As Decimal
        Dim dSalesQty As Decimal
        Dim strInvoice As String
        Dim iInvoiceSEQ As Integer = 0

        productID = ""
        strInvoice = ""
        Dim strResult As String = ""

        Dim dvProduct As DataView
        Dim dvBeginStock As DataView
        Dim dvCurrPurchase As DataView
        Dim dvCurrDeliveryQty As DataView
        Dim dvCurrDelivery As DataView  '計算月加權平均時本期出貨
        ' All five tables must exist; each view's RowFilter is reset per product below.
        dvProduct = myDataset.Tables("sp_CostAllProduct").DefaultView
        dvBeginStock = myDataset.Tables("sp_CostBegin").DefaultView
        dvCurrPurchase = myDataset.Tables("sp_CostPurchaseAvg").DefaultView
        dvCurrDeliveryQty = myDataset.Tables("sp_CostDeliveryQTY").DefaultView
        dvCurrDelivery = myDataset.Tables("sp_CostDelivery").DefaultView

        strMEntry = IIf(currAvgCost = "MAvgCost", " 月 ", "  年 ")

        For x As Integer = 0 To dvProduct.Count - 1

            productID = CStr(dvProduct.Item(x).Item("ProductID")).Trim
            CType(curForm, frmCostProcess).ProgressBar1.Maximum = dvProduct.Count
            CType(curForm, frmCostProcess).ProgressBar1.Value = x + 1
            CType(curForm, frmCostProcess).lblMSG.Caption = "目前進度：" & myDate & strMEntry & productID
            ' Only row 0 of each filtered view is read, so each procedure is expected to return
            ' one summary row per product. A missing row counts as zero.
            dvBeginStock.RowFilter = "ProductID = '" & productID & "'"
            dvCurrPurchase.RowFilter = "ProductID = '" & productID & "'"
            dvCurrDeliveryQty.RowFilter = "ProductID = '" & productID & "'"
            dvCurrDelivery.RowFilter = "ProductID = '" & productID & "'"

            If dvBeginStock.Count = 0 Then
                periodBegQty = 0
                periodBegAmt = 0
            Else
                periodBegQty = dvBeginStock.Item(0).Item("BegQTY")
                periodBegAmt = dvBeginStock.Item(0).Item(currAvgCost)
            End If

            If dvCurrPurchase.Count = 0 Then
                dAvgQty = 0
                dAvgAmt = 0
            Else
                dAvgQty = dvCurrPurchase.Item(0).Item("PurQTY")
                dAvgAmt = dvCurrPurchase.Item(0).Item(currAvgCost)
            End If

            ' The tolerance avoids dividing by a zero or near-zero quantity; such products get an
            ' average of 0.
            If Math.Abs(periodBegQty + dAvgQty) >= 0.000001 Then
                dPeriodAVGCost = (periodBegAmt + dAvgAmt) / (periodBegQty + dAvgQty)
            Else
                dPeriodAVGCost = 0
            End If

            '本期銷貨數量------------------------------------------------------
            If dvCurrDeliveryQty.Count = 0 Then
                dNextQty = 0
            Else
                ' Total delivered quantity, used both for ending stock and as the denominator when
                ' splitting delivered cost across lines.
                dNextQty = dvCurrDeliveryQty.Item(0).Item("dDelQTY")
            End If
            dCurrQty = periodBegQty + dAvgQty - dNextQty
            '當月結存金額-------------------------------------
            dCurrAmt = objUtility.RoundValue(dPeriodAVGCost * dCurrQty, iDecimal)
            '當月剩餘金額--取所有金額減由金額的算法
            dNextAmt = (periodBegAmt + dAvgAmt) - dCurrAmt
            ' Each delivery line's cost is its share of the delivered cost. Lines are priced and
            ' rounded separately, so their sum can differ from dNextAmt by rounding.
            For j As Integer = 0 To dvCurrDelivery.Count - 1
                strInvoice = dvCurrDelivery.Item(j).Item("DeliveryID")
                iInvoiceSEQ = dvCurrDelivery.Item(j).Item("SEQ")
                CType(curForm, frmCostProcess).lblMSG.Caption = "目前進度：" & myDate & strMEntry & productID & Space(1) & strInvoice & iInvoiceSEQ.ToString()
                If Math.Abs(dNextQty) >= 0.000001 Then
                    dSalesQty = dvCurrDelivery.Item(j).Item("SalesQuantity")
                    dNextPrice = objUtility.RoundValue(dNextAmt * (dSalesQty / dNextQty), iDecimal)
                Else
                    dNextPrice = 0
                End If
                ' The cost is stored as a positive amount. Lines written before a failure remain
                ' updated, since the function returns at the first error.
                strResult = UpDateDataBase(strInvoice, iInvoiceSEQ, Math.Abs(dNextPrice), currAvgCost)
                If strResult <> "" Then
                    Return strResult
                End If
            Next
        Next

        ' Also "" when no product had delivery lines.
        Return strResult
    End Function

    ''' <summary>
    ''' Prices stock-count lines with the same opening-plus-purchase average as AvgCost. It must run
    ''' after CostAdjustData and the first CostPurchaseAvg load, because it reads those tables. For
    ''' each adjustment line, amount = average × PurchaseQuantity; for example, average 15 and
    ''' quantity 4 store 60, with 15 as the unit price.
    ''' </summary>
    Public Sub UpdateAdjustCost()
        Dim periodBegQty, periodBegAmt As Decimal
        periodBegQty = 0
        periodBegAmt = 0

        Dim productID As String
        Dim PurchaseUnitPrice As Decimal = 0
        Dim dAvgQty, dAvgAmt As Decimal
        Dim dPeriodAVGCost As Decimal
        Dim dNextAmount As Decimal
        Dim strInvoice As String
        Dim iInvoiceSEQ As Integer = 0

        productID = ""

        Dim dvProduct As DataView
        Dim dvBeginStock As DataView
        Dim dvCurrPurchase As DataView
        Dim dvAdjustedCost As DataView
        dvProduct = myDataset.Tables("sp_CostAllProduct").DefaultView
        dvBeginStock = myDataset.Tables("sp_CostBegin").DefaultView
        dvCurrPurchase = myDataset.Tables("sp_CostPurchaseAvg").DefaultView
        dvAdjustedCost = myDataset.Tables("sp_CostAdjust").DefaultView

        ' With no adjustment rows at all, the per-product loop is skipped entirely.
        If dvAdjustedCost.Count = 0 Then Exit Sub

        For x As Integer = 0 To dvProduct.Count - 1

            productID = CStr(dvProduct.Item(x).Item("ProductID")).Trim
            dvBeginStock.RowFilter = String.Format("ProductID = '{0}'", productID)

            dvCurrPurchase.RowFilter = "ProductID = '" & productID & "'"

            dvAdjustedCost.RowFilter = "ProductID = '" & productID & "'"

            If dvBeginStock.Count = 0 Then
                periodBegQty = 0
                periodBegAmt = 0
            Else
                periodBegQty = dvBeginStock.Item(0).Item("BegQTY")
                periodBegAmt = dvBeginStock.Item(0).Item(currAvgCost)
            End If

            If dvCurrPurchase.Count = 0 Then
                dAvgQty = 0
                dAvgAmt = 0
            Else
                dAvgQty = dvCurrPurchase.Item(0).Item("PurQTY")
                dAvgAmt = dvCurrPurchase.Item(0).Item(currAvgCost)
            End If
            If Math.Abs(periodBegQty + dAvgQty) >= 0.000001 Then
                dPeriodAVGCost = (periodBegAmt + dAvgAmt) / (periodBegQty + dAvgQty)
            Else
                dPeriodAVGCost = 0
            End If

            For j As Integer = 0 To dvAdjustedCost.Count - 1
                strInvoice = dvAdjustedCost.Item(j).Item("PurchaseID")
                iInvoiceSEQ = dvAdjustedCost.Item(j).Item("SEQ")
                ' Despite the variable's name, it holds the line's quantity, which is multiplied
                ' by the average cost.
                PurchaseUnitPrice = dvAdjustedCost.Item(j).Item("PurchaseQuantity")
                dNextAmount = dPeriodAVGCost * PurchaseUnitPrice
                ' Calls the five-argument overload, which passes the average cost as
                ' @PurchaseUnitPrice and the computed amount as @PurchaseAmount.
                UpdateAdjustCost(strInvoice, iInvoiceSEQ, dNextAmount, currAvgCost, dPeriodAVGCost)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes one delivery line's cost. Returns "" when at least one row was affected, a fixed
    ''' failure text when none were, and the exception message if the call throws.
    ''' </summary>
    Private Function UpDateDataBase(ByVal DeliveryID As String, ByVal SEQ As Integer, ByVal CostAMT As Decimal, ByVal CurrAvgCost As String) As String
        Dim iRow As Integer = 0
        Dim strResult As String = ""
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostUpDateDelivery", Conn)
        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@DeliveryID", SqlDbType.VarChar, 10).Value = DeliveryID
        Cmd.Parameters.Add("@SEQ", SqlDbType.Int).Value = SEQ
        Cmd.Parameters.Add("@CostAMT", SqlDbType.Decimal).Value = CostAMT
        Cmd.Parameters.Add("@CurrAvgCost", SqlDbType.VarChar, 10).Value = CurrAvgCost
        Try
            iRow = Cmd.ExecuteNonQuery()
            strResult = IIf(iRow >= 1, "", "更新失敗")
        Catch ex As Exception
            strResult = ex.Message
        End Try
        Conn.Close()

        Return strResult
    End Function

    ''' <summary>
    ''' Writes one adjustment line's amount and unit price. It returns "", the fixed failure text or
    ''' the exception message, by the same rule as UpDateDataBase.
    ''' </summary>
    Private Function UpdateAdjustCost(ByVal PurchaseID As String, ByVal SEQ As Integer, ByVal PurchaseAmount As Decimal, ByVal CurrAvgCost As String, ByVal PurchaseUnitPrice As Decimal) As String
        Dim iRow As Integer = 0
        Dim strResult As String = ""
        Dim Conn As New SqlConnection(ConnectionString)
        Dim Cmd As New SqlCommand("sp_CostUpDateAdjustCost", Conn)
        Conn.Open()
        Cmd.CommandType = CommandType.StoredProcedure

        Cmd.Parameters.Add("@PurchaseID", SqlDbType.VarChar, 10).Value = PurchaseID
        Cmd.Parameters.Add("@SEQ", SqlDbType.Int).Value = SEQ
        Cmd.Parameters.Add("@PurchaseAmount", SqlDbType.Decimal).Value = PurchaseAmount
        Cmd.Parameters.Add("@PurchaseUnitPrice", SqlDbType.Decimal).Value = PurchaseUnitPrice
        Cmd.Parameters.Add("@CurrAvgCost", SqlDbType.VarChar, 10).Value = CurrAvgCost
        Try
            iRow = Cmd.ExecuteNonQuery()
            strResult = IIf(iRow >= 1, "", "更新失敗")
        Catch ex As Exception
            strResult = ex.Message
        End Try
        Conn.Close()

        Return strResult
    End Function

End Class
