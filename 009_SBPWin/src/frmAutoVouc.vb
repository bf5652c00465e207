''' <summary>
''' Drives automatic voucher generation from three tabs: purchases, deliveries and purchase
''' payables. buSelect_Click copies the date, ID and document-type filters into the shared
''' objAutoVouc and loads that tab's master table into its grid. buOK_Click then runs the matching
''' stored procedure through the same object, so it works from the filters set by the last
''' selection. buClear_Click and tab changes reset the filters and grids, and they toggle the
''' buttons so a selection must be made before OK is enabled.
''' </summary>
Public Class frmAutoVouc
    Inherits WINBase.FormBase

    ''' <summary>
    ''' Shared by the selection and OK handlers. Filter values set on it during selection stay in
    ''' place until the next selection.
    ''' </summary>
    Private objAutoVouc As New SBPDAL.AutoVouc
    Private dsVouPurchase, dsVouDelivery, dsPayablePurchase, dsPayableDelivery As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Sets the filter on objAutoVouc first, because the CreateDataSet calls read it. Then the
    ''' matching grid is rebound and the filter panel is locked.
    ''' </summary>
    Private Sub buSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buSelect.Click
        With objAutoVouc
            .BegDate = txBegDate.Text
            .EndDate = txEndDate.Text
            ' The combo position is turned into a one-based code. For example, the second item
            ' (index 1) gives "2", and no selection gives an empty string.
            If txProperty.SelectedIndex < 0 Then
                .PurchaseProperty = ""
            Else
                .PurchaseProperty = CStr(txProperty.SelectedIndex + 1)
            End If
            .BegID = txBegID.Text
            .EndID = txEndID.Text
        End With

        ' Each grid is first unbound with its table named: Mono's DataGrid given a new DataSource without
        ' it (as after 重新篩選) drops the designer's columns.
        ' The fourth tab loads no grid, yet the buttons below still switch state.
        Select Case TabControl1.SelectedIndex
            Case 0
                dsVouPurchase = objAutoVouc.CreateDataSet_Purchase
                DataGrid1.SetDataBinding(Nothing, "PurchaseMaster")
                DataGrid1.DataSource = dsVouPurchase
                DataGrid1.DataMember = "PurchaseMaster"
            Case 1
                dsVouDelivery = objAutoVouc.CreateDataSet_Delivery
                DataGrid2.SetDataBinding(Nothing, "DeliveryMaster")
                DataGrid2.DataSource = dsVouDelivery
                DataGrid2.DataMember = "DeliveryMaster"
            Case 2
                dsPayablePurchase = objAutoVouc.CreateDataSet_PayablePurchase
                DataGrid3.SetDataBinding(Nothing, "AccountPayableMaster")
                DataGrid3.DataSource = dsPayablePurchase
                DataGrid3.DataMember = "AccountPayableMaster"
        End Select

        ' Disables Select and the filter group until Clear runs, so the filters behind the shown
        ' data cannot be changed before OK.
        buSelect.Enabled = False
        buClear.Enabled = True
        buOK.Enabled = True
        buCancel.Enabled = True
        GroupBox1.Enabled = False
    End Sub

    ''' <summary>
    ''' Result starts as False. On any tab other than the first three, no procedure runs and the
    ''' failure message is shown.
    ''' </summary>
    Private Sub buOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buOK.Click
        Dim Result As Boolean
        Select Case TabControl1.SelectedIndex
            Case 0
                ' 執行產生傳票的 Stored Procedure
                Result = objAutoVouc.RunStoreProcedure
            Case 1
                ' 執行產生傳票的 Stored Procedure
                Result = objAutoVouc.RunStoreProcedure2
            Case 2
                ' 執行產生傳票的 Stored Procedure
                Result = objAutoVouc.RunStoreProcedure3
        End Select
        If Result Then
            MessageBox.Show("傳票轉開成功！！", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("傳票轉開失敗！！", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Unbinds all three grids and empties every filter field. It also restores the button state so
    ''' only Select is usable.
    ''' </summary>
    Private Sub buClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buClear.Click
        DataGrid1.DataSource = Nothing
        DataGrid2.DataSource = Nothing
        DataGrid3.DataSource = Nothing

        txBegID.Text = ""
        txEndID.Text = ""
        ' An index of -1 leaves no item chosen, so the next selection sends an empty document
        ' type.
        txProperty.SelectedIndex = -1
        txBegDate.Text = ""
        txEndDate.Text = ""

        buSelect.Enabled = True
        buClear.Enabled = False
        buOK.Enabled = False
        buCancel.Enabled = False
        GroupBox1.Enabled = True
    End Sub

    ''' <summary>
    ''' Relabels the shared filter fields for the chosen tab. On the payables tab, the document-type
    ''' combo is hidden and the check box is shown instead.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        lblProperty.Visible = True
        txProperty.Visible = True
        chkNP.Visible = False

        Select Case TabControl1.SelectedIndex
            Case 0
                lblDate.Text = "進貨日期"
                lblID.Text = "進貨單號"
                lblCSID.Text = "廠　　商"
                lblProperty.Text = "單　　別"
                txProperty.Items(0) = "進貨"
                txProperty.Items(1) = "進貨退出"
            Case 1
                lblDate.Text = "銷貨日期"
                lblID.Text = "銷貨單號"
                lblCSID.Text = "客　　戶"
                lblProperty.Text = "單　　別"
                txProperty.Items(0) = "銷貨"
                txProperty.Items(1) = "銷貨退回"
            Case 2
                lblDate.Text = "付款日期"
                lblID.Text = "付款單號"
                lblCSID.Text = "廠　　商"
                lblProperty.Visible = False
                txProperty.Visible = False
                chkNP.Visible = True
        End Select
        ' Clears everything, so data and filters from one tab never carry over into another tab's
        ' OK.
        buClear_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Copies the picker's date into the text box that buSelect_Click reads as the start date.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    ''' <summary>
    ''' Fills the end-date text box from the picker, the same way the start date is filled.
    ''' </summary>
    Private Sub dtEndDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndDate.TextChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub
End Class
