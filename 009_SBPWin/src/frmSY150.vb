''' <summary>產品啟動</summary>
Public Class frmSY150
    Inherits WINBase.QueryFormBase
#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()
    End Sub

#End Region

#Region "   成員變數  "

    ''' <summary>
    ''' One instance is shared by the load handler and both buttons: loading reads the company name
    ''' and register code from it, and each button writes the text boxes back into it before
    ''' updating.
    ''' </summary>
    Private objSYS150 As SBPDAL.SY150 = New SBPDAL.SY150


#End Region

    '====================================================================================================

#Region " 事件 "
    ''' <summary>儲存產品授權資訊</summary>
    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        With objSYS150
            .CompanyName = Me.txCompanyName.Text.Trim
            ' The code is split over two boxes and joined with no separator, matching the
            ' three-character split made on load.
            .RegisterCode = Me.txRegisterCode1.Text.Trim & Me.txRegisterCode2.Text.Trim
            ' Whatever string UpdateRegisterData returns is shown to the user as the message text.
            MessageBox.Show(.UpdateRegisterData(), "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End With
    End Sub

    ''' <summary>顯示功能設定</summary>
    Private Sub frmSY150_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strRegisterCode As String

        With objSYS150
            Me.txCompanyName.Text = .CompanyName
            strRegisterCode = CStr(.RegisterCode)

            ' A code shorter than seven characters is not shown and the boxes keep their designer
            ' text. For example, "ABCDEFGH" shows "ABC" in the first box and "DEFGH" in the
            ' second.
            If strRegisterCode.Length >= 7 Then
                Me.txRegisterCode1.Text = strRegisterCode.Substring(0, 3)
                Me.txRegisterCode2.Text = strRegisterCode.Substring(3)
            End If

            ' Each box is masked only when it already holds text, so empty boxes stay readable for
            ' typing.
            If Me.txRegisterCode1.Text.Trim <> "" Then
                Me.txRegisterCode1.PasswordChar = "*"c
            End If
            If Me.txRegisterCode2.Text.Trim <> "" Then
                Me.txRegisterCode2.PasswordChar = "*"c
            End If
        End With

    End Sub

    ''' <summary>關閉視窗</summary>
    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start receives the link label's text unchanged, so that text must be something
        ' the shell can open.
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub

#End Region


    Private Sub bnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSave.Click
        With objSYS150
            .CompanyName = Me.txCompanyName.Text.Trim
            .RegisterCode = Me.txRegisterCode1.Text.Trim & Me.txRegisterCode2.Text.Trim

            ' The result is matched by exact message text. Only on this message are the boxes and
            ' RegisterCode cleared and the UpdateRegisterData2 result shown; any other result
            ' shows nothing.
            If .UpdateRegisterData() = "授權碼無效!!" Then
                Me.txRegisterCode1.Text = ""
                Me.txRegisterCode2.Text = ""
                .RegisterCode = ""

                MessageBox.Show(.UpdateRegisterData2(), "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End With
    End Sub
End Class
