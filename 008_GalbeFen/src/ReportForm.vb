' Shows a Crystal Reports preview for whichever filter dialog opened the form, turning the
' dialog's type into a report name and a data set. The Load handler cuts the dialog's type name
' down to its short class name and picks the .rpt name, for some dialogs by their ReportType. It
' then calls one of four builders (purchase, delivery, payables or receivables), which copy the
' dialog's filter values into the matching MidaTo report object and ask it for a DataSet. Each
' builder also records a begin and end date in two form fields, which Load writes into the
' report's BegDate and EndDate formulas, together with the company name, before binding the data
' and handing the report to the CRV viewer.
Imports CrystalDecisions.CrystalReports.Engine
Imports SBPDAL
Imports SBPIDAL
Imports MidaTo

Public Class ReportForm
    ''' <summary>
    ''' Dialog whose type chooses the report and whose properties supply the filters; only the first
    ''' constructor sets it, and Load and all four builders read it.
    ''' </summary>
    Dim dialogForm As Form
    ''' <summary>
    ''' Begin and end dates captured by whichever builder ran, later embedded in the BegDate and
    ''' EndDate formulas as Date('...') literals.
    ''' </summary>
    Dim strPrintBegDate As String
    Dim strPrintEndDate As String

    ''' <summary>
    ''' Stores the dialog so the Load handler can dispatch on its type and read its filter values.
    ''' </summary>
    Public Sub New(ByRef currForm As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        dialogForm = currForm
    End Sub
    ''' <summary>
    ''' Leaves dialogForm as Nothing, so the Load handler's first use of it raises an exception,
    ''' which its Catch block shows in a message box.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Copies one purchase dialog's filters into a MidaTo.PurchaseReport and returns the DataSet it
    ''' builds for strReportName. className must be the short name produced in Load, and each Case
    ''' casts dialogForm to the matching type, so a mismatch throws InvalidCastException.
    ''' </summary>
    Private Function ReportPurchaseOrder( _
     ByVal className As String, _
     ByVal strReportName As String) As DataSet

        Dim ds As DataSet
        Dim purchaseReport As New MidaTo.PurchaseReport

        With purchaseReport
            '進貨簿
            Select Case className
                Case "frmPBDlg"
                    ' Inside the nested With a leading dot refers to the dialog, so the targets
                    ' carry the purchaseReport prefix; a bare .BegDate on the left would address
                    ' the dialog, not the report object.
                    With CType(dialogForm, frmPBDlg)
                        purchaseReport.BegDate = .BegDate
                        purchaseReport.EndDate = .EndDate
                        ' This dialog's purchase-number range goes into the report's product-ID
                        ' properties, while frmPR250Dlg sends its purchase range to BegID and
                        ' EndID instead.
                        purchaseReport.BegProductID = .BegPurchaseID
                        purchaseReport.EndProductID = .EndPurchaseID
                        purchaseReport.PurchaseProperty = .PurchaseProperty
                        purchaseReport.Supplier = .SupplierName
                    End With
                    '進貨查詢
                Case "frmPR220Dlg"
                    With CType(dialogForm, frmPR220Dlg)
                        purchaseReport.BegDate = .BegDate
                        purchaseReport.EndDate = .EndDate
                        purchaseReport.PurchaseProperty = .PurchaseProperty
                        purchaseReport.BegProductID = .BegProductID
                        purchaseReport.EndProductID = .EndProductID
                        purchaseReport.Supplier = .SupplierName
                    End With
                    '進貨明細表
                Case "frmPR230Dlg"
                    ' The detail and unit-price dialogs supply only the date range; every other
                    ' filter keeps the value a new PurchaseReport starts with.
                    With CType(dialogForm, frmPR230Dlg)
                        purchaseReport.BegDate = .BegDate
                        purchaseReport.EndDate = .EndDate
                    End With
                    '進貨單價明細表
                Case "frmPR240Dlg"
                    With CType(dialogForm, frmPR240Dlg)
                        purchaseReport.BegDate = .BegDate
                        purchaseReport.EndDate = .EndDate
                    End With
                    '退貨查詢表
                Case "frmPR250Dlg"
                    With CType(dialogForm, frmPR250Dlg)
                        purchaseReport.BegDate = .BegDate
                        purchaseReport.EndDate = .EndDate
                        purchaseReport.BegID = .BegPurchaseID
                        purchaseReport.EndID = .EndPurchaseID
                        purchaseReport.PurchaseProperty = .PurchaseProperty
                        purchaseReport.Supplier = .SupplierName
                    End With
            End Select
            ' Back in the outer With, .BegDate reads the report object, so the printed dates are
            ' whatever the Case assigned. An unmatched className leaves the new object's own
            ' values and still calls CreateDataSet.
            Me.strPrintBegDate = .BegDate
            Me.strPrintEndDate = .EndDate
            ds = .CreateDataSet(strReportName)
        End With
        Return ds

    End Function

    ''' <summary>
    ''' Mirrors ReportPurchaseOrder for sales dialogs using a MidaTo.DeliveryReport. Only
    ''' frmDL210Dlg passes Notes, and frmDL250Dlg sends both a delivery-ID range and a product
    ''' range.
    ''' </summary>
    Private Function ReportDeliveryOrder( _
        ByVal className As String, _
        ByVal strReportName As String) As DataSet

        Dim ds As DataSet
        Dim deliveryReport As New MidaTo.DeliveryReport

        With deliveryReport
            Select Case className
                '銷貨簿
                Case "frmDL210Dlg"
                    With CType(dialogForm, frmDL210Dlg)
                        deliveryReport.BegDate = .BegDate
                        deliveryReport.EndDate = .EndDate
                        deliveryReport.BegID = .BegDeliveryID
                        deliveryReport.EndID = .EndDeliveryID
                        deliveryReport.DeliveryProperty = .DeliveryProperty
                        deliveryReport.CustomerName = .CustomerName
                        deliveryReport.Notes = .Notes
                    End With
                    '銷貨交易查詢表
                Case "frmDL220Dlg"
                    With CType(dialogForm, frmDL220Dlg)
                        deliveryReport.BegDate = .BegDate
                        deliveryReport.EndDate = .EndDate
                        deliveryReport.BegProductID = .BegProductID
                        deliveryReport.EndProductID = .EndProductID
                        deliveryReport.DeliveryProperty = .DeliveryProperty
                        deliveryReport.CustomerName = .CustomerName
                    End With
                    '銷貨明細表
                Case "frmDL230Dlg"
                    With CType(dialogForm, frmDL230Dlg)
                        deliveryReport.BegDate = .BegDate
                        deliveryReport.EndDate = .EndDate
                    End With
                    '銷貨單價明細表
                Case "frmDL240Dlg"
                    With CType(dialogForm, frmDL240Dlg)
                        deliveryReport.BegDate = .BegDate
                        deliveryReport.EndDate = .EndDate
                    End With
                    '退貨查詢表
                Case "frmDL250Dlg"
                    With CType(dialogForm, frmDL250Dlg)
                        deliveryReport.BegDate = .BegDate
                        deliveryReport.EndDate = .EndDate
                        deliveryReport.BegID = .BegDeliveryID
                        deliveryReport.EndID = .EndDeliveryID
                        deliveryReport.DeliveryProperty = .DeliveryProperty
                        deliveryReport.CustomerName = .CustomerName
                        deliveryReport.BegProductID = .BegProductID
                        deliveryReport.EndProductID = .EndProductID
                    End With
            End Select
            ' As in the purchase builder, both the printed date range and the DataSet come from
            ' the report object after the Case has filled it.
            Me.strPrintBegDate = .BegDate
            Me.strPrintEndDate = .EndDate
            ds = .CreateDataSet(strReportName)
        End With
        Return ds

    End Function

    ''' <summary>
    ''' Unlike the two order builders, each Case here makes its own DataSet call. AP230 and AP280
    ''' use dedicated CreateDs methods that take no report name, the others pass strReportName to
    ''' CreateDataSet, and an unmatched className returns Nothing.
    ''' </summary>
    Private Function ReportAP(ByVal className As String, _
                            ByVal strReportName As String) As DataSet
        Dim ds As DataSet
        Dim apReport As New MidaTo.APReport()
        With apReport
            '應付帳款明細表
            Select Case className
                Case "frmAP210Dlg"
                    With CType(dialogForm, frmAP210Dlg)
                        apReport.BegDate = .BegDate
                        apReport.EndDate = .EndDate
                        apReport.BegID = .BegID
                        apReport.EndID = .EndID
                        apReport.SupplierName = .SupplierName
                    End With
                    ds = .CreateDataSet(strReportName)
                Case "frmAP220Dlg"
                    With CType(dialogForm, frmAP220Dlg)
                        ' AP220 maps the dialog dates onto the purchase-date properties rather
                        ' than BegDate and EndDate, and also passes the UnPaid flag.
                        apReport.BegPurchaseDate = .BegDate
                        apReport.EndPurchaseDate = .EndDate
                        apReport.SupplierName = .SupplierName
                        apReport.UnPaid = .UnPaid
                    End With
                    ds = .CreateDataSet(strReportName)
                Case "frmAP230Dlg"
                    With CType(dialogForm, frmAP230Dlg)
                        apReport.BegDate = .BegDate
                        apReport.EndDate = .EndDate
                        apReport.SupplierName = .SupplierName
                    End With
                    ds = .CreateDsAP230()
                Case "frmAP240Dlg"
                    With CType(dialogForm, frmAP240Dlg)
                        ' AP240 filters only by ID range and supplier, with no dates.
                        apReport.BegID = .BegID
                        apReport.EndID = .EndID
                        apReport.SupplierName = .SupplierName
                    End With
                    ds = .CreateDataSet(strReportName)
                Case "frmAP280Dlg"
                    With CType(dialogForm, frmAP280Dlg)
                        apReport.BegPurchaseDate = .BegDate
                        apReport.EndPurchaseDate = .EndDate
                        apReport.SupplierName = .SupplierName
                    End With
                    ds = .CreateDsAP280()
            End Select
            ' These read apReport's own BegDate and EndDate, which only the AP210 and AP230 cases
            ' assign; for the other dialogs the printed dates are whatever those properties hold
            ' on a fresh APReport.
            strPrintBegDate = .BegDate
            strPrintEndDate = .EndDate
        End With
        Return ds
    End Function

    ''' <summary>
    ''' Receivables counterpart of ReportAP using a MidaTo.ARReport. AR230, AR250, AR280 and AR290
    ''' have dedicated builders, the rest pass strReportName to CreateDataSet, and an unmatched
    ''' className returns Nothing.
    ''' </summary>
    Private Function ReportAR(ByVal className As String, _
                            ByVal strReportName As String) As DataSet

        Dim ds As DataSet
        Dim arReport As New MidaTo.ARReport()

        With arReport
            Select Case className
                Case "frmAR210Dlg"
                    With CType(dialogForm, frmAR210Dlg)
                        arReport.BegDate = .BegDate
                        arReport.EndDate = .EndDate
                        arReport.BegID = .BegID
                        arReport.EndID = .EndID
                        arReport.CustomerName = .CustomerName
                    End With
                    ds = .CreateDataSet(strReportName)
                Case "frmAR220Dlg"
                    With CType(dialogForm, frmAR220Dlg)
                        ' AR220 sends its dates to the delivery-date properties and treats the
                        ' dialog's ID range as a customer-ID range.
                        arReport.BegDeliveryDate = .BegDate
                        arReport.EndDeliveryDate = .EndDate
                        arReport.CustomerName = .CustomerName
                        arReport.BegCustomerID = .BegID
                        arReport.EndCustomerID = .EndID
                        arReport.UnReceive = .UnReceive
                    End With
                    ds = .CreateDataSet(strReportName)
                Case "frmAR230Dlg"
                    With CType(dialogForm, frmAR230Dlg)
                        arReport.BegDate = .BegDate
                        arReport.EndDate = .EndDate
                        arReport.CustomerName = .CustomerName
                        arReport.ZeroPrint = .ZeroPrint
                    End With
                    ds = .CreateDsAR230()
                Case "frmAR240Dlg"
                    With CType(dialogForm, frmAR240Dlg)
                        arReport.BegID = .BegID
                        arReport.EndID = .EndID
                        arReport.CustomerName = .CustomerName
                    End With
                    ds = .CreateDataSet(strReportName)
                Case "frmAR250Dlg"
                    With CType(dialogForm, frmAR250Dlg)
                        arReport.BegID = .BegID
                        arReport.EndID = .EndID
                        ' This dialog filters by a year and a month rather than a date range.
                        arReport.Year = .MyYear
                        arReport.Month = .MyMonth
                        arReport.CustomerName = .CustomerName
                    End With
                    ds = .CreateDsAR250()
                Case "frmAR280Dlg"
                    With CType(dialogForm, frmAR280Dlg)
                        arReport.BegDeliveryDate = .BegDate
                        arReport.EndDeliveryDate = .EndDate
                        arReport.CustomerName = .CustomerName
                    End With
                    ds = .CreateDsAR280()
                Case "frmAR290Dlg"
                    With CType(dialogForm, frmAR290Dlg)
                        arReport.BegID = .BegID
                        arReport.EndID = .EndID
                        arReport.CustomerName = .CustomerName
                        ' AR290 carries the widest filter: ID, credit-line and balance ranges, an
                        ' AboveAMT threshold and the ZeroPrint flag all reach the report object.
                        arReport.BegCreditLine = .BegCreditLine
                        arReport.EndCreditLine = .EndCreditLine
                        arReport.BegBalance = .BegBalance
                        arReport.EndBalance = .EndBalance
                        arReport.AboveAMT = .AboveAMT
                        arReport.ZeroPrint = .ZeroPrint
                    End With
                    ds = .CreateDsAR290()
            End Select
            ' Only the AR210 and AR230 cases assign BegDate and EndDate, so for the other dialogs
            ' these fields take the ARReport's unassigned values.
            strPrintBegDate = .BegDate
            strPrintEndDate = .EndDate
        End With
        Return ds
    End Function

    ''' <summary>
    ''' Runs once when the form loads. It resolves the report name, builds the data, loads the .rpt,
    ''' fills its formulas, binds the data and shows the report in CRV; any failure is caught and
    ''' reported in a message box.
    ''' </summary>
    Private Sub frmPBReport_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet
        ' Created before the Try so the Catch block can close and dispose it when setup fails
        ' before the viewer takes it.
        Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim className As String
        Dim i As Integer
        Dim strReportName As String

        Try
            ' Dispatch uses the dialog's short class name. For a type name such as
            ' GalbeFen.frmPBDlg, LastIndexOf finds the dot at index 9 and Substring(10) yields
            ' frmPBDlg. With no dot, LastIndexOf gives -1 and Substring(0) keeps the whole name.
            ' Renaming a dialog class means every matching Case string here and in the Report
            ' functions must change with it.
            className = dialogForm.GetType().ToString()
            i = className.LastIndexOf(".")
            className = className.Substring(i + 1)

            Select Case className
                '進貨簿
                Case "frmPBDlg"
                    strReportName = "PurchaseBook"
                    ds = Me.ReportPurchaseOrder(className, strReportName)
                    '進貨查詢
                Case "frmPR220Dlg"
                    ' ReportType picks between two layouts fed by the same builder call: 0 gives
                    ' PR220 and 1 gives PR320. The DL220 and DL250 cases below follow the same
                    ' pattern with DL320 and DL350.
                    Select Case CType(dialogForm, frmPR220Dlg).ReportType
                        Case 0
                            strReportName = "PR220"
                        Case 1
                            strReportName = "PR320"
                    End Select
                    ds = Me.ReportPurchaseOrder(className, strReportName)
                    '進貨明細表
                Case "frmPR230Dlg"
                    strReportName = "PR230"
                    ds = Me.ReportPurchaseOrder(className, strReportName)
                    '進貨單價明細表
                Case "frmPR240Dlg"
                    strReportName = "PR240"
                    ds = Me.ReportPurchaseOrder(className, strReportName)
                    '退貨查詢表
                Case "frmPR250Dlg"
                    strReportName = "PR250"
                    ds = Me.ReportPurchaseOrder(className, strReportName)
                    '銷貨簿
                Case "frmDL210Dlg"
                    strReportName = "DL210"
                    ds = Me.ReportDeliveryOrder(className, strReportName)
                    '銷貨交易查詢表
                Case "frmDL220Dlg"
                    Select Case CType(dialogForm, frmDL220Dlg).ReportType
                        Case 0
                            strReportName = "DL220"
                        Case 1
                            strReportName = "DL320"
                    End Select
                    ds = Me.ReportDeliveryOrder(className, strReportName)
                    '銷貨明細表
                Case "frmDL230Dlg"
                    strReportName = "DL230"
                    ds = Me.ReportDeliveryOrder(className, strReportName)
                    '銷貨單價明細表
                Case "frmDL240Dlg"
                    strReportName = "DL240"
                    ds = Me.ReportDeliveryOrder(className, strReportName)
                    '退貨查詢表
                Case "frmDL250Dlg"
                    Select Case CType(dialogForm, frmDL250Dlg).ReportType
                        Case 0
                            strReportName = "DL250"
                        Case 1
                            strReportName = "DL350"
                    End Select
                    ds = Me.ReportDeliveryOrder(className, strReportName)
                    '應付帳款明細表
                Case "frmAP210Dlg"
                    strReportName = "AP210"
                    ds = Me.ReportAP(className, strReportName)
                    '應付帳款 
                Case "frmAP220Dlg"
                    strReportName = "AP220"
                    ds = Me.ReportAP(className, strReportName)
                Case "frmAP230Dlg"
                    strReportName = "AP230"
                    ds = Me.ReportAP(className, strReportName)
                Case "frmAP240Dlg"
                    strReportName = "AP240"
                    ds = Me.ReportAP(className, strReportName)
                Case "frmAP280Dlg"
                    strReportName = "AP280"
                    ds = Me.ReportAP(className, strReportName)
                    '應收帳款明細表
                Case "frmAR210Dlg"
                    strReportName = "AR210"
                    ds = Me.ReportAR(className, strReportName)
                Case "frmAR220Dlg"
                    With CType(dialogForm, frmAR220Dlg)
                        ' ReportType 0 uses the AR220 layout directly, while 1 first asks the user
                        ' which AR221 layout to use.
                        Select Case .ReportType
                            Case 0
                                strReportName = "AR220"
                                ds = Me.ReportAR(className, strReportName)
                            Case 1
                                ' Yes keeps AR221 and No switches to AR221_old, but the DataSet is
                                ' requested under the name AR221 either way, so both layouts are
                                ' bound to data built for AR221.
                                If MessageBox.Show("要連續列印?", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                    strReportName = "AR221"
                                Else
                                    strReportName = "AR221_old"
                                End If
                                ds = Me.ReportAR(className, "AR221")
                        End Select
                    End With
                    '應收交易明細表
                Case "frmAR230Dlg"
                    strReportName = "AR230"
                    ds = Me.ReportAR(className, strReportName)
                    ' This case loads AR230 at this point so it can set the ZeroPrint formula from
                    ' the dialog's flag.
                    rpt.Load(Me.GetReportPath + strReportName + ".rpt")
                    '加上formulas
                    With CType(dialogForm, frmAR230Dlg)
                        ' With the flag on, the ZeroPrint formula becomes the Crystal condition
                        ' {AR230.ARBalance}=0; with it off, the formula text is emptied.
                        If .ZeroPrint Then
                            rpt.DataDefinition.FormulaFields("ZeroPrint").Text = "{AR230.ARBalance}=0"
                        Else
                            rpt.DataDefinition.FormulaFields("ZeroPrint").Text = ""
                        End If
                    End With
                    '應收帳款沉積表
                Case "frmAR240Dlg"
                    strReportName = "AR240"
                    ds = Me.ReportAR(className, strReportName)
                    '應收查詢表
                Case "frmAR250Dlg"
                    strReportName = "AR250"
                    ds = Me.ReportAR(className, strReportName)
                    '銷貨交易查詢表
                Case "frmAR280Dlg"
                    strReportName = "AR280"
                    ds = Me.ReportAR(className, strReportName)
                    '應收帳款分析表
                Case "frmAR290Dlg"
                    strReportName = "AR290"
                    ds = Me.ReportAR(className, strReportName)
            End Select
            ' The file path is GetReportPath followed by the chosen name and .rpt; for example,
            ' AP210 becomes GetReportPath + "AP210.rpt".
            rpt.Load(Me.GetReportPath + strReportName + ".rpt")
            '加上formulas
            rpt.DataDefinition.FormulaFields("BegDate").Text = "Date('" + Me.strPrintBegDate + "')"
            rpt.DataDefinition.FormulaFields("EndDate").Text = "Date('" + Me.strPrintEndDate + "')"
            ' Single quotes in the company name are doubled so it stays a single Crystal string
            ' literal; a name A'B becomes the formula text 'A''B'.
            rpt.DataDefinition.FormulaFields("CompanyName").Text = "'" + Replace(Me.GetCompanyName, "'", "''") + "'"

            ' Data is bound after the formulas are set; the caption then joins a fixed prefix with
            ' the dialog's title, and the report is handed to the viewer with zoom level 1.
            rpt.SetDataSource(ds)
            Me.Text = "報表預覽" & " - " & dialogForm.Text
            CRV.ReportSource = rpt
            CRV.Zoom(1)
        Catch ex As Exception
            MessageBox.Show(Err.ToString & vbCrLf & ex.Message, "報表準備錯誤", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The report is released only if the viewer has not received it; once it is assigned
            ' to CRV.ReportSource the viewer goes on using it, so closing it here would leave the
            ' preview without a source.
            If CRV.ReportSource IsNot rpt Then
                rpt.Close()
                rpt.Dispose()
            End If
        End Try

    End Sub

End Class
