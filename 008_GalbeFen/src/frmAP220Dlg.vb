' Print-options dialog that collects a date range, a supplier name and an unpaid-only flag,
' exposing them as read-only properties. Date pickers copy their values into text boxes as short
' dates. Clicking the supplier combo opens a selection form and copies the chosen name into the
' text box. On the base print event, a report form receives this dialog so it can read those
' properties. Option Strict Off is needed for the late-bound use of sender in ShowSelectForm.
Option Strict Off
Option Explicit On 
Imports WINBase

Public Class frmAP220Dlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()

        '    This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Public ReadOnly Property BegDate() As Object
        Get
            ' Returns the text as typed, with no parsing or validation as a date.
            BegDate = txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As Object
        Get
            EndDate = txEndDate.Text
        End Get
    End Property

    Public ReadOnly Property SupplierName() As Object
        Get
            SupplierName = txSupplierName.Text
        End Get
    End Property

    Public ReadOnly Property UnPaid() As Boolean
        Get
            UnPaid = chkBox.Checked
        End Get
    End Property

    Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierName.MouseDown
        Call ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim fmSelect As frmSelectData
        Dim iX As Integer
        Dim iY As Integer
        Dim sFromType As String

        ' Sums the form, group box and control offsets so the popup opens under the combo, aligned
        ' on X with the supplier text box.
        iX = Me.Location.X + 3 + Me.GroupBox1.Location.X + txSupplierName.Location.X
        iY = Me.Location.Y + 23 + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 drops the first three characters, so "cboSupplierName" passes
        ' "SupplierName".
        fmSelect = New frmSelectData(iX, iY, Microsoft.VisualBasic.Mid(sender.name, 4))
        fmSelect.SetParentForm = Me
        sFromType = sender.name
        ' Any other sender gets the form created and disposed without it being shown.
        If sFromType = "cboSupplierName" Then
            fmSelect.OriDataID = ""
            If fmSelect.ShowDialog = DialogResult.OK Then
                ' An empty DataID counts as no selection and leaves the text box unchanged.
                If fmSelect.DataID <> "" Then
                    txSupplierName.Text = fmSelect.DataName
                    txSupplierName.Focus()
                End If
            End If
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        fmSelect.Dispose()

    End Sub

    Private Sub frmAP220Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim fmPrint As New ReportForm(Me)
        fmPrint.Show()
    End Sub

    Private Sub cboSupplierName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplierName.SelectedIndexChanged

    End Sub
End Class
