''' <summary>
''' Dialog that supplies a report's begin and end dates as text. Each date picker copies its value
''' into a matching text box, the properties read those boxes, and confirming print opens a
''' ReportForm given this dialog.
''' </summary>
Public Class frmDL230Dlg

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Methods "
    Public ReadOnly Property BegDate() As String
        Get
            Return txBegDate.Text
        End Get
    End Property
    Public ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property

    Private Sub frmDL230Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.PrintOK_Click
        Dim R As New ReportForm(Me)
        R.Show()
    End Sub

#End Region


    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' Only picker changes refresh the box, so text typed straight into it is returned
        ' unchanged by BegDate.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub
End Class
