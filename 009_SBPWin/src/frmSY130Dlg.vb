''' <summary>
''' Collects a user ID range, a user name, a module ID range and a module name, and exposes each as
''' raw, untrimmed text box text. A MouseDown on any of the four combo boxes opens a shared
''' selection form just below that control and copies a confirmed choice into the matching text box.
''' The base form's PrintOK_Click event opens a ReportForm that is handed this dialog.
''' </summary>
Public Class frmSY130Dlg

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " 宣告變數 "
#End Region

#Region " 屬性設定 "
    ''' <summary>
    ''' Each property returns the text box text unchanged, with no trimming or validation, so a
    ''' blank field yields an empty string.
    ''' </summary>
    Friend ReadOnly Property BegID() As String
        Get
            Return Me.txBegID.Text
        End Get
    End Property
    Friend ReadOnly Property EndID() As String
        Get
            Return Me.txEndID.Text
        End Get
    End Property
    Friend ReadOnly Property UserName() As String
        Get
            Return Me.txUserName.Text
        End Get
    End Property
    Friend ReadOnly Property BegModuleID() As String
        Get
            Return Me.txBegModuleID.Text
        End Get
    End Property
    Friend ReadOnly Property EndModuleID() As String
        Get
            Return Me.txEndModuleID.Text
        End Get
    End Property
    Friend ReadOnly Property ModuleName() As String
        Get
            Return Me.txModuleName.Text
        End Get
    End Property
#End Region

#Region " WinFrom設定 "
    ''' <summary>
    ''' One handler serves all four combo boxes, and ShowSelectForm tells them apart by control
    ''' name.
    ''' </summary>
    Private Sub cboBegModuleID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegUserID.MouseDown, cboEndUserID.MouseDown, cboEndModuleID.MouseDown, cboBegModuleID.MouseDown
        ShowSelectForm(sender)
    End Sub
#End Region

#Region " 程式控制項目 "
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim selectForm As WINBase.frmSelectData
        Dim BegLX As Integer
        Dim BegLY As Integer
        '-------設定開啟視窗在適當的位置.....................
        BegLX = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        ' sender is late-bound here. Y drops below the clicked control, e.g. 23+100+10+40+21=194
        ' for form Y 100, group Y 10, control Y 40 and height 21.
        BegLY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        '-------------------------------------------
        selectForm = New WINBase.frmSelectData(BegLX, BegLY, Mid(sender.name, 7))
        selectForm.SetParentForm = Me
        Select Case sender.name
            Case "cboBegUserID"
                selectForm.OriDataID = Me.txBegID.Text
                ' The text box changes only on OK with a non-empty DataID, so cancelling keeps the
                ' old value.
                If selectForm.ShowDialog() = DialogResult.OK AndAlso selectForm.DataID <> "" Then
                    txBegID.Text = selectForm.DataID
                    txBegID.Focus()
                End If
            Case "cboEndUserID"
                ' End IDs are trimmed before being passed in, while begin IDs are passed as typed.
                selectForm.OriDataID = Me.txEndID.Text.Trim
                If selectForm.ShowDialog() = DialogResult.OK AndAlso selectForm.DataID <> "" Then
                    txEndID.Text = selectForm.DataID
                    txEndID.Focus()
                End If
            Case "cboBegModuleID"
                selectForm.OriDataID = Me.txBegModuleID.Text
                If selectForm.ShowDialog() = DialogResult.OK AndAlso selectForm.DataID <> "" Then
                    txBegModuleID.Text = selectForm.DataID
                    txBegModuleID.Focus()
                End If
            Case "cboEndModuleID"
                selectForm.OriDataID = Me.txEndModuleID.Text.Trim
                If selectForm.ShowDialog() = DialogResult.OK AndAlso selectForm.DataID <> "" Then
                    txEndModuleID.Text = selectForm.DataID
                    txEndModuleID.Focus()
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        selectForm.Dispose()
    End Sub
#End Region

#Region " 函數區 "
#End Region

#Region " 事件宣告 "
#End Region

#Region " 事件去除 "
#End Region

#Region " 重載 "
#End Region

    ''' <summary>
    ''' The report is modal and owned by this dialog, and it is disposed once closed.
    ''' </summary>
    Private Sub frmSY130Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim reportFrm As ReportForm
        reportFrm = New ReportForm(Me)
        reportFrm.ShowDialog(Me)
        reportFrm.Dispose()
    End Sub
End Class
