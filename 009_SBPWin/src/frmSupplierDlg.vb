' Print dialog for a supplier report that gathers filter criteria and exposes them through
' read-only properties that return the text boxes' contents. The date pickers write formatted
' dates into the purchase-date boxes. A mouse-down on one of the three combo boxes opens a
' selection popup below that control and copies the choice back into a text box. Confirming the
' print opens a report form that receives this dialog.
Imports SBPDAL
Imports WINBase

Public Class frmSupplierDlg
    Inherits PrintFormBase

#Region " Property "

    ''' <summary>
    ''' Each property returns the text exactly as typed, without trimming, so blank or padded values
    ''' reach callers unchanged.
    ''' </summary>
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

    Friend ReadOnly Property SupplierAttribName() As String
        Get
            Return txSupplierAttribName.Text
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

    Friend ReadOnly Property CompanyAddress() As String
        Get
            Return txCompanyAddress.Text
        End Get
    End Property

    Friend ReadOnly Property BegPurDate() As String
        Get
            Return txBegPurDate.Text
        End Get
    End Property

    Friend ReadOnly Property EndPurDate() As String
        Get
            Return txEndPurDate.Text
        End Get
    End Property

#End Region

#Region " Function "

#Region " Event "

    ''' <summary>
    ''' Both pickers share this handler. The sender's Name chooses the target box, so renaming
    ''' either picker silently stops its text box from updating.
    ''' </summary>
    Private Sub dtBegPurDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegPurDate.ValueChanged, dtEndPurDate.ValueChanged

        Dim dateString As String
        Dim utility As New SBPDAL.Utility
        dateString = utility.FormatDateString(sender.text)
        Select Case CType(sender, System.Windows.Forms.DateTimePicker).Name
            Case "dtBegPurDate"
                txBegPurDate.Text = dateString
            Case "dtEndPurDate"
                txEndPurDate.Text = dateString
        End Select

    End Sub

    Private Sub cboBegSupplierID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegSupplierID.MouseDown, cboEndSupplierID.MouseDown, cboSupplierName.MouseDown

        ShowSelectForm(sender)

    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)

        Dim x As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        ' The popup opens just below the clicked control. For example, with the form at Y=50,
        ' GroupBox1 at Y=20, and the sender at Y=30 with height 20, y = 23+50+20+30+20 = 143. The
        ' x value always uses txBegID's column.
        Dim y As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid drops the three-letter prefix, so "cboBegSupplierID" passes "BegSupplierID" to the
        ' popup.
        Dim selectDataForm As New frmSelectData(x, y, Mid(sender.name, 4))
        selectDataForm.SetParentForm = Me

        Select Case sender.name

            Case "cboSupplierName"

                ' This case seeds the popup with untrimmed text. It tests DataID but copies
                ' DataName.
                selectDataForm.OriDataID = txSupplierAttribName.Text
                If selectDataForm.ShowDialog = DialogResult.OK Then
                    If selectDataForm.DataID <> "" Then
                        txSupplierAttribName.Text = selectDataForm.DataName
                        txSupplierAttribName.Focus()
                    End If
                End If

            Case "cboBegSupplierID"

                ' The ID cases trim the current value before seeding and copy back DataID.
                selectDataForm.OriDataID = txBegID.Text.Trim
                If selectDataForm.ShowDialog = DialogResult.OK Then
                    If selectDataForm.DataID <> "" Then
                        txBegID.Text = selectDataForm.DataID
                        txBegID.Focus()
                    End If
                End If

            Case "cboEndSupplierID"

                selectDataForm.OriDataID = txEndID.Text.Trim
                If selectDataForm.ShowDialog = DialogResult.OK Then
                    If selectDataForm.DataID <> "" Then
                        txEndID.Text = selectDataForm.DataID
                        txEndID.Focus()
                    End If
                End If

        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here,
        ' including when no case matched.
        selectDataForm.Dispose()

    End Sub

    Private Sub frmSupplierDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' The report form receives this dialog and is disposed after its modal session ends.
        Dim reportForm As New ReportForm(Me)
        reportForm.ShowDialog(Me)
        reportForm.Dispose()
    End Sub

#End Region

#End Region

End Class
