' Collects the filter criteria for a report: date range, delivery ID range, customer, delivery
' property, product ID range and report type, each exposed as a read-only property. Five picker
' buttons share one mouse handler, which opens a WINBase.frmSelectData popup under the clicked
' button and copies the chosen value into the matching text box. When the base form raises
' PrintOK_Click, the dialog passes itself to a new ReportForm.
Option Strict Off
Option Explicit On
Public Class frmDL250Dlg
    Inherits WINBase.PrintFormBase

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

    Public ReadOnly Property DeliveryProperty() As String
        Get
            ' With nothing selected this returns an empty string. Otherwise it returns the 1-based
            ' position as text, so the second item (index 1) gives "2". Option Strict Off allows
            ' the implicit Integer-to-String conversion.
            If txDeliveryProperty.SelectedIndex < 0 Then Return ""
            Return txDeliveryProperty.SelectedIndex + 1
        End Get
    End Property

    ''' <summary>
    ''' No type is declared, so under Option Strict Off this property and the next two return
    ''' Object.
    ''' </summary>
    Public ReadOnly Property BegProductID()
        Get
            Return txBegProductID.Text
        End Get
    End Property

    Public ReadOnly Property EndProductID()
        Get
            Return txEndProductID.Text
        End Get
    End Property

    Public ReadOnly Property ReportType()
        Get
            ' The Load handler sets this to 0, so it stays -1 only if the selection is cleared
            ' later.
            Return cboReportType.SelectedIndex
        End Get
    End Property

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' Keeps the text box, which BegDate reads, in step with the date picker.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub ShowSelectForm(ByVal sender)
        Dim oFrm As WINBase.frmSelectData
        Dim LocX, LocY As Integer
        Dim pmLocX, pmLocY As Integer
        Dim objName As String
        ' Every popup lines up horizontally with txBegProductID inside GroupBox1. Its vertical
        ' position is just below whichever button was pressed, offset from the form's screen
        ' location.
        pmLocX = 3 + Me.Location.X
        pmLocY = 23 + Me.Location.Y
        LocX = pmLocX + GroupBox1.Location.X + txBegProductID.Location.X
        LocY = pmLocY + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Strips the prefix to name the data kind. "cboCustomerName" from position 4 gives
        ' "CustomerName", and "cboBegProductID" from position 7 gives "ProductID". Begin and end
        ' pickers therefore share one kind.
        If sender.name = "cboCustomerName" Then
            oFrm = New WINBase.frmSelectData(LocX, LocY, Mid(sender.name, 4))
        Else
            oFrm = New WINBase.frmSelectData(LocX, LocY, Mid(sender.name, 7))
        End If

        oFrm.SetParentForm = Me
        Try
            objName = sender.name
            If objName = "cboCustomerName" Then
                ' Customer lookup starts with no preselection and stores DataName rather than
                ' DataID.
                oFrm.OriDataID = ""
                If oFrm.ShowDialog() = DialogResult.OK Then
                    ' Exit Sub here still runs the Finally block, so the popup is disposed.
                    If oFrm.DataID = "" Then Exit Sub
                    txCustomerName.Text = oFrm.DataName
                    txCustomerName.Focus()
                End If
            ElseIf objName = "cboBegProductID" Then
                oFrm.OriDataID = txBegProductID.Text
                If oFrm.ShowDialog() = DialogResult.OK Then
                    If oFrm.DataID = "" Then Exit Sub
                    txBegProductID.Text = oFrm.DataID
                    txBegProductID.Focus()
                End If
            ElseIf objName = "cboEndProductID" Then
                oFrm.OriDataID = txEndProductID.Text.Trim
                If oFrm.ShowDialog() = DialogResult.OK Then
                    If oFrm.DataID = "" Then Exit Sub
                    txEndProductID.Text = oFrm.DataID
                    txEndProductID.Focus()
                End If
            ElseIf objName = "cboBegDeliveryID" Then
                oFrm.OriDataID = txBegDeliveryID.Text.Trim
                If oFrm.ShowDialog() = DialogResult.OK Then
                    If oFrm.DataID = "" Then Exit Sub
                    txBegDeliveryID.Text = oFrm.DataID
                    txBegDeliveryID.Focus()
                End If
            ElseIf objName = "cboEndDeliveryID" Then
                oFrm.OriDataID = txEndDeliveryID.Text.Trim
                If oFrm.ShowDialog() = DialogResult.OK Then
                    If oFrm.DataID = "" Then Exit Sub
                    txEndDeliveryID.Text = oFrm.DataID
                    txEndDeliveryID.Focus()
                End If
            End If
        Finally
            oFrm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all five picker buttons, and the popup opens on mouse down.
    ''' </summary>
    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegProductID.MouseDown, cboCustomerName.MouseDown, cboEndProductID.MouseDown, cboBegDeliveryID.MouseDown, cboEndDeliveryID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub frmDL250Dlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboReportType.SelectedIndex = 0
    End Sub

    Private Sub frmDL250Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' Shown modelessly, so this dialog stays open behind the report.
        Dim oform As New ReportForm(Me)
        oform.Show()
    End Sub

End Class
