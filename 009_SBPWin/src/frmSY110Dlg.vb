' Print dialog that collects a begin ID, end ID and user name before printing. Pressing either of
' two drop buttons opens a modal selection popup whose pick fills the matching ID box. The base
' class's print OK event then opens a report form modally and passes this dialog to it.
Imports WINBase
Imports WINSystem
Imports GalbeFen
Public Class frmSY110Dlg
    Inherits WINBase.PrintFormBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim SelectForm As WINBase.frmSelectData, Left As Integer, Top As Integer, FormName As String
        ' Screen position adds the form, group box and control offsets; both popups align with the
        ' begin box's column and open just below the pressed control.
        Left = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        Top = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from the seventh character gives "UserID" for both "cboBegUserID" and
        ' "cboEndUserID".
        SelectForm = New WINBase.frmSelectData(Left, Top, Mid(sender.name, 7))
        SelectForm.SetParentForm = Me
        FormName = sender.name
        Select Case FormName
            Case "cboBegUserID"
                SelectForm.OriDataID = txBegID.Text
                If SelectForm.ShowDialog() = DialogResult.OK Then
                    ' An OK with an empty selection leaves the box unchanged.
                    If SelectForm.DataID <> "" Then
                        txBegID.Text = SelectForm.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndUserID"
                SelectForm.OriDataID = txEndID.Text.Trim
                If SelectForm.ShowDialog() = DialogResult.OK Then
                    If SelectForm.DataID <> "" Then
                        txEndID.Text = SelectForm.DataID
                        txEndID.Focus()
                    End If
                End If
        End Select
        ' Runs after either branch, since ShowDialog does not dispose the form.
        SelectForm.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves both buttons; sender tells them apart.
    ''' </summary>
    Private Sub cboBegUserID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegUserID.MouseDown, cboEndUserID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Friend ReadOnly Property BegID() As String
        Get
            BegID = txBegID.Text
        End Get
    End Property

    Friend ReadOnly Property EndID() As String
        Get
            EndID = txEndID.Text
        End Get
    End Property

    Friend ReadOnly Property UserName() As String
        Get
            UserName = txUserName.Text
        End Get
    End Property

    Private Sub frmSY110Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim frmReport As New ReportForm(Me)
        '建立報表畫面
        frmReport.ShowDialog(Me)
        ' Disposed only after the modal report closes.
        frmReport.Dispose()
    End Sub

End Class
