''' <summary>
''' The About box that both main windows open as an MDI child.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Text = "關於"
        ClientSize = New Size(360, 120)
        Dim lblAbout As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        lblAbout.Text = "DorneVex 中小企業進銷存"
        Controls.Add(lblAbout)
    End Sub

End Class
