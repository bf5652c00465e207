Imports System.Data.SqlClient

''' <summary>
''' Base of the report preview windows: CRV fills the window; the report header values come
''' from the company data (CompanyData, one row), read once per window.
''' </summary>
Public Class ReportFormBase
    Inherits FormBase

    Protected WithEvents CRV As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Private company As DataRow

    Public Sub New()
        MyBase.New()
        Me.CRV = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.CRV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(Me.CRV)
    End Sub

    ''' <summary>The report shown is released with the window.</summary>
    Private Sub ReportFormBase_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Dim shownReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = _
            TryCast(CRV.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If shownReport IsNot Nothing Then
            CRV.ReportSource = Nothing
            shownReport.Close()
            shownReport.Dispose()
        End If
    End Sub

    ''' <summary>The folder of the .rpt files, ending in a separator.</summary>
    Protected ReadOnly Property GetReportPath() As String
        Get
            Return System.IO.Path.Combine(Application.StartupPath, "Report") & System.IO.Path.DirectorySeparatorChar
        End Get
    End Property

    Protected ReadOnly Property GetCompanyName() As String
        Get
            Return CompanyValue("CompanyName")
        End Get
    End Property

    Protected ReadOnly Property GetTel() As String
        Get
            Return CompanyValue("Tel")
        End Get
    End Property

    Protected ReadOnly Property GetFax() As String
        Get
            Return CompanyValue("Fax")
        End Get
    End Property

    Protected ReadOnly Property GetAddress() As String
        Get
            Return CompanyValue("Address")
        End Get
    End Property

    ''' <summary>"" when the company row or the value is missing.</summary>
    Private Function CompanyValue(ByVal column As String) As String
        If company Is Nothing Then
            Dim dt As New DataTable
            Using sda As New SqlDataAdapter("SELECT CompanyName, Tel, Fax, Address FROM CompanyData", New SBPDAL.DataObject().ConnectionString)
                sda.Fill(dt)
            End Using
            If dt.Rows.Count = 0 Then Return ""
            company = dt.Rows(0)
        End If
        Return If(IsDBNull(company(column)), "", CStr(company(column)))
    End Function
End Class
