' Backs up and restores a SQL Server database from a form that first takes server, database and
' login details from a connection string. A derived class supplies the string through
' SetConnString and then calls LoadEvent, which parses it and creates the DBBackup helper. The
' test button pushes the form's login settings into that helper and, on success, swaps to the
' backup button. BackupDatabase and RestoreDatabase each take a file path and an optional
' password, show a wait window on a second thread, run the helper, and close that window through
' HideWait before reporting the result.
Imports MidaTo.DBBackup
Imports System.Threading

Public Class DBBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Written by the wait thread and read and cleared by HideWait on the calling thread, so it is
    ''' Nothing until that thread has built the window.
    ''' </summary>
    Private frmWait As frmWait2
    ''' <summary>
    ''' Filled only from the connection string in LoadEvent, since the form has no box for it.
    ''' Backup and restore both pass it to the helper.
    ''' </summary>
    Private DATABASE As String
    Private sqlHelper As DBBackup
    Private connString As String

    ''' <summary>
    ''' Must be set before LoadEvent, which splits the stored string. The Object value is converted
    ''' to String on assignment.
    ''' </summary>
    Protected WriteOnly Property SetConnString() As Object
        Set(ByVal Value As Object)
            connString = Value
        End Set
    End Property

    Private Sub butTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTest.Click
        Try
            If TestConnectSQLServer() Then
                MessageBox.Show("測試連線成功", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                SetEnable(True)
            End If
        Catch sqlEx As SqlClient.SqlException
            MessageBox.Show("測試連線失敗" & ControlChars.NewLine & _
                            "可能是伺服器名稱錯誤或登入驗證失敗", _
                            "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Catch ex As Exception
            MessageBox.Show("測試連線失敗", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    Private Sub rbtNTAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtNTAuth.CheckedChanged
        ' The user and password boxes are usable only while SQL login is the checked option.
        SetUserData(rbtSQLAuth.Checked)
    End Sub

    ''' <summary>
    ''' Must run before any test, backup or restore, because it creates sqlHelper.
    ''' </summary>
    Protected Friend Sub LoadEvent()
        Dim connItems = connString.Split(New Char() {CChar(";")}), sepIndex As Integer, fltr, val As String, item As String

        For i As Integer = 0 To connItems.Length - 1
            sepIndex = connItems(i).IndexOf("=")
            ' Skips pieces with no '=' and pieces that start with one, such as the empty text left
            ' after a trailing ';'.
            If sepIndex > 0 Then
                ' Keys are trimmed and lowercased, so ' Server =DB1' sets txtServer to 'DB1'.
                fltr = connItems(i).Substring(0, sepIndex).Trim.ToLower
                val = connItems(i).Substring(sepIndex + 1).Trim
                item = fltr
                Select Case item
                    Case "server"
                        txtServer.Text = val
                    Case "database"
                        DATABASE = val
                    ' Only the key's presence counts; its value is never read.
                    Case "integrated security"
                        rbtNTAuth.Checked = True
                    Case "uid"
                        txtUser.Text = val
                End Select
            End If
        Next

        ' Without that key, the form falls back to SQL login.
        If rbtNTAuth.Checked = False Then
            rbtSQLAuth.Checked = True
        End If

        sqlHelper = New DBBackup

        ' Starts with only the test button enabled; backup becomes available after a successful
        ' test.
        SetEnable(False)
    End Sub


    ''' <summary>
    ''' Copies the form's current settings into sqlHelper on every call, so edits made after a test
    ''' apply to the next backup or restore. 1 selects Windows login and 2 selects SQL login, and
    ''' the user name and password are sent only for 2.
    ''' </summary>
    Private Function TestConnectSQLServer() As Boolean
        If rbtNTAuth.Checked Then
            sqlHelper.AuthMode = CInt("1")
        Else
            sqlHelper.AuthMode = CInt("2")
            sqlHelper.LoginUser = txtUser.Text
            sqlHelper.Password = txtPwd.Text
        End If
        sqlHelper.Server = txtServer.Text

        TestConnectSQLServer = sqlHelper.TestConnection()

    End Function

    ''' <summary>
    ''' The test and backup buttons are always opposite: True enables backup and disables test.
    ''' </summary>
    Private Sub SetEnable(ByVal isReady As Boolean)
        butTest.Enabled = Not isReady
        butBackup.Enabled = isReady

    End Sub

    Private Sub SetUserData(ByVal isReady As Boolean)
        txtUser.Enabled = isReady
        txtPwd.Enabled = isReady
    End Sub

    Protected Friend Sub BrowerBack()
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            txtFilePath1.Text = SaveFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' The path check and password prompt come before the wait thread starts, so cancelling either
    ''' one leaves no window behind.
    ''' </summary>
    Protected Friend Sub BackupDatabase()
        Dim useP As Boolean, r, dbPwd As String, sht As frmDbPassword, thShowWaitToBackup As Thread, _
                    haveBrowerFile As Boolean
        r = txtFilePath1.Text
        If r.Length = 0 Then
            MessageBox.Show("請選擇資料備份檔儲存的路徑及檔名", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtFilePath1.Focus()
            Exit Sub
        End If


        sht = New frmDbPassword

        If sht.ShowDialog() <> DialogResult.OK Then Exit Sub
        useP = sht.EnablePassword
        dbPwd = sht.Password

        ' The wait window runs its own modal loop on a separate thread, so it can paint while the
        ' backup blocks this thread. Refresh repaints this form first.
        Dim thShowWaitToBackComp As ThreadStart = AddressOf ShowWaitToBackup
        thShowWaitToBackup = New Thread(thShowWaitToBackComp)
        thShowWaitToBackup.Start()
        Me.Refresh()

        ' Stays False unless the helper reports success, so no success message appears after a
        ' failure.
        haveBrowerFile = False
        Try
            If TestConnectSQLServer() Then
                haveBrowerFile = sqlHelper.BackupDataBase(DATABASE, r, useP, dbPwd)
                HideWait()
            End If
        Catch ex As Exception
            HideWait()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try
        If haveBrowerFile Then
            MessageBox.Show(frmWait, "資料備份成功 !" & ControlChars.NewLine & _
                            "備份檔案存放於：" & r, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtFilePath1.Text = r
        End If
        thShowWaitToBackup.Abort()
        Me.Focus()

    End Sub

    ''' <summary>
    ''' Closes the wait window on its own thread once it is up (a Hide from this thread deadlocks
    ''' under Mono, and a fast backup may end before the window exists); the message boxes after it
    ''' then have no owner.
    ''' </summary>
    Private Sub HideWait()
        ' Invoke needs a created window handle, so this waits for it in 20 ms steps.
        Do While frmWait Is Nothing OrElse Not frmWait.IsHandleCreated
            Thread.Sleep(20)
        Loop
        frmWait.Invoke(New MethodInvoker(AddressOf frmWait.Close))
        frmWait = Nothing
    End Sub

    ''' <summary>
    ''' Thread body: ShowDialog blocks this thread until HideWait closes the window.
    ''' </summary>
    Private Sub ShowWaitToBackup()
        frmWait = New frmWait2
        frmWait.ShowDialog()
    End Sub

    Private Sub ShowWaitToRestore()
        frmWait = New frmWait2(True)
        frmWait.ShowDialog()
    End Sub

    Protected Friend Sub BrowerRestore()
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            txtFilePath1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Protected Friend Sub RestoreDatabase()
        Dim useP As Boolean, r, dbPwd As String, sht As frmDbPassword, rtn As Integer, thShowWaitToBackup As Thread
        Dim warning As String = "執行資料庫還原將對系統造成重大影響，請事先閱讀過畫面上方的說明，若您已瞭解回存作業，確定要執行，請再提醒所有使用者離開系統，若有使用者正在連線可能導致處理中的資料遺失或不正確，" & Chr(13) & Chr(10) & "您確定還要繼續執行嗎？" & Chr(13) & Chr(10) & "按 [是] 則繼續執行" & Chr(13) & Chr(10) & "按 [否] 則取消動作"
        ' Button2 makes No the default, so pressing Enter cancels the restore.
        If MessageBox.Show(warning, "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        r = txtFilePath1.Text
        If r.Length = 0 Then
            MessageBox.Show("請選擇欲還原資料檔案的路徑及檔名", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtFilePath1.Focus()
            Exit Sub
        End If


        sht = New frmDbPassword(True)

        If sht.ShowDialog() <> DialogResult.OK Then Exit Sub
        useP = sht.EnablePassword
        dbPwd = sht.Password

        Dim thShowWaitToBackuCompp As ThreadStart = AddressOf ShowWaitToRestore
        thShowWaitToBackup = New Thread(thShowWaitToBackuCompp)
        thShowWaitToBackup.Start()
        Me.Refresh()

        Try
            ' If the connection test returns False, rtn stays 0 and no case below matches, so no
            ' result message is shown.
            If TestConnectSQLServer() Then
                rtn = sqlHelper.RestoreDataBase(DATABASE, r, useP, dbPwd)
            End If
            HideWait()
        Catch ex As Exception
            HideWait()
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End Try

        Select Case rtn
            Case 1  '還原成功
                ' After a successful restore, a second connection check decides which of the two
                ' success messages is shown.
                If sqlHelper.TestDBConnection() Then
                    MessageBox.Show(frmWait, "資料還原成功 !", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(frmWait, "資料還原成功 !請結束系統，重新登入使用！", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case -1 '還原失敗，因密碼錯誤
                MessageBox.Show(frmWait, "資料還原失敗 !" & ControlChars.NewLine & _
                                "您所輸入的密碼錯誤或大小寫不正確", _
                                "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case -2 '還原失敗，因異常操作
                MessageBox.Show(frmWait, "資料還原失敗 !" & ControlChars.NewLine & _
                                sqlHelper.ErrorMsg, _
                                "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Select
        thShowWaitToBackup.Abort()
        Me.Focus()
    End Sub

    Private Sub butBrower1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrower1.Click


    End Sub

    Private Sub butBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBackup.Click


    End Sub
End Class
