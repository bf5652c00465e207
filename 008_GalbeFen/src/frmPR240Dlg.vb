''' <summary>
''' Builds a whole-year date range from the year combo and opens a ReportForm built from this dialog
''' on PrintOK_Click.
''' </summary>
Public Class frmPR240Dlg

#Region "Property"
    ''' <summary>
    ''' An empty combo skips the assignment, so this untyped property returns Nothing. Otherwise
    ''' "/01/01" is appended to the year text, and EndDate appends "/12/31" the same way.
    ''' </summary>
    ReadOnly Property BegDate()
        Get
            If Me.cbYEAR.Text <> "" Then
                BegDate = Me.cbYEAR.Text & "/01/01"
            End If
        End Get
    End Property
    ReadOnly Property EndDate()
        Get
            If Me.cbYEAR.Text <> "" Then
                EndDate = Me.cbYEAR.Text & "/12/31"
            End If
        End Get
    End Property
#End Region
    Private Sub frmPR240Dlg_PrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click
        '-----啟動報表-----
        Dim rptFrm As New ReportForm(Me)
        rptFrm.Show()
    End Sub
End Class
