Partial Class frmDL240Dlg
    Inherits WINBase.PrintFormBase

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents cbYEAR As System.Windows.Forms.ComboBox
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label

#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cbYEAR = New System.Windows.Forms.ComboBox
        Me.lblPurchaseDate = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(336, 112)
        Me.bnCancel.Name = "bnCancel"
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(248, 112)
        Me.bnOK.Name = "bnOK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbYEAR)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 88)
        '
        'cbYEAR
        '
        Me.cbYEAR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbYEAR.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Dim i As Integer
        For i = 2002 To Today.Year + 5
            cbYEAR.Items.Add(i)
        Next
        Me.cbYEAR.Location = New System.Drawing.Point(96, 32)
        Me.cbYEAR.Name = "cbYEAR"
        Me.cbYEAR.Size = New System.Drawing.Size(121, 23)
        Me.cbYEAR.TabIndex = 56
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 32)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 55
        Me.lblPurchaseDate.Text = "年　　度"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDL240Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 151)
        Me.Name = "frmDL240Dlg"
        Me.Text = "銷貨年統計表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
