Imports WINBase
Imports CrystalDecisions.CrystalReports.Engine
Public Class ReportForm
    Private dialogForm As Form
    Private strPrintBegDate, strPrintEndDate As String
    ''' <summary>
    ''' currForm decides which report is loaded and provides its filter values.
    ''' </summary>
    Public Sub New(ByRef currForm As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        dialogForm = currForm

    End Sub


    ''' <summary>
    ''' Without a dialog form, Load fails on dialogForm and only shows the warning message.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet
        Dim rpt As New ReportDocument
        Dim strForm As String
        Dim n As Integer
        Dim strReportName As String
        Dim strReportPara As String

        Try
            ' Keeps only the class name, e.g. "DorleBex.frmQuotationDlg" becomes "frmQuotationDlg".
            strForm = dialogForm.GetType.ToString
            n = strForm.LastIndexOf(".")
            strForm = strForm.Substring(n + 1)
            ' Only frmQuotationDlg sets a report name and data. Any other dialog is left with
            ' neither.
            Select Case strForm
                Case "frmQuotationDlg"
                    strReportName = "QuotationReport"
                    ds = ReportQU(strForm, strReportName)
            End Select

            rpt.Load(GetReportPath & strReportName & ".rpt")

            ' Each value is wrapped in single quotes to form a Crystal string literal. A single
            ' quote in the company name is doubled; the other values must not contain one.
            rpt.DataDefinition.FormulaFields("CompanyName").Text = "'" & Replace(GetCompanyName, "'", "''") & "'"
            rpt.DataDefinition.FormulaFields("Tel").Text = "'TEL：" & GetTel & "  FAX：" & GetFax & "'  "
            rpt.DataDefinition.FormulaFields("Address").Text = "'" & GetAddress & "'"

            rpt.SetDataSource(ds)

            Me.Text = "報表預覽 - " & dialogForm.Text
            CRV.ReportSource = rpt

        Catch ex As Exception
            Dim strError As String = ex.Message
            If CRV.ReportSource IsNot rpt Then
                rpt.Close()
                rpt.Dispose()
            End If
            MessageBox.Show(strError, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the quotation dialog's filter values into QUReport before running the query.
    ''' </summary>
    Private Function ReportQU(ByVal className As String, ByVal strReportName As String) As DataSet
        Dim QUBase As New QUReport
        Select Case className
            Case "frmQuotationDlg"
                With QUBase
                    .BegID = CType(dialogForm, frmQuotationDlg).BegID
                    .EndID = CType(dialogForm, frmQuotationDlg).EndID
                    .BegDate = CType(dialogForm, frmQuotationDlg).BegDate
                    .EndDate = CType(dialogForm, frmQuotationDlg).EndDate
                    .CustomerID = CType(dialogForm, frmQuotationDlg).CustomerID
                    .CustomerAttribName = CType(dialogForm, frmQuotationDlg).CutomerAttribName
                    .Chk = CType(dialogForm, frmQuotationDlg).Chk
                End With
        End Select
        Return QUBase.CreateDataSet(strReportName)
    End Function
End Class
