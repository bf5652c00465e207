' Shows a Crystal Reports preview for whichever cost or report dialog was passed in. On Load, the
' dialog's runtime type name picks the report name. ReportCS then copies that dialog's filter
' values into a CSReport and builds the DataSet. The handler fills the report's formula fields and
' binds the report to the viewer CRV. The dialog must come through the form-taking constructor
' before Load, because the parameterless one leaves dialogForm unset, and ReportCS must run before
' the date formulas because it fills the two date fields they read.
Option Strict Off
Option Explicit On 

Imports MidaTo

Public Class ReportFormCS
    Inherits WINBase.ReportFormBase

    Dim dialogForm As Form   'a Form object variable which will recevie the dialog form refference

    Public Sub New(ByRef currForm As Form)
        MyBase.New()

        '此呼叫為 Windows 窗體設計工具所必須的。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
        dialogForm = currForm
    End Sub

    Public Sub New()
        MyBase.New()

        '此呼叫為 Windows 窗體設計工具所必須的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set by ReportCS from CSReport after its Select. For frmCS210Dlg and frmAD100Dlg no BegDate
    ''' is assigned, so this holds whatever CSReport.BegDate returns unassigned.
    ''' </summary>
    Private strPrintBegDate As String 'the begin date to be displayed in the report
    Private strPrintEndDate As String 'the end date to be displayed in the report

    ''' <summary>
    ''' className must name dialogForm's actual type, since each case casts dialogForm to that type.
    ''' A name matching no case sets no filters but still builds the dataset. myCostType is an
    ''' output: it is set from AvgCostType for the four CS dialogs and left unchanged for
    ''' frmAD100Dlg.
    ''' </summary>
    Private Function ReportCS(ByVal className As String, ByVal strReportName As String, ByRef myDecimal As Integer, _
                              ByRef myCostType As String) As DataSet

        '取得本單身立帳檔的資料集合
        Dim myCSReport As New CSReport
        With myCSReport
            Select Case className
                Case "frmCS210Dlg"
                    .EndDate = CType(dialogForm, frmCS210Dlg).EndDate
                    .BegID = CType(dialogForm, frmCS210Dlg).BegID
                    .EndID = CType(dialogForm, frmCS210Dlg).EndID
                    .AvgCostType = CType(dialogForm, frmCS210Dlg).CostType
                    myCostType = .AvgCostType
                Case "frmAD100Dlg"
                    .EndDate = CType(dialogForm, frmAD100Dlg).EndDate
                    .BegID = CType(dialogForm, frmAD100Dlg).BegID
                    .EndID = CType(dialogForm, frmAD100Dlg).EndID

                Case "frmCS220Dlg"
                    .BegDate = CType(dialogForm, frmCS220Dlg).BegDate
                    .EndDate = CType(dialogForm, frmCS220Dlg).EndDate
                    .BegID = CType(dialogForm, frmCS220Dlg).BegID
                    .EndID = CType(dialogForm, frmCS220Dlg).EndID
                    .AvgCostType = CType(dialogForm, frmCS220Dlg).CostType
                    myCostType = .AvgCostType
                Case "frmCS230Dlg"
                    .BegDate = CType(dialogForm, frmCS230Dlg).BegDate
                    .EndDate = CType(dialogForm, frmCS230Dlg).EndDate
                    .BegID = CType(dialogForm, frmCS230Dlg).BegID
                    .EndID = CType(dialogForm, frmCS230Dlg).EndID
                    .AvgCostType = CType(dialogForm, frmCS230Dlg).CostType

                    myCostType = .AvgCostType

                Case "frmCS240Dlg"
                    .BegDate = CType(dialogForm, frmCS240Dlg).BegDate
                    .EndDate = CType(dialogForm, frmCS240Dlg).EndDate
                    .AvgCostType = CType(dialogForm, frmCS240Dlg).CostType
                    myCostType = .AvgCostType
            End Select

            ' Copied after the Select so every branch feeds the BegDate and EndDate formulas in
            ' the load handler.
            strPrintBegDate = .BegDate
            strPrintEndDate = .EndDate

            ReportCS = .CreateDataset(strReportName) '產生資料集

        End With

    End Function

    Private Sub frmPBReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myDataSet As DataSet
        Dim myReport As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim decimalStr As String
        Dim costTypeStr As String
        Dim result As Integer
        Dim strReportName As String

        Try
            ' The full type name, such as "Namespace.frmCS220Dlg", is cut after its last dot to
            ' give "frmCS220Dlg", which maps to report "CS220". With no dot, LastIndexOf gives -1
            ' and Substring(0) keeps the whole name.
            decimalStr = dialogForm.GetType.ToString
            result = decimalStr.LastIndexOf(".")
            decimalStr = decimalStr.Substring(result + 1)

            Select Case decimalStr
                Case "frmCS210Dlg"
                    strReportName = "CS210"
                Case "frmAD100Dlg"
                    strReportName = "AD100"
                Case "frmCS220Dlg"
                    strReportName = "CS220"
                Case "frmCS230Dlg"
                    strReportName = "CS230"
                Case "frmCS240Dlg"
                    strReportName = "CS240"
            End Select

            myDataSet = ReportCS(decimalStr, strReportName, result, costTypeStr)

            With myReport
                ' The file name is the report name plus ".rpt" under GetReportPath, for example
                ' CS220.rpt.
                .Load(GetReportPath & strReportName & ".rpt")
                ' Only AD100, CS210 and CS230 change formulas here, so CS220 and CS240 keep the
                ' formulas stored in their .rpt files. For CS210 with ZeroPrint checked, the
                ' ZeroPrint formula is true for rows whose QTY and AvgCost are both 0.
                Select Case strReportName
                    Case "AD100"
                        .DataDefinition.FormulaFields.Item("ZeroPrint").Text = ""
                    Case "CS210"
                        If CType(dialogForm, frmCS210Dlg).ZeroPrint = True Then
                            .DataDefinition.FormulaFields.Item("ZeroPrint").Text = "{CostData.QTY} = 0 and {CostData.AvgCost} = 0 "
                        Else
                            .DataDefinition.FormulaFields.Item("ZeroPrint").Text = ""
                        End If
                    Case "CS230"
                        Dim OrderText As String = CType(dialogForm, frmCS230Dlg).OrderName
                        ' OrderName sets the shown label and OrderField sets the field to order
                        ' by: product ID or the report's @Rate formula. Any other text leaves both
                        ' formulas as stored in the file.
                        Select Case OrderText
                            Case "品名編號"
                                .DataDefinition.FormulaFields.Item("OrderName").Text = "'品名編號'"
                                .DataDefinition.FormulaFields.Item("OrderField").Text = "{sp_CostProfit.ProductID}"
                            Case "毛利率"
                                .DataDefinition.FormulaFields.Item("OrderName").Text = "'毛利率'"
                                .DataDefinition.FormulaFields.Item("OrderField").Text = "{@Rate}"
                        End Select
                End Select

                ' For AD100, costTypeStr is never assigned by ReportCS, so this receives the unset
                ' string.
                .DataDefinition.FormulaFields.Item("CostType").Text = costTypeStr
                ' The dates are wrapped in a Crystal Date('...') call, so the date strings must be
                ' in a form that Crystal's Date function parses.
                .DataDefinition.FormulaFields.Item("BegDate").Text = "Date('" & strPrintBegDate & "')"
                .DataDefinition.FormulaFields.Item("EndDate").Text = "Date('" & strPrintEndDate & "')"

                ' The name is wrapped as a quoted formula string, so any single quote in it is
                ' doubled.
                .DataDefinition.FormulaFields.Item("CompanyName").Text = "'" & _
                    Replace(GetCompanyName, "'", "''") & "'"

                .SetDataSource(myDataSet)

            End With

            Me.Text = "報表預覽 - " & dialogForm.Text
            CRV.ReportSource = myReport
            CRV.Zoom(1)
        Catch ex As Exception
            MessageBox.Show(Err.ToString & vbCrLf & ex.Message, "報表準備錯誤", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The report is closed and disposed only if it was not yet handed to the viewer, so
            ' CRV never keeps a disposed document.
            If Not CRV.ReportSource Is myReport Then
                myReport.Close()
                myReport.Dispose()
            End If
        End Try

    End Sub
End Class
