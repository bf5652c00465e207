''' <summary>
''' The program's start: the log-in dialog, then the main window that fits the screen width.
''' 重新登入 (DialogResult.Retry) logs in again; any other result ends the program.
''' </summary>
Public Module StartUp

    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        Dim result As DialogResult = DialogResult.Retry
        Do While result = DialogResult.Retry
            Using login As New frmLogin
                If login.ShowDialog() <> DialogResult.OK Then Exit Do
            End Using
            Dim mainWindow As Form
            If Screen.PrimaryScreen.Bounds.Width = 1024 Then
                mainWindow = New MainForm
            Else
                mainWindow = New MainForm8x6
            End If
            result = mainWindow.ShowDialog()
            mainWindow.Dispose()
        Loop
    End Sub

End Module
