' Gathers print criteria for a delivery report (dates, delivery IDs, customer, delivery property,
' notes) and exposes each as a read-only property read from its input control. Pressing the mouse
' on any of three lookup controls opens a frmSelectData dialog below that control and writes the
' choice back into the matching text box. When the base form raises PrintOK_Click, a ReportForm is
' shown with this form passed in.
Imports WINBase

Public Class frmDL210Dlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Property "
    Public ReadOnly Property BegDate() As String
        Get
            Return txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property

    Public ReadOnly Property BegDeliveryID() As String
        Get
            Return txBegDeliveryID.Text
        End Get
    End Property

    Public ReadOnly Property EndDeliveryID() As String
        Get
            Return txEndDeliveryID.Text
        End Get
    End Property

    Public ReadOnly Property CustomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property

    ''' <summary>
    ''' Turns the zero-based list position into a one-based code as text, so the first entry gives
    ''' "1"; with nothing selected it gives an empty string.
    ''' </summary>
    Public ReadOnly Property DeliveryProperty() As String
        Get
            If txDeliveryProperty.SelectedIndex < 0 Then
                Return ""
            Else
                Return CStr(txDeliveryProperty.SelectedIndex + 1)
            End If
        End Get
    End Property

    Friend ReadOnly Property Notes() As String
        Get
            Return txNotes.Text
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The BegDate property reads the text box, so a picked date reaches the report through this
    ''' copy.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    ''' <summary>
    ''' sender is used late-bound for its Name, Location and Height, so it must be one of the three
    ''' lookup controls.
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim fgLoc1, fgLoc2, fgLoc3 As Integer

        fgLoc1 = 3 + Me.Location.X
        fgLoc2 = GroupBox1.Location.X + fgLoc1 + txCustomerName.Location.X
        ' Adding the clicked control's top and height places the dialog just below that control.
        fgLoc3 = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 4 drops the three-letter prefix, so "cboBegDeliveryID" passes
        ' "BegDeliveryID".
        Dim strSenderName As String = sender.name, Lsf As New frmSelectData(fgLoc2, fgLoc3, Mid(strSenderName, 4))
        Lsf.SetParentForm = Me

        Select Case strSenderName
            Case "cboCustomerName"
                ' The customer lookup starts with no preselected ID and writes back the chosen
                ' name; the delivery lookups pass the current trimmed ID and write back the chosen
                ' ID.
                Lsf.OriDataID = ""
                If Lsf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Lsf.DataID <> "" Then
                        txCustomerName.Text = Lsf.DataName
                        txCustomerName.Focus()
                    End If
                End If
            Case "cboBegDeliveryID"
                Lsf.OriDataID = txBegDeliveryID.Text.Trim
                If Lsf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Lsf.DataID <> "" Then
                        txBegDeliveryID.Text = Lsf.DataID
                        txBegDeliveryID.Focus()
                    End If
                End If
            Case "cboEndDeliveryID"
                Lsf.OriDataID = txEndDeliveryID.Text.Trim
                If Lsf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Lsf.DataID <> "" Then
                        txEndDeliveryID.Text = Lsf.DataID
                        txEndDeliveryID.Focus()
                    End If
                End If
        End Select
        ' Runs after ShowDialog returns, whichever case ran.
        Lsf.Dispose()
    End Sub

    Private Sub cboCustomerName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles cboCustomerName.MouseDown, cboEndDeliveryID.MouseDown, cboBegDeliveryID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub frmDL210_PrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim lsf As New ReportForm(Me)
        lsf.Show()
    End Sub

End Class
