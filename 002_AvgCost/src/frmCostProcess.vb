' Collects a product ID range, a year/month range and a cost type, then hands them to the shared
' CostProcess object to build its data set. On load the saved cost type is restored and its month
' rules applied. The product drop-downs open a selection dialog placed just under the clicked box.
' Running the print action first saves the chosen cost type index so the next load restores it.
Imports SBPDAL
Imports CrystalDecisions.CrystalReports.Engine
Imports WINBase
Imports MidaTo

Public Class frmCostProcess
    ''' <summary>
    ''' Shared by the print handler, which sets the range and cost properties before calling
    ''' CreateDataSet.
    ''' </summary>
    Dim objCostProcess As New CostProcess(Me)
    Dim setParameter As New SetParameter
    Dim objPub As New MidaToObj

    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegProductID.MouseDown, cboEndProductID.MouseDown
        ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim ix, iy As Integer
        ' Both drop-downs use the begin text box's X, so the dialog lines up with that column,
        ' while Y puts it below the clicked combo.
        ix = 3 + Me.Location.X + GroupBox1.Location.X + txBegProductID.Location.X
        iy = 23 + Me.Location.Y + GroupBox1.Location.Y + CType(sender, ComboBox).Location.Y + CType(sender, ComboBox).Height
        ' Mid is 1-based, so "cboBegProductID" gives "ProductID".
        Dim objForm As New frmSelectData(ix, iy, Mid(CType(sender, ComboBox).Name, 7))
        objForm.SetParentForm = Me
        Select Case CType(sender, ComboBox).Name
            Case "cboBegProductID"
                objForm.OriDataID = txBegProductID.Text
                If objForm.ShowDialog = DialogResult.OK Then
                    ' An empty selection leaves the text box unchanged.
                    If objForm.DataID <> "" Then
                        txBegProductID.Text = objForm.DataID
                        txBegProductID.Focus()
                    End If
                End If
            Case "cboEndProductID"
                objForm.OriDataID = txEndProductID.Text.Trim
                If objForm.ShowDialog = DialogResult.OK Then
                    If objForm.DataID <> "" Then
                        txEndProductID.Text = objForm.DataID
                        txEndProductID.Focus()
                    End If
                End If
        End Select
    End Sub

    Private Sub frmCostProcess_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click
        Dim sTempBegin As String = nYearBeg.Text & "/" & nMonthBeg.Text & "/1"
        ' The first day of the end month, plus one month, minus one day, gives that month's last
        ' day; month 2 of a leap year gives the 29th.
        Dim sTempEnd As String = CStr(DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, CDate(nYearEnd.Text & "/" & nMonthEnd.Text & "/1"))))
        objPub.UpdateSingleParameter("comCostType", cboCostType.SelectedIndex.ToString)

        With objCostProcess
            .BegID = txBegProductID.Text.Trim
            .EndID = txEndProductID.Text.Trim
            .BegDate = sTempBegin
            .EndDate = sTempEnd
            ' Index 0 selects "MAvgCost"; any other index selects "YAvgCost".
            .ComAvgCost = CStr(IIf(cboCostType.SelectedIndex = 0, "MAvgCost", "YAvgCost"))
            .CreateDataSet()
        End With

    End Sub

    Private Sub frmCostProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nYearBeg.Text = Year(Today()).ToString
        nYearEnd.Text = nYearBeg.Text
        Dim sTempCostType As String = setParameter.GetCompanyData("comCostType")
        ' A blank stored value falls back to index 0.
        sTempCostType = CStr(IIf(sTempCostType = "", 0, sTempCostType))
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler
        ' is called here to set the month boxes for the saved cost type.
        cboCostType.SelectedIndex = CInt(sTempCostType)
        cboCostType_SelectionChangeCommitted(cboCostType, EventArgs.Empty)
    End Sub

    Private Sub cboCostType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCostType.SelectionChangeCommitted
        ' Index 0 allows editing the months; any other index locks them to the full year, 1
        ' through 12.
        If cboCostType.SelectedIndex = 0 Then
            nMonthBeg.Enabled = True
            nMonthEnd.Enabled = True
        Else
            nMonthBeg.Enabled = False
            nMonthEnd.Enabled = False
            nMonthBeg.Text = "1"
            nMonthEnd.Text = "12"
        End If


    End Sub
End Class
