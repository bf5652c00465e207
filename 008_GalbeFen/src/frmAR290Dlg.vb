' Collects report filter criteria: a customer ID range, a customer name, credit line and balance
' ranges, an amount threshold and a zero-print flag, exposed as read-only properties over the
' controls. Mouse-down on any of three combo boxes opens a frmSelectData picker below the control
' and copies its choice into the matching text box. Numeric boxes are blanked on validation when
' their text is not numeric. When the base form raises PrintOK_Click, this form passes itself to a
' new ReportForm.
Option Strict Off
Option Explicit On 
Imports WINBase
Public Class frmAR290Dlg

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Property"
    ''' <summary>
    ''' Each property returns the control's raw text, untrimmed and unparsed, so callers handle
    ''' empty or spaced values.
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

    Friend ReadOnly Property BegCreditLine() As String
        Get
            Return txBegCreditLine.Text
        End Get
    End Property

    Friend ReadOnly Property EndCreditLine() As String
        Get
            Return txEndCreditLine.Text
        End Get
    End Property

    Friend ReadOnly Property BegBalance() As String
        Get
            Return txBegBalance.Text
        End Get
    End Property

    Friend ReadOnly Property EndBalance() As String
        Get
            Return txEndBalance.Text
        End Get
    End Property

    Friend ReadOnly Property AboveAMT() As String
        Get
            Return txAboveAMT.Text
        End Get
    End Property

    Friend ReadOnly Property ZeroPrint() As Boolean
        Get
            Return chkBox.Checked
        End Get
    End Property


#End Region

#Region "From Object List"


#End Region

#Region "Local Object"

#End Region

#Region "Event"
    Private Sub cboBegRecCheckNo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegCustomerID.MouseDown, cboEndCustomerID.MouseDown, cboCustomerName.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' Fixed offsets plus the form, group box and control positions place the picker just under
        ' the clicked control, aligned with txCustomerName's left edge.
        Dim OrgX As Integer = 3 + Location.X
        Dim TextX As Integer = OrgX + GroupBox1.Location.X + txCustomerName.Location.X
        Dim OrgY As Integer = 23 + Location.Y
        ' sender is used late-bound here, which Option Strict Off permits.
        Dim TextY As Integer = OrgY + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 drops the three-letter prefix, so "cboBegCustomerID" becomes
        ' "BegCustomerID".
        Dim frmSelect As New frmSelectData(TextX, TextY, Mid(sender.name, 4))
        frmSelect.SetParentForm = Me


        Dim ser As String = sender.name
        Select Case ser
            ' The name picker starts with no preselected ID, and it copies DataName rather than
            ' DataID.
            Case "cboCustomerName"
                frmSelect.OriDataID = ""
                If frmSelect.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' An empty DataID means nothing was chosen, so the text box keeps its value.
                    If frmSelect.DataID <> "" Then
                        Me.txCustomerName.Text = frmSelect.DataName
                        Me.txCustomerName.Focus()
                    End If
                End If
            Case "cboBegCustomerID"
                frmSelect.OriDataID = Me.txBegID.Text.Trim
                If frmSelect.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        Me.txBegID.Text = frmSelect.DataID
                        Me.txBegID.Focus()
                    End If
                End If
            Case "cboEndCustomerID"
                frmSelect.OriDataID = Me.txEndID.Text.Trim
                If frmSelect.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        Me.txEndID.Text = frmSelect.DataID
                        Me.txEndID.Focus()
                    End If
                End If
        End Select
        ' ShowDialog does not dispose the form, so it is released here on every path.
        frmSelect.Dispose()

    End Sub

    ''' <summary>
    ''' Validation never cancels focus; invalid text is simply cleared, so "12a" becomes "" while
    ''' blank input stays blank.
    ''' </summary>
    Private Sub txBegCreditLine_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txBegCreditLine.Validating, txEndCreditLine.Validating, txBegBalance.Validating, txEndBalance.Validating, txAboveAMT.Validating
        Dim str As String = CType(sender, System.Windows.Forms.TextBox).Text.Trim
        If str <> "" Then
            If Not IsNumeric(str) Then
                CType(sender, System.Windows.Forms.TextBox).Text = ""
            End If
        End If
    End Sub

#End Region

    Private Sub frmAR290Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' The report form is shown modeless, so this dialog stays open.
        Dim frmReport As New ReportForm(CType(Me, System.Windows.Forms.Form))
        frmReport.Show()
    End Sub

    Private Sub frmAR290Dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zero-print starts checked each time the dialog loads.
        chkBox.Checked = True
    End Sub
End Class
