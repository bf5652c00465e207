''' <summary>
''' Dialog that turns a year chosen in cbYEAR into a full-year date range, and opens a ReportForm
''' given this dialog on print.
''' </summary>
Public Class frmDL240Dlg

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Methods "
    Public ReadOnly Property BegDate()
        Get
            ' For year 2023 this gives "2023/01/01". With no year the getter ends without a
            ' Return, so the untyped property yields Nothing.
            If cbYEAR.Text <> "" Then
                Return cbYEAR.Text & "/01/01"
            End If
        End Get
    End Property
    Public ReadOnly Property EndDate()
        Get
            If cbYEAR.Text <> "" Then
                Return cbYEAR.Text & "/12/31"
            End If
        End Get
    End Property

    Private Sub frmDL240Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.PrintOK_Click
        Dim R As New ReportForm(Me)
        R.Show()
    End Sub

#End Region
End Class
