Partial Class ucFindNo
    Inherits System.Windows.Forms.UserControl

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Windows Form Designer generated code "

    Friend WithEvents FindNo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ucFindNo))
        Me.FindNo = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'FindNo
        '
        Me.FindNo.BackColor = System.Drawing.Color.FromArgb(CType(229, Byte), CType(229, Byte), CType(229, Byte))
        Me.FindNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FindNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FindNo.Image = CType(resources.GetObject("FindNo.Image"), System.Drawing.Image)
        Me.FindNo.Location = New System.Drawing.Point(0, 0)
        Me.FindNo.Name = "FindNo"
        Me.FindNo.Size = New System.Drawing.Size(18, 18)
        Me.FindNo.TabIndex = 105
        Me.FindNo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FindNo, "搜尋號碼")
        '
        'ucFindNo
        '
        Me.Controls.Add(Me.FindNo)
        Me.Name = "ucFindNo"
        Me.Size = New System.Drawing.Size(32, 32)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
