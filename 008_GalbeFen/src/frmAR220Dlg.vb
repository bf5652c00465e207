' Collects the criteria for an AR220 report and exposes them as read-only properties: report type,
' a begin/end ID range, a date range, a customer name and an unreceived flag. Date pickers and
' drop-down buttons only fill the matching text boxes, and the properties read those text boxes.
' Confirming the print opens a ReportForm that is given this dialog, then saves the chosen report
' type, which the Load handler restores the next time.
Imports WINBase
Imports SBPDAL

Public Class frmAR220Dlg
    Inherits WINBase.PrintFormBase

    ''' <summary>
    ''' Returns the combo's zero-based index boxed as Object, not the item text.
    ''' </summary>
    Public ReadOnly Property ReportType() As Object
        Get
            ReportType = cboReportType.SelectedIndex
        End Get
    End Property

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

    Public ReadOnly Property BegDate() As String
        Get
            BegDate = txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As String
        Get
            EndDate = txEndDate.Text
        End Get
    End Property

    Public ReadOnly Property CustomerName() As String
        Get
            CustomerName = txCustomerName.Text
        End Get
    End Property

    Public ReadOnly Property UnReceive() As Boolean
        Get
            UnReceive = chkBox.Checked
        End Get
    End Property

    ''' <summary>
    ''' One handler serves both pickers and chooses by control Name, so renaming either picker stops
    ''' its text box from updating.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged, dtEndDate.ValueChanged
        Select Case CType(sender, System.Windows.Forms.DateTimePicker).Name
            Case "dtBegDate"
                txBegDate.Text = Format(dtBegDate.Text, "Short Date")
                txBegDate.Focus()
            Case "dtEndDate"
                txEndDate.Text = Format(dtEndDate.Text, "Short Date")
                txEndDate.Focus()
        End Select
    End Sub

    Private Sub cboCustomerName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerName.MouseDown, cboBegCustomerID.MouseDown, cboEndCustomerID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim locationX As Integer
        Dim locationY As Integer
        Dim frm As WINBase.frmSelectData

        ' The popup opens just below the clicked combo, but all three share the customer-name text
        ' box's X position.
        locationX = 3 + Me.Location.X + GroupBox1.Location.X + txCustomerName.Location.X
        locationY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 4 drops the "cbo" prefix, e.g. "cboBegCustomerID" gives
        ' "BegCustomerID". Members of sender are late-bound.
        frm = New WINBase.frmSelectData(locationX, locationY, Mid(sender.name, 4))
        frm.SetParentForm = Me

        Select Case CStr(sender.name)
            Case "cboCustomerName"
                frm.OriDataID = txCustomerName.Text
                ' Text is replaced only on OK with a non-empty ID. The name field takes DataName,
                ' while the ID fields below take DataID.
                If frm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso frm.DataID <> "" Then
                    txCustomerName.Text = frm.DataName
                    txCustomerName.Focus()
                End If
            Case "cboBegCustomerID"
                frm.OriDataID = txBegID.Text.Trim
                If frm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso frm.DataID <> "" Then
                    txBegID.Text = frm.DataID
                    txBegID.Focus()
                End If
            Case "cboEndCustomerID"
                frm.OriDataID = txEndID.Text.Trim
                If frm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso frm.DataID <> "" Then
                    txEndID.Text = frm.DataID
                    txEndID.Focus()
                End If
        End Select
        ' Disposed after whichever branch ran, because ShowDialog leaves the form undisposed.
        frm.Dispose()
    End Sub

    Private Sub frmAR220Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click
        Dim report As ReportForm
        Dim objPara As MidaTo.MidaToObj
        report = New ReportForm(Me)

        ' The report is shown before the report type is saved.
        report.Show()

        objPara = New MidaTo.MidaToObj
        objPara.UpdateSingleParameter("comAR220Type", cboReportType.SelectedIndex.ToString)
    End Sub

    Private Sub frmAR220Dlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strType As String

        Dim objPara As New SetParameter

        ' 讀取參數檔
        strType = objPara.GetCompanyData("comAR220Type")

        ' An empty setting falls back to index 0. A non-numeric value would make CInt throw.
        strType = IIf(strType = "", 0, strType)

        cboReportType.SelectedIndex = CInt(strType)

    End Sub
End Class
