' Collects the filters for a report (a date range, a payment ID range and a supplier name) and
' exposes them as read-only properties that return the text boxes' text as typed. The date pickers
' and three lookup combos only fill those text boxes. The lookup popup returns the chosen value,
' and the print event hands this dialog to ReportForm.
Imports WINBase

Public Class frmAP210Dlg
    Inherits PrintFormBase


    ''' <summary>
    ''' Each filter property returns the text box content untrimmed and unvalidated, so an empty box
    ''' yields an empty string.
    ''' </summary>
    Public ReadOnly Property BegDate()
        Get
            Return txBegDate.Text
        End Get

    End Property

    Public ReadOnly Property EndDate()
        Get
            Return txEndDate.Text
        End Get
    End Property
    Public ReadOnly Property BegID()
        Get
            Return txBegID.Text
        End Get
    End Property

    Public ReadOnly Property EndID()
        Get
            Return txEndID.Text
        End Get
    End Property

    Public ReadOnly Property SupplierName()
        Get
            Return txSupplierName.Text
        End Get
    End Property

    Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' Copies each pick into the text box that the property reads.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub


    ''' <summary>
    ''' Mouse-down on any of the three combos opens the lookup instead of a dropdown list.
    ''' </summary>
    Private Sub cboBegPaymentID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegPaymentID.MouseDown, cboEndPaymentID.MouseDown, cboSupplierName.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' X is aligned to the supplier text box column whichever combo was clicked; Y adds the
        ' sender's top and height so the popup opens below it.
        Dim xpoint As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
        Dim ypoint As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        
        ' Mid drops the first three characters of the name, so "cboBegPaymentID" gives
        ' "BegPaymentID".
        Dim selectForm As New frmSelectData(xpoint, ypoint, Mid(sender.name, 4))
        selectForm.SetParentForm = Me
        Select Case sender.name
            Case "cboSupplierName"
                ' Supplier lookup starts with no preselected ID and fills in the chosen name
                ' rather than the ID.
                selectForm.OriDataID = ""
                '送出查詢
                If selectForm.ShowDialog() = DialogResult.OK Then
                    If selectForm.DataID <> "" Then
                        txSupplierName.Text = selectForm.DataName
                        txSupplierName.Focus()
                    End If
                End If
            Case "cboBegPaymentID"
                selectForm.OriDataID = txBegID.Text.Trim
                '送出查詢
                If selectForm.ShowDialog() = DialogResult.OK Then
                    If selectForm.DataID <> "" Then
                        txBegID.Text = selectForm.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndPaymentID"
                selectForm.OriDataID = txEndID.Text.Trim
                '送出查詢
                If selectForm.ShowDialog() = DialogResult.OK Then
                    If selectForm.DataID <> "" Then
                        txEndID.Text = selectForm.DataID
                        txEndID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        selectForm.Dispose()
    End Sub


    Private Sub frmAP210Dlg_PrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click

        ' Passes this dialog so the report can read the filter properties.
        Dim reportform As New ReportForm(Me)
        reportform.Show()

    End Sub
End Class
