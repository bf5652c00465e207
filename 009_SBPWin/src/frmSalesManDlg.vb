' Collects a salesman ID range and a name, then opens a report form over this dialog when printing
' is confirmed. Pressing the mouse on either ID combo box opens a selection popup below it. A
' chosen ID is written into the matching text box, which the read-only properties expose.
Imports System.Windows.Forms
Partial Public Class frmSalesManDlg
    Inherits WINBase.PrintFormBase

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Public ReadOnly Property BegID() As String
        Get
            Return Me.txBegID.Text
        End Get
    End Property
    Public ReadOnly Property EndID() As String
        Get
            Return Me.txEndID.Text
        End Get
    End Property
    Public ReadOnly Property ChineseNname() As String
        Get
            Return Me.txChineseName.Text
        End Get
    End Property

    Private Sub cboBegSalesManID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboEndSalesManID.MouseDown, cboBegSalesManID.MouseDown

        Me.ShowSelectForm(sender)

    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)

        Dim frmSelectData1 As WINBase.frmSelectData
        ' Both combos use txBegID's X position, so the popup opens at the same left edge; Y sits
        ' just below whichever control was clicked.
        Dim x As Integer = 3 + Me.Location.X + Me.GroupBox1.Location.X + Me.txBegID.Location.X
        Dim y As Integer = 23 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 7 drops the six-character "cboBeg"/"cboEnd" prefix, so both combos
        ' pass "SalesManID".
        frmSelectData1 = New WINBase.frmSelectData(x, y, Mid(sender.name, 7))
        frmSelectData1.SetParentForm = Me

        Select Case sender.name
            Case "cboBegSalesManID"
                frmSelectData1.OriDataID = Me.txBegID.Text
                ' Cancelling or returning an empty ID leaves the text box unchanged.
                If frmSelectData1.ShowDialog() = DialogResult.OK AndAlso frmSelectData1.DataID <> "" Then
                    Me.txBegID.Text = frmSelectData1.DataID
                    Me.txBegID.Focus()
                End If

            Case "cboEndSalesManID"
                frmSelectData1.OriDataID = Me.txEndID.Text.Trim
                If frmSelectData1.ShowDialog() = DialogResult.OK AndAlso frmSelectData1.DataID <> "" Then
                    Me.txEndID.Text = frmSelectData1.DataID
                    Me.txEndID.Focus()
                End If

        End Select
        ' ShowDialog does not dispose the form, so it is released here.
        frmSelectData1.Dispose()

    End Sub

    Private Sub frmSalesManDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click
        Dim frmRpt As New ReportForm(Me)
        frmRpt.ShowDialog(Me)
        frmRpt.Dispose()

    End Sub


End Class
