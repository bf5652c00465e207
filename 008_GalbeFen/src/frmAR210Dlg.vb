' Collects a report's date range, number range and customer short name, and opens the report form.
' Each drop-down button opens a WINBase.frmSelectData picker placed just under it, and copies the
' chosen value into the matching text box. The date pickers write their dates into the date text
' boxes. When the base class raises PrintOK_Click, a ReportForm is built with this dialog and
' shown.
#Region " Imports "
#End Region

Public Class frmAR210Dlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "
    ''' <summary>
    ''' 起始日期
    ''' </summary>
    Public ReadOnly Property BegDate() As String
        Get
            ' These read-only properties return the text boxes' raw Text, untrimmed and unchecked.
            Return txBegDate.Text
        End Get
    End Property

    ''' <summary>
    ''' 終止日期
    ''' </summary>
    Public ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property

    ''' <summary>
    ''' 起始號碼
    ''' </summary>
    Public ReadOnly Property BegID() As String
        Get
            Return txBegID.Text
        End Get
    End Property

    ''' <summary>
    ''' 終止號碼
    ''' </summary>
    Public ReadOnly Property EndID() As String
        Get
            Return txEndID.Text
        End Get
    End Property

    ''' <summary>
    ''' 客戶簡稱
    ''' </summary>
    Public ReadOnly Property CustomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property

    ''' <summary>
    ''' 顯示下拉挖空選取表單
    ''' </summary>
    ''' <param name="sender">Control</param>
    Private Sub cboBegRecCheckNo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegReceiveID.MouseDown, cboEndReceiveID.MouseDown, cboCustomerName.MouseDown
        ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' 顯示下拉挖空選取表單
    ''' </summary>
    ''' <param name="sender">Control</param>
    Private Sub ShowSelectForm(ByVal sender As Object)
        ' X always uses txCustomerName's column, whichever button was pressed, while Y uses the
        ' sender's bottom edge. Example: form at Y=50, group at Y=20, button at Y=40 with height
        ' 22 gives 23+50+20+40+22 = 155.
        Dim intX As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txCustomerName.Location.X
        Dim intY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 4 drops the "cbo" prefix, so "cboCustomerName" passes "CustomerName".
        Dim fSelData As New WINBase.frmSelectData(intX, intY, Mid(sender.name, 4))
        fSelData.SetParentForm = Me
        Select Case sender.name
            Case "cboCustomerName"
                ' The customer lookup starts blank, while both ID lookups start from the box's
                ' current trimmed text.
                fSelData.OriDataID = ""
                If fSelData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' A box changes only on OK with a non-empty DataID. The customer box receives
                    ' DataName, not the ID.
                    If fSelData.DataID <> "" Then
                        txCustomerName.Text = fSelData.DataName
                        txCustomerName.Focus()
                    End If
                End If
            Case "cboBegReceiveID"
                fSelData.OriDataID = txBegID.Text.Trim
                If fSelData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If fSelData.DataID <> "" Then
                        txBegID.Text = fSelData.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndReceiveID"
                fSelData.OriDataID = txEndID.Text.Trim
                If fSelData.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If fSelData.DataID <> "" Then
                        txEndID.Text = fSelData.DataID
                        txEndID.Focus()
                    End If
                End If
        End Select
        ' The picker is disposed after every branch, whether or not the user confirmed.
        fSelData.Dispose()
    End Sub

    ''' <summary>
    ''' DatetimePicker值改變，給予文字日期
    ''' </summary>
    ''' <param name="sender">Control</param>
    ''' <param name="e">EventArgs</param>
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged, dtEndDate.ValueChanged
        Select Case CType(sender, DateTimePicker).Name
            Case "dtBegDate"
                ' Formats the picker's Text string with the "Short Date" named format, then moves
                ' focus to the text box.
                txBegDate.Text = Format(dtBegDate.Text, "Short Date")
                txBegDate.Focus()
            Case "dtEndDate"
                txEndDate.Text = Format(dtEndDate.Text, "Short Date")
                txEndDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' 顯示報表
    ''' </summary>
    ''' <param name="sender">Control</param>
    ''' <param name="e">EventArgs</param>
    Private Sub frmAR210Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' The dialog passes itself to the report form, which is shown modeless, so this dialog
        ' stays open.
        Dim rptForm As New ReportForm(Me)
        rptForm.Show()
    End Sub

#End Region

End Class
