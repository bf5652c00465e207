<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCS300Dlg
    Inherits WINBase.PrintFormBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txEndDate As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboCostType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents bnTL200 As MyXPButton.MyXPButton
    Friend WithEvents bnAvgCost As MyXPButton.MyXPButton
    Friend WithEvents bnTL300 As MyXPButton.MyXPButton
    Friend WithEvents cboAccountType As System.Windows.Forms.ComboBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txEndDate = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.cboCostType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chk2 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboAccountType = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chk4 = New System.Windows.Forms.CheckBox
        Me.chk1 = New System.Windows.Forms.CheckBox
        Me.chk5 = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chk6 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.bnTL300 = New MyXPButton.MyXPButton
        Me.bnAvgCost = New MyXPButton.MyXPButton
        Me.bnTL200 = New MyXPButton.MyXPButton
        Me.chk3 = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Enabled = False
        Me.bnOK.Location = New System.Drawing.Point(384, 416)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(472, 416)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 392)
        Me.GroupBox1.Text = "結轉"
        '
        'txEndDate
        '
        Me.txEndDate.Location = New System.Drawing.Point(80, 8)
        Me.txEndDate.MaxLength = 10
        Me.txEndDate.Name = "txEndDate"
        Me.txEndDate.Size = New System.Drawing.Size(102, 23)
        Me.txEndDate.TabIndex = 172
        Me.txEndDate.Text = ""
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(16, 8)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(64, 24)
        Me.lblDate.TabIndex = 171
        Me.lblDate.Text = "截止日期"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(80, 8)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(120, 23)
        Me.dtEndDate.TabIndex = 173
        Me.dtEndDate.TabStop = False
        '
        'cboCostType
        '
        Me.cboCostType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCostType.Items.AddRange(New Object() {"月加權", "年加權"})
        Me.cboCostType.Location = New System.Drawing.Point(80, 32)
        Me.cboCostType.Name = "cboCostType"
        Me.cboCostType.Size = New System.Drawing.Size(121, 21)
        Me.cboCostType.TabIndex = 174
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 175
        Me.Label3.Text = "計價方式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chk2
        '
        Me.chk2.Location = New System.Drawing.Point(16, 56)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(128, 24)
        Me.chk2.TabIndex = 176
        Me.chk2.Text = "2. 單據資料檢查"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 24)
        Me.Label1.TabIndex = 177
        Me.Label1.Text = "帳款處理"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAccountType
        '
        Me.cboAccountType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccountType.Items.AddRange(New Object() {"收付款皆處理", "只處理收款", "只處理付款", "兩者皆不處理帳款"})
        Me.cboAccountType.Location = New System.Drawing.Point(80, 56)
        Me.cboAccountType.Name = "cboAccountType"
        Me.cboAccountType.Size = New System.Drawing.Size(280, 21)
        Me.cboAccountType.TabIndex = 178
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(48, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(384, 16)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "年底結轉作業，帳款處理共分四種，請依實際情況選擇："
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(16, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 128)
        Me.Panel1.TabIndex = 179
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(104, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(400, 24)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "結轉所有銷貨及已無應收帳款的單據，保留仍有應收帳款的銷貨單"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(120, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(216, 16)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "直接結轉進銷貨所有單據" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 23)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "4.兩者皆不處理："
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(104, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(400, 24)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "結轉所有進貨及已無應付帳款的單據，保留仍有應付帳款的進貨單"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 23)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "3.只處理付款："
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 23)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "2.只處理收款："
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(120, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(336, 24)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "結轉已無應收付帳款的單據，保留仍有帳款的進銷貨單"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 23)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "1.收付款皆處理："
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "說明："
        '
        'chk4
        '
        Me.chk4.Location = New System.Drawing.Point(272, 32)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(128, 24)
        Me.chk4.TabIndex = 180
        Me.chk4.Text = "4. 列印必要報表"
        '
        'chk1
        '
        Me.chk1.Location = New System.Drawing.Point(16, 32)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(128, 24)
        Me.chk1.TabIndex = 181
        Me.chk1.Text = "1. 閱讀上述說明"
        '
        'chk5
        '
        Me.chk5.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.chk5.ForeColor = System.Drawing.Color.DarkRed
        Me.chk5.Location = New System.Drawing.Point(272, 56)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(128, 24)
        Me.chk5.TabIndex = 182
        Me.chk5.Text = "5. 資料備份"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chk6)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.bnTL300)
        Me.Panel2.Controls.Add(Me.bnAvgCost)
        Me.Panel2.Controls.Add(Me.bnTL200)
        Me.Panel2.Controls.Add(Me.chk3)
        Me.Panel2.Controls.Add(Me.chk1)
        Me.Panel2.Controls.Add(Me.chk2)
        Me.Panel2.Controls.Add(Me.chk4)
        Me.Panel2.Controls.Add(Me.chk5)
        Me.Panel2.Location = New System.Drawing.Point(16, 160)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(504, 112)
        Me.Panel2.TabIndex = 183
        '
        'chk6
        '
        Me.chk6.Location = New System.Drawing.Point(272, 80)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(224, 24)
        Me.chk6.TabIndex = 188
        Me.chk6.Text = "6. 確定所有使用者皆已離開系統"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(472, 16)
        Me.Label13.TabIndex = 187
        Me.Label13.Text = "您必須確定以下動作皆已執行，才能進行結轉作業（請勾選已執行的作業）："
        '
        'bnTL300
        '
        Me.bnTL300.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnTL300.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnTL300.BtnStyle = MyXPButton.emunType.XPStyle.Standard
        Me.bnTL300.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnTL300.Location = New System.Drawing.Point(400, 56)
        Me.bnTL300.Name = "bnTL300"
        Me.bnTL300.Size = New System.Drawing.Size(88, 23)
        Me.bnTL300.TabIndex = 186
        Me.bnTL300.Text = "資料備份"
        '
        'bnAvgCost
        '
        Me.bnAvgCost.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnAvgCost.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnAvgCost.BtnStyle = MyXPButton.emunType.XPStyle.Standard
        Me.bnAvgCost.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnAvgCost.Location = New System.Drawing.Point(144, 80)
        Me.bnAvgCost.Name = "bnAvgCost"
        Me.bnAvgCost.Size = New System.Drawing.Size(88, 23)
        Me.bnAvgCost.TabIndex = 185
        Me.bnAvgCost.Text = "成本計算"
        '
        'bnTL200
        '
        Me.bnTL200.AdjustImageLocation = New System.Drawing.Point(0, 0)
        Me.bnTL200.BtnShape = MyXPButton.emunType.BtnShape.Rectangle
        Me.bnTL200.BtnStyle = MyXPButton.emunType.XPStyle.Standard
        Me.bnTL200.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.bnTL200.Location = New System.Drawing.Point(144, 56)
        Me.bnTL200.Name = "bnTL200"
        Me.bnTL200.Size = New System.Drawing.Size(88, 23)
        Me.bnTL200.TabIndex = 184
        Me.bnTL200.Text = "資料檢查"
        '
        'chk3
        '
        Me.chk3.Location = New System.Drawing.Point(16, 80)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(128, 24)
        Me.chk3.TabIndex = 183
        Me.chk3.Text = "3. 執行成本計算"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblDate)
        Me.Panel3.Controls.Add(Me.cboCostType)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cboAccountType)
        Me.Panel3.Controls.Add(Me.txEndDate)
        Me.Panel3.Controls.Add(Me.dtEndDate)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(16, 280)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(504, 96)
        Me.Panel3.TabIndex = 184
        '
        'frmCS300Dlg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(570, 451)
        Me.Name = "frmCS300Dlg"
        Me.Text = "年底結轉作業"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
