<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSY140
    Inherits WINBase.QueryFormBase

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txPrevPasswordCode As System.Windows.Forms.TextBox
    Friend WithEvents txNewPasswordCode As System.Windows.Forms.TextBox
    Friend WithEvents txConfirmPasswordCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具修改。
    '請不要使用程式碼編輯器修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txPrevPasswordCode = New System.Windows.Forms.TextBox
        Me.txNewPasswordCode = New System.Windows.Forms.TextBox
        Me.txConfirmPasswordCode = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bnOK
        '
        Me.bnOK.Location = New System.Drawing.Point(112, 160)
        Me.bnOK.Name = "bnOK"
        '
        'bnCancel
        '
        Me.bnCancel.Location = New System.Drawing.Point(200, 160)
        Me.bnCancel.Name = "bnCancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txPrevPasswordCode, Me.txNewPasswordCode, Me.txConfirmPasswordCode, Me.Label3, Me.Label2, Me.Label1})
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 136)
        Me.GroupBox1.Text = "密碼輸入"
        '
        'txPrevPasswordCode
        '
        Me.txPrevPasswordCode.Location = New System.Drawing.Point(104, 32)
        Me.txPrevPasswordCode.MaxLength = 10
        Me.txPrevPasswordCode.Name = "txPrevPasswordCode"
        Me.txPrevPasswordCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txPrevPasswordCode.Size = New System.Drawing.Size(132, 23)
        Me.txPrevPasswordCode.TabIndex = 9
        Me.txPrevPasswordCode.Text = ""
        '
        'txNewPasswordCode
        '
        Me.txNewPasswordCode.Location = New System.Drawing.Point(104, 64)
        Me.txNewPasswordCode.MaxLength = 10
        Me.txNewPasswordCode.Name = "txNewPasswordCode"
        Me.txNewPasswordCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txNewPasswordCode.Size = New System.Drawing.Size(132, 23)
        Me.txNewPasswordCode.TabIndex = 10
        Me.txNewPasswordCode.Text = ""
        '
        'txConfirmPasswordCode
        '
        Me.txConfirmPasswordCode.Location = New System.Drawing.Point(104, 96)
        Me.txConfirmPasswordCode.MaxLength = 10
        Me.txConfirmPasswordCode.Name = "txConfirmPasswordCode"
        Me.txConfirmPasswordCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txConfirmPasswordCode.Size = New System.Drawing.Size(132, 23)
        Me.txConfirmPasswordCode.TabIndex = 11
        Me.txConfirmPasswordCode.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "確認新密碼"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "輸入新密碼"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "輸入原密碼"
        '
        'frmSY140
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(298, 195)
        Me.Name = "frmSY140"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "使用者密碼變更"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
