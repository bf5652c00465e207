Partial Public Class frmSelectID
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    '覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請勿使用程式碼編輯器進行修改。
    Friend WithEvents bnOK As MyXPButton.MyXPButton
    Friend WithEvents bnCancel As MyXPButton.MyXPButton
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents d1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents d2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents d3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents d4 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents d5 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents d6 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.bnOK = New MyXPButton.MyXPButton
        Me.bnCancel = New MyXPButton.MyXPButton
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.d1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.d2 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.d3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.d4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.d5 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.d6 = New System.Windows.Forms.DataGridTextBoxColumn
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnOK.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnOK.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.bnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bnOK.Location = New System.Drawing.Point(328, 242)
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Size = New System.Drawing.Size(80, 26)
        Me.bnOK.TabIndex = 15
        Me.bnOK.Text = "確定"
        '
        'bnCancel
        '
        Me.bnCancel.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bnCancel.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnCancel.BtnStyle = MyXPButton.emunType.XPStyle.Default
        Me.bnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bnCancel.Location = New System.Drawing.Point(416, 242)
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(80, 26)
        Me.bnCancel.TabIndex = 16
        Me.bnCancel.Text = "取消"
        '
        'DataGrid1
        '
        Me.DataGrid1.AlternatingBackColor = System.Drawing.Color.LightGray
        Me.DataGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.Silver
        Me.DataGrid1.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.DataGrid1.CaptionForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.FlatMode = True
        Me.DataGrid1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.DataGrid1.ForeColor = System.Drawing.Color.Black
        Me.DataGrid1.GridLineColor = System.Drawing.Color.DimGray
        Me.DataGrid1.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.DataGrid1.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DataGrid1.HeaderForeColor = System.Drawing.Color.White
        Me.DataGrid1.LinkColor = System.Drawing.Color.MidnightBlue
        Me.DataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ParentRowsBackColor = System.Drawing.Color.DarkGray
        Me.DataGrid1.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.DataGrid1.SelectionForeColor = System.Drawing.Color.White
        Me.DataGrid1.Size = New System.Drawing.Size(496, 234)
        Me.DataGrid1.TabIndex = 14
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DataGridTableStyle1})
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.DataGrid = Me.DataGrid1
        Me.DataGridTableStyle1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.d1, Me.d2, Me.d3, Me.d4, Me.d5, Me.d6})
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTableStyle1.MappingName = ""
        '
        'd1
        '
        Me.d1.Format = ""
        Me.d1.FormatInfo = Nothing
        Me.d1.MappingName = ""
        Me.d1.Width = 75
        '
        'd2
        '
        Me.d2.Format = ""
        Me.d2.FormatInfo = Nothing
        Me.d2.MappingName = ""
        Me.d2.Width = 75
        '
        'd3
        '
        Me.d3.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.d3.Format = ""
        Me.d3.FormatInfo = Nothing
        Me.d3.MappingName = ""
        Me.d3.Width = 50
        '
        'd4
        '
        Me.d4.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.d4.Format = "##,##0"
        Me.d4.FormatInfo = Nothing
        Me.d4.MappingName = ""
        Me.d4.Width = 75
        '
        'd5
        '
        Me.d5.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.d5.Format = "##,##0"
        Me.d5.FormatInfo = Nothing
        Me.d5.MappingName = ""
        Me.d5.Width = 75
        '
        'd6
        '
        Me.d6.Format = ""
        Me.d6.FormatInfo = Nothing
        Me.d6.MappingName = ""
        Me.d6.Width = 75
        '
        'frmSelectID
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(498, 271)
        Me.Controls.Add(Me.bnOK)
        Me.Controls.Add(Me.bnCancel)
        Me.Controls.Add(Me.DataGrid1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectID"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSelectID"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
