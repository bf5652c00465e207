''' <summary>
''' TL200 資料檢查: the document check report (also step 2 of frmCS300Dlg). ReportForm reads
''' BegDate, EndDate and CheckTable by this class name and prints TL200 from TLReport.
''' </summary>
Public Class frmTL200
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

#Region "Property"
    Public ReadOnly Property BegDate() As String
        Get
            Return Me.txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As String
        Get
            Return Me.txEndDate.Text
        End Get
    End Property

    ''' <summary>
    ''' The list position as text: "0" every kind of document, "1" 進貨單, "2" 銷貨單,
    ''' "3" 付款單, "4" 收款單.
    ''' </summary>
    Public ReadOnly Property CheckTable() As String
        Get
            Return CStr(Math.Max(cboCheckTable.SelectedIndex, 0))
        End Get
    End Property
#End Region

    Private Sub frmTL200_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboCheckTable.SelectedIndex = 0
    End Sub

    Private Sub frmTL200_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim rptForm As New ReportForm(Me)
        rptForm.Show()
    End Sub
End Class
