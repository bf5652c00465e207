' Customer report filter dialog: read-only properties expose the raw, untrimmed text of its filter
' boxes. Date pickers copy a formatted date into the matching text box. Pressing the mouse on one
' of three combo boxes opens a selection popup below that control and writes the choice back. The
' print confirmation opens a ReportForm, passing this form to it.
Option Explicit On 

Public Class frmCustomerDlg
    Inherits WINBase.PrintFormBase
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
    Friend ReadOnly Property UnifyNo() As String
        Get
            Return txUnifyNo.Text
        End Get
    End Property
    Friend ReadOnly Property CustomerAttribName() As String
        Get
            Return txCustomerAttribName.Text
        End Get
    End Property
    Friend ReadOnly Property ContactPhone1() As String
        Get
            Return txContactPhone1.Text
        End Get
    End Property
    Friend ReadOnly Property ContactPhone2() As String
        Get
            Return txContactPhone2.Text
        End Get
    End Property
    Friend ReadOnly Property CustomerAddress() As String
        Get
            Return txCustomerAddress.Text
        End Get
    End Property
    Friend ReadOnly Property BegDelDate() As String
        Get
            Return txBegDelDate.Text
        End Get
    End Property
    Friend ReadOnly Property EndDelDate() As String
        Get
            Return txEndDelDate.Text
        End Get
    End Property
    ''' <summary>
    ''' One handler serves both pickers and uses the sender's Name to choose the target box, so
    ''' renaming a picker silently stops its box from updating.
    ''' </summary>
    Private Sub dtBegDelDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDelDate.ValueChanged, dtEndDelDate.ValueChanged
        Dim objUtility As New SBPDAL.Utility
        Dim strValue As String
        strValue = objUtility.FormatDateString(sender.text)
        Select Case CType(sender, DateTimePicker).Name
            Case "dtBegDelDate"
                txBegDelDate.Text = strValue
            Case "dtEndDelDate"
                txEndDelDate.Text = strValue
        End Select
    End Sub
    Private Sub cboBegCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegCustomerID.MouseDown, cboCustomerName.MouseDown, cboEndCustomerID.MouseDown
        ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim frmSD As WINBase.frmSelectData
        Dim intX, intY As Integer
        ' Every popup is aligned horizontally to txBegID's left edge, whatever control was
        ' clicked. Only the vertical position follows the sender, placed just below its bottom
        ' edge.
        intX = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        intY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid(…, 4) drops the three-letter prefix, so "cboBegCustomerID" becomes "BegCustomerID".
        frmSD = New WINBase.frmSelectData(intX, intY, Mid(CType(sender, Object).name, 4))
        frmSD.SetParentForm = Me
        Select Case sender.name
            Case "cboCustomerName"
                ' A name lookup has no prior selection. The result is copied from DataName, not
                ' DataID, though an empty DataID still means nothing was chosen.
                frmSD.OriDataID = ""
                If frmSD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSD.DataID <> "" Then
                        txCustomerAttribName.Text = frmSD.DataName
                        txCustomerAttribName.Focus()
                    End If
                End If
            Case "cboBegCustomerID"
                ' The current ID, trimmed, is passed as the starting selection. An OK with an
                ' empty DataID leaves the box unchanged.
                frmSD.OriDataID = txBegID.Text.Trim
                If frmSD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSD.DataID <> "" Then
                        txBegID.Text = frmSD.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndCustomerID"
                frmSD.OriDataID = txEndID.Text.Trim
                If frmSD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmSD.DataID <> "" Then
                        txEndID.Text = frmSD.DataID
                        txEndID.Focus()
                    End If
                End If
        End Select
        ' Disposal runs for every sender, including names matching no case, where the popup is
        ' never shown.
        frmSD.Dispose()
    End Sub
    Private Sub frmCustomerDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click
        Dim frmRF As ReportForm
        frmRF = New ReportForm(CType(Me, System.Windows.Forms.Form))
        frmRF.ShowDialog(Me)
        frmRF.Dispose()
    End Sub
End Class
