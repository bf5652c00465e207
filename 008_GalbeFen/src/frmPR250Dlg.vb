''' <summary>
''' PR250 進貨日報表: the same criteria as frmPBDlg; ReportForm passes the purchase number range
''' as BegID/EndID and builds "PR250".
''' </summary>
Public Class frmPR250Dlg
    Inherits frmPBDlg

    Public Sub New()
        MyBase.New()
        Me.Name = "frmPR250Dlg"
        Me.Text = "進貨日報表"
    End Sub

End Class
