' Shows a Crystal Reports preview for whichever dialog form opened it. The load handler takes the
' dialog's runtime type name, picks a report file from it and calls one of the Report helpers.
' Each helper casts the stored dialog back to its concrete type, copies its filter values onto a
' data-access report object and returns the DataSet that object builds. The handler then loads the
' .rpt file, fills formula fields, binds the data and hands the report to the viewer CRV. It may
' also print at once and, for one delivery layout, pick a paper size on the shared PrintDocument.
' The dialog must be passed to the constructor before Load runs.
Imports MidaTo, SBPDal
Imports WINBase
Public Class ReportForm
    Inherits ReportFormBase
    ''' <summary>
    ''' The dialog whose type selects the report and whose properties supply the filters. Only the
    ''' form-taking constructor sets it; with the parameterless constructor it stays Nothing, and
    ''' the load handler's first step throws into its Catch.
    ''' </summary>
    Dim dialogForm As Form
    ''' <summary>
    ''' Begin and end dates copied by the helpers from the filter they built.
    ''' </summary>
    Dim strPrintBegDate As String
    Dim strPrintEndDate As String
    ''' <summary>
    ''' Used to read the installed printer's papers and to hold the paper size chosen for the
    ''' DeliveryReport2 layout.
    ''' </summary>
    Dim printdoc As New System.Drawing.Printing.PrintDocument
#Region " Windows Form 設計工具產生的程式碼 "
    ''' <summary>
    ''' Keeps the calling dialog so that Load can read its type and filter properties.
    ''' </summary>
    Public Sub New(ByRef currForm As Form)
        MyBase.New()
        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()
        '在 InitializeComponent() 呼叫之後加入任何初始設定。
        dialogForm = currForm
    End Sub
    Public Sub New()
        MyBase.New()
        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()
        '在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub
#End Region
    Private Sub ReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dsReport As DataSet
        Dim rptDoc As New CrystalDecisions.CrystalReports.Engine.ReportDocument  '宣告物件
        Dim strFormName As String
        Dim iCount As Integer
        Dim strReportName As String
        Dim strDropPageCode As String
        Dim strDropReceiverCode As String
        Dim i As Integer
        Try
            ' Strips any namespace from the type name. For example, "A.B.frmDRDlg" has its last
            ' dot at index 3, so Substring(4) gives "frmDRDlg"; a name with no dot gives -1 and
            ' Substring(0) keeps it whole.
            strFormName = dialogForm.GetType().ToString()
            iCount = strFormName.LastIndexOf(".")
            strFormName = strFormName.Substring(iCount + 1)
            ' Each case fixes the report name and builds the dataset. frmCustLabel and frmDRDlg
            ' also load their .rpt here, because they set formula fields that need the loaded
            ' report. A name with no case leaves both the report name and the dataset unset.
            Select Case strFormName
                Case "frmSalesManDlg"
                    strReportName = "BA210"
                    dsReport = ReportBA(strFormName, strReportName)
                Case "frmCustomerDlg"
                    strReportName = "BA220"
                    dsReport = ReportBA(strFormName, strReportName)
                Case "frmCustLabel"
                    strReportName = "BA221"
                    ' A label page size of 0 switches to the BA222 layout; the dataset is built
                    ' afterwards under the final name.
                    If CType(dialogForm, frmCustLabel).PageSize = 0 Then
                        strReportName = "BA222"
                    End If
                    dsReport = ReportBA(strFormName, strReportName)
                    Dim strAddress As String = ""
                    strDropPageCode = CType(dialogForm, frmCustLabel).AddressType
                    ' The address type picks which Customer column the Address formula shows, as a
                    ' braced field reference; any other value leaves the formula empty.
                    Select Case strDropPageCode
                        Case 0
                            strAddress = "{Customer.CustomerAddress}"
                        Case 1
                            strAddress = "{Customer.InvoiceAddress}"
                        Case 2
                            strAddress = "{Customer.DeliveryAddress}"
                    End Select
                    Dim strReceiver As String = ""
                    strDropReceiverCode = CType(dialogForm, frmCustLabel).ReceiverType
                    ' Types 0 to 2 point the Receiver formula at a Customer column; type 3 prints
                    ' the typed name as fixed text on every label.
                    Select Case strDropReceiverCode
                        Case 0
                            strReceiver = "{Customer.OWNER}"
                        Case 1
                            strReceiver = "{Customer.ContactMan1}"
                        Case 2
                            strReceiver = "{Customer.ContactMan2}"
                        Case 3
                            ' The typed name becomes a single-quoted literal, so any single
                            ' quote in it is doubled.
                            strReceiver = "'" & Replace(CType(dialogForm, frmCustLabel).ReceiverName, "'", "''") & "'"
                    End Select
                    ' Loaded before the formula fields are written, since they exist only on a
                    ' loaded report.
                    rptDoc.Load(GetReportPath & strReportName & ".rpt")
                    rptDoc.DataDefinition.FormulaFields("Address").Text = strAddress
                    rptDoc.DataDefinition.FormulaFields("Receiver").Text = strReceiver
                Case "frmSupplierDlg"
                    strReportName = "BA230"
                    dsReport = ReportBA(strFormName, strReportName)
                Case "frmProductDlg"
                    strReportName = "BA240"
                    dsReport = ReportBA(strFormName, strReportName)
                Case "frmBankDlg"
                    strReportName = "BA250"
                    dsReport = ReportBA(strFormName, strReportName)
                Case "frmPRDlg"
                    strReportName = "PurchaseReport"
                    dsReport = ReportPurchaseOrder(strFormName, strReportName)
                Case "frmAD210Dlg"
                    strReportName = "AD210"
                    dsReport = ReportAdjustOrder(strFormName, strReportName)
                Case "frmAdjustProcess"
                    strReportName = "AD102"
                    dsReport = ReportAdjustOrder(strFormName, strReportName)
                Case "frmDRDlg"
                    strReportName = "DeliveryReport"
                    dsReport = ReportDeliveryOrder(strFormName, strReportName)
                    ' The dataset was already built under the name "DeliveryReport", so a page
                    ' size of 1 only swaps in the DeliveryReport2 layout over the same data.
                    i = CType(dialogForm, frmDRDlg).PageSize
                    If i = 1 Then
                        strReportName = "DeliveryReport2"
                    End If
                    rptDoc.Load(GetReportPath & strReportName & ".rpt")
                    ' Built as a single-quoted text literal, giving 'TEL：<tel>  FAX：<fax>' in the
                    ' formula.
                    rptDoc.DataDefinition.FormulaFields.Item("Tel").Text = _
                          "'TEL：" & GetTel & "  FAX：" & GetFax & "'  "
                    rptDoc.DataDefinition.FormulaFields.Item("Address").Text = _
                          "'" & GetAddress & "'"
                    ' The formula receives the negated flag as text; a dialog value of True gives
                    ' "False".
                    rptDoc.DataDefinition.FormulaFields.Item("IsShowLimitDate").Text = Not CType(dialogForm, frmDRDlg).IsShowLimitDate
                Case "frmSY110Dlg"
                    strReportName = "SY210"
                    dsReport = ReportSY(strFormName, strReportName)
                Case "frmSY130Dlg"
                    strReportName = "SY230"
                    dsReport = ReportSY(strFormName, strReportName)
                Case "frmTL200"
                    strReportName = "TL200"
                    dsReport = ReportTL(strFormName, strReportName)
            End Select
            ' The common load for every other report. The two excluded forms have already loaded
            ' their file and set formulas, and loading again here would replace that report.
            If (strFormName <> "frmCustLabel") And (strFormName <> "frmDRDlg") Then
                rptDoc.Load(GetReportPath & strReportName & ".rpt")   '載入Rpt報表物件名
            End If
            ' Quoted like the receiver name, with single quotes doubled: O'Neil becomes 'O''Neil'.
            rptDoc.DataDefinition.FormulaFields.Item("CompanyName").Text = "'" & Replace(GetCompanyName, "'", "''") & "'"
            ' Binding has to come after Load, because the data is applied to the loaded report
            ' definition.
            rptDoc.SetDataSource(dsReport)
            Me.Text = "報表預覽 - " & dialogForm.Text
            CRV.ReportSource = rptDoc
            ' Only purchase and delivery reports offer immediate printing: one collated copy, with
            ' start and end page 0 asking for all pages.
            If (strFormName = "frmDRDlg") Or (strFormName = "frmPRDlg") Then
                If MsgBox("是否直接列印", MsgBoxStyle.YesNo, "列印訊息") = MsgBoxResult.Yes Then
                    rptDoc.PrintToPrinter(1, True, 0, 0)
                End If
            End If
            ' The paper is chosen only where a printer is installed; without one there is nothing to set.
            If strReportName.StartsWith("DeliveryReport2") AndAlso printdoc.PrinterSettings.IsValid Then
                ' Runs only when no installed paper carries this name; a custom size is then built
                ' instead.
                If Not ChoosePrintPagesize("中一刀") Then
                    Dim ddd As New System.Drawing.Printing.PrintDocument
                    Dim DD As New System.Drawing.Printing.PageSettings
                    ' PaperSize takes its width and height in hundredths of an inch, and the page
                    ' is set to portrait.
                    Dim A5 As New System.Drawing.Printing.PaperSize("中一刀", 846, 551)
                    DD.Landscape = False
                    DD.PaperSize = A5
                    printdoc.DefaultPageSettings = DD
                    printdoc.DefaultPageSettings.PaperSize = DD.PaperSize
                    printdoc.PrinterSettings.PrinterName = DD.PrinterSettings.PrinterName
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(Err.ToString & vbNewLine & ex.Message, "報表準備錯誤", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Once the viewer holds the report, for example when printing failed after it was
            ' assigned, it is left open for the viewer; otherwise it is closed and released here.
            If CRV.ReportSource IsNot rptDoc Then
                rptDoc.Close()
                rptDoc.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Checks every paper the current printer offers. Each name match is set as both the printer's
    ''' and the document's default paper. The loop does not stop at a match, so the last match wins,
    ''' and the result is True if any paper matched.
    ''' </summary>
    Private Function ChoosePrintPagesize(ByVal pagename As String) As Boolean
        Dim rIsOk As Boolean = False
        Dim rPaperSize As System.Drawing.Printing.PaperSize
        For Each rPaperSize In printdoc.PrinterSettings.PaperSizes
            If rPaperSize.PaperName = pagename Then
                printdoc.PrinterSettings.DefaultPageSettings.PaperSize = rPaperSize
                printdoc.DefaultPageSettings.PaperSize = rPaperSize
                rIsOk = True
            End If
        Next
        Return rIsOk
    End Function
    ''' <summary>
    ''' Copies the filter values of the matching master-data dialog onto a BAReport. For a name not
    ''' listed, CreateDataSet still runs, with no filters set.
    ''' </summary>
    Private Function ReportBA(ByVal className As String, ByVal strReportName As String) As DataSet
        Dim BA As New BAReport
        Select Case className
            Case "frmSalesManDlg"
                With BA
                    .BegID = CType(dialogForm, frmSalesManDlg).BegID
                    .EndID = CType(dialogForm, frmSalesManDlg).EndID
                    .Name = CType(dialogForm, frmSalesManDlg).ChineseNname
                End With
            Case "frmProductDlg"
                With BA
                    .BegID = CType(dialogForm, frmProductDlg).BegID
                    .EndID = CType(dialogForm, frmProductDlg).EndID
                    .LessSafeStock = CType(dialogForm, frmProductDlg).LessSafeStock
                End With
            Case "frmCustomerDlg"
                With BA
                    .BegID = CType(dialogForm, frmCustomerDlg).BegID
                    .EndID = CType(dialogForm, frmCustomerDlg).EndID
                    .Name = CType(dialogForm, frmCustomerDlg).CustomerAttribName
                    .UnifyNo = CType(dialogForm, frmCustomerDlg).UnifyNo
                    .BegDelDate = CType(dialogForm, frmCustomerDlg).BegDelDate
                    .EndDelDate = CType(dialogForm, frmCustomerDlg).EndDelDate
                    .ContactPhone1 = CType(dialogForm, frmCustomerDlg).ContactPhone1
                    .ContactPhone2 = CType(dialogForm, frmCustomerDlg).ContactPhone2
                    .CustomerAddress = CType(dialogForm, frmCustomerDlg).CustomerAddress
                End With
            Case "frmCustLabel"
                With BA
                    .BegID = CType(dialogForm, frmCustLabel).BegID
                    .EndID = CType(dialogForm, frmCustLabel).EndID
                    .Name = CType(dialogForm, frmCustLabel).CustomerAttribName
                    .UnifyNo = CType(dialogForm, frmCustLabel).UnifyNo
                End With
            Case "frmSupplierDlg"
                With BA
                    .BegID = CType(dialogForm, frmSupplierDlg).BegID
                    .EndID = CType(dialogForm, frmSupplierDlg).EndID
                    .Name = CType(dialogForm, frmSupplierDlg).SupplierAttribName
                    .UnifyNo = CType(dialogForm, frmSupplierDlg).UnifyNo
                    .BegPurDate = CType(dialogForm, frmSupplierDlg).BegPurDate
                    .EndPurDate = CType(dialogForm, frmSupplierDlg).EndPurDate
                    .ContactPhone1 = CType(dialogForm, frmSupplierDlg).ContactPhone1
                    .ContactPhone2 = CType(dialogForm, frmSupplierDlg).ContactPhone2
                    .CompanyAddress = CType(dialogForm, frmSupplierDlg).CompanyAddress
                End With
            Case "frmBankDlg"
                With BA
                    .BegID = CType(dialogForm, frmBankDlg).BegID
                    .EndID = CType(dialogForm, frmBankDlg).EndID
                    .Name = CType(dialogForm, frmBankDlg).BankAttribName
                End With
        End Select
        ' The report name tells BAReport which dataset to build.
        Return BA.CreateDataSet(strReportName)
    End Function
    ''' <summary>
    ''' Returns Nothing for any dialog other than frmPRDlg, so the caller then binds an empty data
    ''' source.
    ''' </summary>
    Private Function ReportPurchaseOrder(ByVal className As String, ByVal strReportName As String) As DataSet
        Dim PR As New PurchaseReport
        Select Case className
            Case "frmPRDlg"
                With PR
                    .BegDate = CType(dialogForm, frmPRDlg).BegDate
                    .EndDate = CType(dialogForm, frmPRDlg).EndDate
                    .BegID = CType(dialogForm, frmPRDlg).BegPurchaseID
                    .EndID = CType(dialogForm, frmPRDlg).EndPurchaseID
                    .PurchaseProperty = CType(dialogForm, frmPRDlg).PurchaseProperty
                    .BegInv = CType(dialogForm, frmPRDlg).BegInv
                    .EndInv = CType(dialogForm, frmPRDlg).EndInv
                    .BegInvDate = CType(dialogForm, frmPRDlg).BegInvDate
                    .EndInvDate = CType(dialogForm, frmPRDlg).EndInvDate
                    .Supplier = CType(dialogForm, frmPRDlg).SupplierName
                    ' Taken from the report object after assignment, so they hold the dialog's
                    ' values.
                    strPrintBegDate = .BegDate
                    strPrintEndDate = .EndDate
                End With
                Return PR.CreateDataSet(strReportName)
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Builds adjust-order data from a date range and an ID range for the frmAD200Dlg name; any
    ''' other name gives Nothing.
    ''' </summary>
    Private Function ReportPurchaseAdjustOrder(ByVal className As String, ByVal strReportname As String) As DataSet
        Dim PR As New ADReport
        Select Case className
            Case "frmAD200Dlg"
                With PR
                    .BegDate = CType(dialogForm, frmPRDlg).BegDate
                    .EndDate = CType(dialogForm, frmPRDlg).EndDate
                    .BegID = CType(dialogForm, frmPRDlg).BegPurchaseID
                    .EndID = CType(dialogForm, frmPRDlg).EndPurchaseID
                    strPrintBegDate = .BegDate
                    strPrintEndDate = .EndDate
                End With
                Return PR.CreateDataSet(strReportname)
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Fills a DeliveryReport from the delivery dialog's ranges and customer name; any other name
    ''' gives Nothing.
    ''' </summary>
    Private Function ReportDeliveryOrder(ByVal className As String, ByVal strReportName As String) As DataSet
        Dim PR As New DeliveryReport
        Select Case className
            Case "frmDRDlg"
                With PR
                    .BegDate = CType(dialogForm, frmDRDlg).BegDate
                    .EndDate = CType(dialogForm, frmDRDlg).EndDate
                    .BegID = CType(dialogForm, frmDRDlg).BegDeliveryID
                    .EndID = CType(dialogForm, frmDRDlg).EndDeliveryID
                    .DeliveryProperty = CType(dialogForm, frmDRDlg).DeliveryProperty
                    .BegInv = CType(dialogForm, frmDRDlg).BegInv
                    .EndInv = CType(dialogForm, frmDRDlg).EndInv
                    .BegInvDate = CType(dialogForm, frmDRDlg).BegInvDate
                    .EndInvDate = CType(dialogForm, frmDRDlg).EndInvDate
                    .CustomerName = CType(dialogForm, frmDRDlg).CustomerName
                    strPrintBegDate = .BegDate
                    strPrintEndDate = .EndDate
                End With
                Return PR.CreateDataSet(strReportName)
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Either user dialog sets an ID range and a user name; frmSY130Dlg also adds a module range
    ''' and module name.
    ''' </summary>
    Private Function ReportSY(ByVal className As String, ByVal strReportName As String) As DataSet
        Dim SY As New SYReport
        Select Case className
            Case "frmSY110Dlg"
                With SY
                    .BegID = CType(dialogForm, frmSY110Dlg).BegID
                    .EndID = CType(dialogForm, frmSY110Dlg).EndID
                    .UserName = CType(dialogForm, frmSY110Dlg).UserName
                End With
            Case "frmSY130Dlg"
                With SY
                    .BegID = CType(dialogForm, frmSY130Dlg).BegID
                    .EndID = CType(dialogForm, frmSY130Dlg).EndID
                    .UserName = CType(dialogForm, frmSY130Dlg).UserName
                    .BegModuleID = CType(dialogForm, frmSY130Dlg).BegModuleID
                    .EndModuleID = CType(dialogForm, frmSY130Dlg).EndModuleID
                    .ModuleName = CType(dialogForm, frmSY130Dlg).ModuleName
                End With
        End Select
        Return SY.CreateDataSet(strReportName)
    End Function
    ''' <summary>
    ''' Unlike the other helpers, it does not pass the report name on: CreateDataset takes no
    ''' argument here.
    ''' </summary>
    Private Function ReportTL(ByVal className As String, ByVal strReportName As String) As DataSet
        Dim TL As New TLReport
        Select Case className
            Case "frmTL200"
                With TL
                    .BegDate = CType(dialogForm, frmTL200).BegDate
                    .EndDate = CType(dialogForm, frmTL200).EndDate
                    .CheckTable = CType(dialogForm, frmTL200).CheckTable
                End With
        End Select
        Return TL.CreateDataset()
    End Function
    ''' <summary>
    ''' frmAdjustProcess selects one adjustment by number; frmAD210Dlg selects by date range and ID
    ''' range.
    ''' </summary>
    Private Function ReportAdjustOrder(ByVal className As String, ByVal strReportName As String) As DataSet
        Dim PR As New ADReport
        Select Case className
            Case "frmAdjustProcess"
                PR.AdjustNo = CType(dialogForm, frmAdjustProcess).AdjustNo
            Case "frmAD210Dlg"
                With PR
                    .BegDate = CType(dialogForm, frmAD210Dlg).BegDate
                    .EndDate = CType(dialogForm, frmAD210Dlg).EndDate
                    .BegID = CType(dialogForm, frmAD210Dlg).BegPurchaseID
                    .EndID = CType(dialogForm, frmAD210Dlg).EndPurchaseID
                End With
        End Select
        ' Read after the Select for both cases; with frmAdjustProcess, no date is set, so these
        ' hold whatever ADReport starts with.
        strPrintBegDate = PR.BegDate
        strPrintEndDate = PR.EndDate
        Return PR.CreateDataSet(strReportName)
    End Function
End Class
