Imports WINBase
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPR240Dlg
    Inherits WINBase.PrintFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblPurchaseDate As System.Windows.Forms.Label
    Friend WithEvents cbYEAR As System.Windows.Forms.ComboBox

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbYEAR)
        Me.GroupBox1.Controls.Add(Me.lblPurchaseDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 88)
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(248, 112)
        Me.bnOK.Name = "bnOK"
        '
        'cbYEAR
        '
        Me.cbYEAR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbYEAR.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        For intYear As Integer = 2002 To Today.Year + 5
            Me.cbYEAR.Items.Add(intYear)
        Next
        Me.cbYEAR.Location = New System.Drawing.Point(96, 32)
        Me.cbYEAR.Name = "cbYEAR"
        Me.cbYEAR.Size = New System.Drawing.Size(121, 23)
        Me.cbYEAR.TabIndex = 54
        '
        'lblPurchaseDate
        '
        Me.lblPurchaseDate.Location = New System.Drawing.Point(16, 32)
        Me.lblPurchaseDate.Name = "lblPurchaseDate"
        Me.lblPurchaseDate.Size = New System.Drawing.Size(64, 24)
        Me.lblPurchaseDate.TabIndex = 53
        Me.lblPurchaseDate.Text = "年　　度"
        Me.lblPurchaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPR240Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(434, 151)
        Me.Name = "frmPR240Dlg"
        Me.Text = "進貨年統計表"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
