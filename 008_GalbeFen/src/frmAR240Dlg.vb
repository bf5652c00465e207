Imports WINBase

''' <summary>
''' AR240 客戶預收款統計表: customers with an advance, the mirror of frmAP240Dlg with the customer
''' lookups of frmAR250Dlg. ReportForm reads BegID, EndID and CustomerName.
''' </summary>
Public Class frmAR240Dlg

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' BegID and EndID return the customer-ID range as typed, untrimmed.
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

    Public ReadOnly Property CustomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property

    ''' <summary>
    ''' The three lookup buttons share one handler; ShowSelectForm tells them apart by name.
    ''' </summary>
    Private Sub cboCustomerName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerName.MouseDown, cboBegCustomerID.MouseDown, cboEndCustomerID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' The popup lines up with the txCustomerName column and opens under the pressed button.
        ' E.g. form at (200, 100), GroupBox1 at (16, 8), txCustomerName.X 96 and a button at Y 30,
        ' 21 high, give x 315, y 182.
        Dim x As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txCustomerName.Location.X
        Dim y As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from 4 drops "cbo": CustomerName, BegCustomerID or EndCustomerID.
        Dim aForm As New frmSelectData(x, y, Mid(sender.name, 4))
        aForm.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboCustomerName"
                ' frmSelectData lists customer IDs for CustomerName and matches OriDataID against
                ' that ID column, so a name is not passed.
                aForm.OriDataID = ""
                If aForm.ShowDialog() = DialogResult.OK AndAlso aForm.DataID <> "" Then
                    ' The customer filter takes the name, not the ID.
                    txCustomerName.Text = aForm.DataName
                    txCustomerName.Focus()
                End If
            Case "cboBegCustomerID"
                ' The current begin ID, trimmed, is shown selected when the list has it.
                aForm.OriDataID = txBegID.Text.Trim
                If aForm.ShowDialog() = DialogResult.OK AndAlso aForm.DataID <> "" Then
                    txBegID.Text = aForm.DataID
                    txBegID.Focus()
                End If
            Case "cboEndCustomerID"
                aForm.OriDataID = txEndID.Text.Trim
                ' Only a picked row changes the end ID; cancelling keeps what was typed.
                If aForm.ShowDialog() = DialogResult.OK AndAlso aForm.DataID <> "" Then
                    txEndID.Text = aForm.DataID
                    txEndID.Focus()
                End If
        End Select
        ' Disposed here because ShowDialog leaves the ended form hidden, not disposed.
        aForm.Dispose()
    End Sub

    Private Sub frmAR240Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' Each print OK opens a new modeless report window built from this dialog.
        Dim objReportForm As New ReportForm(Me)
        objReportForm.Show()
    End Sub

End Class
