' Provides a print-options dialog that collects a date range and a supplier name as text and
' exposes them through read-only properties. The date pickers copy their values into the text
' boxes in short-date format. Clicking the supplier combo opens a selection form just below it and
' writes the chosen name into the supplier text box. Confirming print opens a report form with
' this dialog passed to it.
Imports WinBase

Public Class frmAP230Dlg
    Inherits WINBase.PrintFormBase

    Public ReadOnly Property BegDate() As Object
        Get
            Return txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As Object
        Get
            Return txEndDate.Text
        End Get
    End Property

    Public ReadOnly Property SupplierName() As Object
        Get
            Return txSupplierName.Text
        End Get
    End Property
    Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

#Region "ComboBox MouseDown事件"
    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierName.MouseDown
        ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim sfrmx, sfrmy As Integer
        Dim selectForm As WINBase.frmSelectData
        ' The screen position adds the form, group box and control offsets, and the y value also
        ' adds the sender's height, so the picker opens below the combo.
        sfrmx = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
        sfrmy = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 4 drops the three-letter prefix, so "cboSupplierName" becomes
        ' "SupplierName".
        selectForm = New WINBase.frmSelectData(sfrmx, sfrmy, Mid(sender.name, 4))
        selectForm.SetParentForm = Me

        Select Case sender.name
            Case "cboSupplierName"
                selectForm.OriDataID = ""
                ' The name is copied only on OK with a non-empty DataID; otherwise the text box
                ' stays unchanged.
                If selectForm.ShowDialog = DialogResult.OK AndAlso selectForm.DataID <> "" Then
                    txSupplierName.Text = selectForm.DataName
                    txSupplierName.Focus()
                End If
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        selectForm.Dispose()
    End Sub
#End Region

    Private Sub frmAP230Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim frmPrint As New ReportForm(Me)
        frmPrint.Show()
    End Sub
End Class
