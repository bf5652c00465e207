''' <summary>
''' A print dialog that collects a date range and a supplier name and exposes them as read-only
''' properties. Changing either date picker writes its value into the matching text box. Clicking
''' the supplier combo opens a modal selection form below it, and the name chosen there fills the
''' supplier text box. When the base class raises its print-OK event, a report form is created with
''' this dialog and shown non-modally.
''' </summary>
Public Class frmAP280Dlg
    Inherits WINBase.PrintFormBase

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " Property "
    ''' <summary>
    ''' The properties have no declared type, so they return Object holding the text box strings.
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

    Public ReadOnly Property SupplierName()
        Get
            Return txSupplierName.Text
        End Get
    End Property

#End Region

#Region " Event "
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub
    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierName.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim quX, quY As Integer
        Dim chfrmSelectData As WINBase.frmSelectData
        Dim name As String

        ' Screen coordinates are the sum of the form, group box and control offsets, so the popup
        ' opens just under the clicked control.
        quX = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
        quY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 drops the three-letter prefix, so "cboSupplierName" becomes
        ' "SupplierName".
        chfrmSelectData = New WINBase.frmSelectData(quX, quY, Mid(sender.name, 4))
        chfrmSelectData.SetParentForm = Me
        name = sender.name
        Select Case name
            Case "cboSupplierName"
                chfrmSelectData.OriDataID = ""
                '已改為modal dialog
                If chfrmSelectData.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The supplier text is changed only when the user confirms and a non-empty ID
                    ' comes back.
                    If chfrmSelectData.DataID <> "" Then
                        txSupplierName.Text = chfrmSelectData.DataName
                        txSupplierName.Focus()
                    End If
                End If
        End Select
        ' The selection form is created anew on each click and disposed here.
        chfrmSelectData.Dispose()
    End Sub
#End Region

    Private Sub frmAP280Dlg_PrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim chfrmShow As ReportForm
        chfrmShow = New ReportForm(Me)
        chfrmShow.Show()

    End Sub
End Class
