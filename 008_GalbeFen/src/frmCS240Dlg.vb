''' <summary>
''' Collects a date range and a cost type, then opens ReportFormCS with itself as argument so the
''' report can read BegDate, EndDate and CostType; on load the cost type starts at the company
''' setting "comCostType".
''' </summary>
Public Class frmCS240Dlg

#Region "屬性"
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
    Public ReadOnly Property CostType() As String
        Get
            ' Returns the selected position as text, not the item's caption: the second item gives
            ' "1".
            Return CStr(Me.cboCostType.SelectedIndex)
        End Get
    End Property
#End Region
#Region "控制項事件"
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' The text box mirrors the picker, and BegDate reads the text box.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

#End Region

    Private Sub frmCS240Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim frm As New ReportFormCS(Me)
        frm.Show()
    End Sub

    Private Sub frmCS240Dlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        Dim setpara As New SBPDAL.SetParameter

        s = setpara.GetCompanyData("comCostType")
        ' An empty setting falls back to index 0, the first item.
        s = CStr(IIf(s = "", 0, s))
        cboCostType.SelectedIndex = CInt(s)
    End Sub

End Class
