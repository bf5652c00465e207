' Lets the user enter a server, a database and either Windows or user/password authentication,
' test them through SQLHelper, then build a connection string. Set DataBaseName before the form
' loads, since Load copies it into the database field. A successful test enables OK. OK rebuilds
' the helper from the fields and stores the result in DBConnectionString for the caller to read
' after close. Cancel leaves it empty.
Imports System.Data.SqlClient
Imports WINBase.BaseClass

Partial Public Class frmTestConnection
    Inherits FormBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "public properity"
    ''' <summary>
    ''' Copied into txtDataBase on Load; later edits to that field are never written back here.
    ''' </summary>
    Private _DataBaseName As String = ""
    Public Property DataBaseName() As String
        Get
            Return _DataBaseName
        End Get
        Set(ByVal Value As String)
            _DataBaseName = Value
        End Set
    End Property
    Private _DBConnectionString As String = ""
    Public Property DBConnectionString() As String
        Get
            Return _DBConnectionString
        End Get
        Set(ByVal Value As String)
            _DBConnectionString = Value
        End Set
    End Property

#End Region

#Region "evnet"
    Private Sub butTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTest.Click
        Call CheckConnection()
    End Sub
#End Region

#Region "method(function)"
    ''' <summary>
    ''' AuthMode is "1" when rbtNTAuth is checked; otherwise it is "2" and the typed user and
    ''' password are passed. Only a successful test shows a message; a failed one just disables OK.
    ''' </summary>
    Private Sub CheckConnection()
        Dim helper As New SQLHelper
        Dim Table As String
        Dim bRes As Boolean
        If rbtNTAuth.Checked Then
            helper.AuthMode = "1"
        Else
            helper.AuthMode = "2"
            helper.LoginUser = txtUser.Text
            helper.Password = txtPwd.Text
        End If
        helper.Server = txtServer.Text
        Table = txtDataBase.Text
        bRes = helper.TestConnection(Table)
        Dim TestMsg As String
        TestMsg = "測試連線: " & Table & " 成功"
        If bRes Then
            Call MessageBox.Show(TestMsg, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            butOK.Enabled = True
        Else
            butOK.Enabled = False
            Exit Sub
        End If
    End Sub
#End Region
    Private Sub frmTestConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDataBase.Text = _DataBaseName
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        Dim helper As New SQLHelper
        If rbtNTAuth.Checked Then
            helper.AuthMode = "1"
        Else
            helper.AuthMode = "2"
            helper.LoginUser = txtUser.Text
            helper.Password = txtPwd.Text
        End If
        helper.Server = txtServer.Text
        ' The fields are read again here, so edits made after the test are included; the database
        ' name is trimmed here but not in CheckConnection.
        _DBConnectionString = helper.GetConnectionString(txtDataBase.Text.Trim)
        Me.Close()
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

    Private Sub rbtNTAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNTAuth.CheckedChanged
        ' Fires on both check and uncheck, so the credential boxes follow the selection, while the
        ' notice appears only on checking.
        txtUser.Enabled = Not CType(sender, RadioButton).Checked
        txtPwd.Enabled = Not CType(sender, RadioButton).Checked
        If rbtNTAuth.Checked Then
            MsgBox("使用Window 的帳戶驗證，必須將IIS帳戶加入SQL的登入戶帳中，才能順利執行。", MsgBoxStyle.Information, "訊息")
        End If

    End Sub
End Class
