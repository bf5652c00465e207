' Holds the parameters for a report: the start and end dates, a customer name and a checkbox flag,
' all exposed as read-only properties that return the controls' current values. Each date picker
' copies its value into a text box. Pressing the mouse on the customer combo opens a selection
' popup whose chosen name fills the text box. When the base form raises PrintOK_Click, the dialog
' passes itself to a new ReportForm.
Imports WINBase
Public Class frmAR230Dlg
    Inherits PrintFormBase

#Region " 程式碼"
#Region "屬性"
    Public ReadOnly Property BegDate() As String
        Get
            Return Me.txBegDate.Text
        End Get
    End Property
    Public ReadOnly Property EndDate() As String
        Get
            Return Me.txEndDate.Text
        End Get
    End Property
    Public ReadOnly Property CustomerName() As String
        Get
            Return Me.txCustomerName.Text
        End Get
    End Property
    Public ReadOnly Property ZeroPrint() As Boolean
        Get
            Return Me.chkBox.Checked
        End Get
    End Property
#End Region
#Region "控制項"
    ''' <summary>
    ''' Both pickers share this handler, and the branch is picked by control Name, so renaming a
    ''' picker would silently skip its update.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged, dtEndDate.ValueChanged
        Dim dtPicker As DateTimePicker = CType(sender, DateTimePicker)
        Select Case dtPicker.Name
            Case "dtBegDate"
                Me.txBegDate.Text = Format(Me.dtBegDate.Text, "Short Date")
                Me.txBegDate.Focus()
            Case "dtEndDate"
                Me.txEndDate.Text = Format(Me.dtEndDate.Text, "Short Date")
                Me.txEndDate.Focus()
        End Select

    End Sub
    Private Sub cboCustomerName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerName.MouseDown
        Call ShowSelectForm(sender)
    End Sub
#End Region
#Region "自定義函數"
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim showSelect As frmSelectData
        Dim px, py As Integer
        Dim dataCaption, dataID As String
        ' The popup is placed below the combo by adding the form, group box and control offsets,
        ' and the combo's height for the Y position.
        px = 3 + Me.Location.X + Me.GroupBox1.Location.X + Me.txCustomerName.Location.X
        py = 23 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        dataCaption = CType(sender, Control).name
        ' Mid drops the first three characters, so "cboCustomerName" becomes the caption
        ' "CustomerName".
        dataCaption = Mid(dataCaption, 4)
        showSelect = New frmSelectData(px, py, dataCaption)
        showSelect.SetParentForm = Me
        dataID = CType(sender, Control).name
        Select Case dataID
            Case "cboCustomerName"
                showSelect.OriDataID = txCustomerName.Text
                If showSelect.ShowDialog() = DialogResult.OK Then
                    ' An empty DataID means nothing was picked, so the text box is left unchanged.
                    If showSelect.DataID <> "" Then
                        txCustomerName.Text = showSelect.DataName
                        txCustomerName.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        showSelect.Dispose()
    End Sub
#End Region

    Private Sub frmAR230Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PrintOK_Click
        Dim x As New ReportForm(Me)
        x.Show()
    End Sub
#End Region
End Class
