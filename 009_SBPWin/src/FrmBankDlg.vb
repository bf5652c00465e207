' Collects a bank ID range and a bank attribute name for printing. Clicking either combo opens a
' selection popup positioned under it, and the chosen ID fills the begin or end box. The base
' form's print-OK event opens a report form that is given this dialog.
Imports WINBase
Public Class frmBankDlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何建構函式程式碼

    End Sub

#End Region

    ''' <summary>
    ''' Returns the raw text, untrimmed, unlike the trimmed value passed to the popup.
    ''' </summary>
    Friend ReadOnly Property BegID() As String
        Get
            Return txBegID.Text
        End Get
    End Property

    Friend ReadOnly Property EndID() As String
        Get
            Return txEndID.Text
        End Get
    End Property

    Friend ReadOnly Property BankAttribName() As String
        Get
            Return txBankAttribName.Text
        End Get
    End Property

    Private Sub cboBankID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBankID.MouseDown, cboBankID2.MouseDown
        Call ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' X is the form origin plus a fixed 3 pixel offset, plus the group box and begin box
        ' offsets, so both combos open the popup aligned with the begin box.
        Dim istX As Integer = 3 + Me.Location.X
        Dim istcX As Integer = istX + GroupBox1.Location.X + txBegID.Location.X
        Dim istY As Integer = 23 + Me.Location.Y
        ' Y lands just below the clicked combo: form Y plus 23, then the group box top, the combo
        ' top and the combo height.
        Dim istY2 As Integer = istY + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 gives "BankID" for both combos.
        Dim frm As New frmSelectData(istcX, istY2, Mid("cboBankID", 4))
        frm.SetParentForm = Me
        Select Case sender.name
            Case "cboBankID"
                frm.OriDataID = txBegID.Text.Trim
                ' A cancelled or empty choice leaves the box unchanged.
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK And frm.DataID <> "" Then
                    Me.txBegID.Text = frm.DataID
                    Me.txBegID.Focus()
                End If
            Case "cboBankID2"
                frm.OriDataID = txEndID.Text.Trim
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK And frm.DataID <> "" Then
                    Me.txEndID.Text = frm.DataID
                    Me.txEndID.Focus()
                End If
        End Select
        ' ShowDialog forms are not disposed on close, so it is disposed here.
        frm.Dispose()
    End Sub

    Private Sub frmBankDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' Shown modally with this dialog as owner, then disposed.
        Dim frm As New ReportForm(Me)
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub
End Class
