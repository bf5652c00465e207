' Collects the report criteria (a date range, a customer name, a document kind, a product ID range
' and a report type) and exposes each as a read-only property. Date pickers copy their value into
' text boxes. Pressing the mouse on one of three combo boxes opens a selection popup below it, and
' a non-empty result is written into the matching text box. Print OK builds a ReportForm from this
' form and shows it.
Partial Public Class frmDL220Dlg
    Inherits WINBase.PrintFormBase

    '查詢條件 開始查詢日期
    Public ReadOnly Property BegDate() As String
        Get
            Return txBegDate.Text
        End Get
    End Property
    '查詢條件 結束查詢日期
    Public ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property
    '查詢條件 客戶名稱
    Public ReadOnly Property CustomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property
    '查詢條件 單別
    Public ReadOnly Property DeliveryProperty() As String
        Get
            ' With nothing selected this returns an empty string; otherwise the index becomes
            ' 1-based, so the first entry gives "1".
            If txDeliveryProperty.SelectedIndex < 0 Then Return ""
            Return CStr(txDeliveryProperty.SelectedIndex + 1)
        End Get
    End Property
    '查詢條件 開始產品編號
    Public ReadOnly Property BegProductID()
        Get
            Return txBegProductID.Text
        End Get
    End Property
    '查詢條件 結束產品編號
    Public ReadOnly Property EndProductID()
        Get
            Return txEndProductID.Text
        End Get
    End Property
    '查詢條件 報表類型
    Public ReadOnly Property ReportType()
        Get
            Return cboReportType.SelectedIndex
        End Get
    End Property

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub
    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub
    Private Sub ShowSelectForm(ByVal sender)
        ' X always lines up with the begin-product text box, while Y places the popup under
        ' whichever control was clicked.
        Dim intX As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txBegProductID.Location.X
        Dim intY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + _
            sender.Location.Y + sender.Height
        Dim frm As WINBase.frmSelectData
        ' Mid drops a fixed prefix to get the lookup key: "cboCustomerName" from position 4 gives
        ' "CustomerName", and "cboBegProductID" from position 7 gives "ProductID".
        If sender.name = "cboCustomerName" Then
            frm = New WINBase.frmSelectData(intX, intY, Mid(sender.name, 4))
        Else
            frm = New WINBase.frmSelectData(intX, intY, Mid(sender.name, 7))
        End If
        frm.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboCustomerName"
                ' Customer lookup starts with no preselected ID and writes back the name rather
                ' than the ID.
                frm.OriDataID = ""
                If frm.ShowDialog() = DialogResult.OK Then
                    ' An OK with an empty DataID leaves the text box as it was.
                    If frm.DataID <> "" Then
                        txCustomerName.Text = frm.DataName
                        txCustomerName.Focus()
                    End If
                End If
            Case "cboBegProductID"
                frm.OriDataID = txBegProductID.Text
                If frm.ShowDialog() = DialogResult.OK Then
                    If frm.DataID <> "" Then
                        txBegProductID.Text = frm.DataID
                        txBegProductID.Focus()
                    End If
                End If
            Case "cboEndProductID"
                frm.OriDataID = txEndProductID.Text.Trim
                If frm.ShowDialog() = DialogResult.OK Then
                    If frm.DataID <> "" Then
                        txEndProductID.Text = frm.DataID
                        txEndProductID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is released here after any
        ' branch.
        frm.Dispose()
    End Sub

    Private Sub cboCustomerName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegProductID.MouseDown, cboEndProductID.MouseDown, cboCustomerName.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub frmDL220Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim frm As New ReportForm(CType(Me, System.Windows.Forms.Form))
        frm.Show()
    End Sub

    Private Sub frmDL220Dlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selecting the first type on load keeps ReportType from being -1.
        cboReportType.SelectedIndex = 0
    End Sub
End Class
