''' <summary>
''' Base of every form of the program: the common look, and a closing MDI child tells its
''' main window (MainForm.CloseChild) while it is still one of the MdiChildren.
''' </summary>
Public Class FormBase
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.Name = "FormBase"
    End Sub

    Private Sub FormBase_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        If Me.MdiParent Is Nothing Then Exit Sub
        Try
            CObj(Me.MdiParent).CloseChild()
        Catch ex As MissingMemberException
            ' A parent without CloseChild has nothing to update.
        End Try
    End Sub
End Class
