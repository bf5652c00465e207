' Collects the options for printing a stock-count sheet: an end date and a begin/end product ID
' range. Each product box is filled from a selection popup opened by clicking its combo box. On
' print confirmation, an adjustment number is created from the end date, a master record and then
' the detail data for the chosen range are inserted, and only after both succeed is the report
' form shown with this dialog as its argument.
Imports WINBase
Imports SBPIDAL
Imports SBPDAL

Public Class frmAD100Dlg

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        ' Keeps the text box, which EndDate reads, in step with the date picker, formatted as a
        ' short date.
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub
    Public ReadOnly Property EndDate() As String
        Get
            EndDate = txEndDate.Text
        End Get
    End Property
    Public ReadOnly Property BegID() As String
        Get
            BegID = txBegProductID.Text
        End Get
    End Property
    Public ReadOnly Property EndID() As String
        Get
            EndID = txEndProductID.Text
        End Get
    End Property
    ''' <summary>
    ''' Both combo boxes share this handler; ShowSelectForm tells them apart by control name.
    ''' </summary>
    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboEndProductID.MouseDown, cboBegProductID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim intXAxis, intYAxis As Integer
        Dim fm As frmSelectData
        Dim strName As String

        ' X always lines up with the begin-ID box, so both popups open at the same column; Y drops
        ' the popup just below whichever combo was clicked.
        intXAxis = 3 + MyBase.Location.X + Me.GroupBox1.Location.X + txBegProductID.Location.X
        intYAxis = 23 + MyBase.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height

        fm = New frmSelectData(intXAxis, intYAxis, "ProductID_QTY")

        fm.SetParentForm = Me
        strName = sender.name
        If strName = "cboBegProductID" Then
            fm.OriDataID = txBegProductID.Text
            If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' An OK with an empty selection leaves the current ID unchanged.
                If fm.DataID <> "" Then
                    txBegProductID.Text = fm.DataID
                    txBegProductID.Focus()
                End If
            End If
        ElseIf strName = "cboEndProductID" Then
            ' Unlike the begin ID, the end ID is trimmed before being passed as the current value.
            fm.OriDataID = txEndProductID.Text.Trim
            If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If fm.DataID <> "" Then
                    txEndProductID.Text = fm.DataID
                    txEndProductID.Focus()
                End If
            End If
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        fm.Dispose()
    End Sub
    Private Sub frmAD100Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim strAdjustNo As String
        ' No is the default button, and answering No returns before anything is written.
        If MessageBox.Show("列印盤點表的同時，會產生一張盤點表至【盤點處理作業】裡；是否確定要產生盤點表？", _
                      "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim fm As ReportFormCS
        Dim oa As New MidaTo.AdjustOrder
        strAdjustNo = oa.AddAdjustNo(txEndDate.Text)
        ' The range and date are set on the order object only after the master insert succeeds and
        ' before the detail insert runs.
        If oa.InsertAdjustMaster(strAdjustNo, Me.EndDate) Then
            With oa
                .BegProductID = Me.BegID
                .EndProductID = Me.EndID
                .EndDate = Me.EndDate
            End With
            If oa.InsertAdjustData(strAdjustNo) Then
                fm = New ReportFormCS(Me)
                fm.Show()
            Else
                MessageBox.Show("匯入盤點表資料失敗!" + vbCrLf + "可能這些商品沒有進銷貨的資料!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("匯入盤點表資料失敗!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub frmAD100Dlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults the end date to today.
        txEndDate.Text = Today.Date
    End Sub

    Private Sub txEndDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txEndDate.Validating
        ' Text that is not a date is replaced by today's short date when leaving the box; the
        ' event is never cancelled, so focus can always move on.
        txEndDate.Text = IIf(IsDate(txEndDate.Text), txEndDate.Text, Format(Today.Date, "short date")).ToString
    End Sub

    Private Sub cboBegProductID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBegProductID.SelectedIndexChanged

    End Sub
End Class
