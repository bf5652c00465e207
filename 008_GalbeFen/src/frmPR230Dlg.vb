''' <summary>
''' Lets the user pick begin and end dates, copies each picker's value into a text box as a short
''' date, and exposes those texts as BegDate and EndDate. On PrintOK_Click it opens a ReportForm
''' built from this dialog.
''' </summary>
Public Class frmPR230Dlg

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        Me.txBegDate.Text = Format(Me.dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        Me.txEndDate.Text = Format(Me.dtEndDate.Text, "Short Date")
    End Sub

#Region "Property"
    ''' <summary>
    ''' Returns the text box text rather than the picker's value, so a typed edit is what callers
    ''' receive.
    ''' </summary>
    ReadOnly Property BegDate()
        Get
            Return Me.txBegDate.Text
        End Get
    End Property
    ReadOnly Property EndDate()
        Get
            Return Me.txEndDate.Text
        End Get
    End Property
#End Region
    Private Sub frmPR230Dlg_PrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click
        '-----啟動報表-----
        Dim rptFrm As New ReportForm(Me)
        rptFrm.Show()
    End Sub
End Class
