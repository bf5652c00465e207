' Collects a date range and an adjustment-number range for a query and exposes them as read-only
' text for the caller. Changing a date picker copies its date into the matching text box. Clicking
' either adjustment-number combo opens a WinBase selection dialog just below it, and the ID chosen
' there fills the matching text box.
Imports WinBase
Public Class frmAdjustQuery

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Each property returns its text box as typed, so callers may receive empty text.
    ''' </summary>
    Friend ReadOnly Property BegDate() As String

        Get
            Return txBegDate.Text
        End Get
    End Property
    Friend ReadOnly Property EndDate()

        Get
            Return txEndDate.Text
        End Get
    End Property
    Friend ReadOnly Property BegID() As String

        Get
            Return txBegAdjustNo.Text
        End Get
    End Property
    Friend ReadOnly Property EndID() As String
        Get
            Return txEndAdjustNo.Text
        End Get
    End Property
    Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub
    Private Sub dtEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub
    ''' <summary>
    ''' Sender is late-bound and must expose Location, Height and Name; the name minus its first
    ''' three characters goes to the dialog, so "cboBegAdjustNo" passes "BegAdjustNo".
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender)
        Dim Left As Integer = 3 + Me.Location.X
        ' Both combos align the dialog with txBegAdjustNo horizontally; vertically it sits 23
        ' pixels below the sender.
        Dim frm As New WinBase.frmSelectData(Left + Me.GroupBox1.Location.X + txBegAdjustNo.Location.X, 23 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height, Mid(sender.name, 4))
        frm.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboBegAdjustNo"
                frm.OriDataID = txBegAdjustNo.Text.Trim
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Cancel or an empty ID leaves the existing text unchanged.
                    If frm.DataID <> "" Then

                        txBegAdjustNo.Text = frm.DataID
                        txBegAdjustNo.Focus()
                    End If
                End If
            Case "cboEndAdjustNo"
                frm.OriDataID = txEndAdjustNo.Text.Trim
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frm.DataID <> "" Then

                        txEndAdjustNo.Text = frm.DataID
                        txEndAdjustNo.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is released here after
        ' either branch.
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves both combos; ShowSelectForm tells them apart by name.
    ''' </summary>
    Private Sub cboBegAdjustNo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboEndAdjustNo.MouseDown, cboBegAdjustNo.MouseDown
        ShowSelectForm(sender)
    End Sub
End Class
