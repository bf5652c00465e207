''' <summary>
''' Collects the filters for a purchase report: date ranges, a purchase-order number range, a
''' supplier, an order type, and invoice number and date ranges. Each filter is a read-only string
''' property read from the form's text boxes or list. Date pickers copy their chosen value into the
''' matching text boxes, so a typed or picked date ends up in the same place. Clicking one of three
''' combo boxes opens a WINBase.frmSelectData pop-up beneath it, and the choice is written back into
''' the related text box. When the base print form raises PrintOK_Click, a ReportForm built with
''' this form is shown modally and then disposed.
''' </summary>
Public Class frmPRDlg
    Inherits WINBase.PrintFormBase


    Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' The properties read the text box, not the picker, so this handler fills it on every
        ' change; the other three date handlers work the same way.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub dtBegInvDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegInvDate.ValueChanged
        txBegInvDate.Text = Format(dtBegInvDate.Text, "Short Date")
    End Sub

    Private Sub dtEndInvDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndInvDate.ValueChanged
        txEndInvDate.Text = Format(dtEndInvDate.Text, "Short Date")
    End Sub
    '-------------------------------------------------------------------
    '開始日期
    ReadOnly Property BegDate() As String
        Get
            BegDate = txBegDate.Text
        End Get
    End Property


    '截止日期
    ReadOnly Property EndDate() As String
        Get
            EndDate = txEndDate.Text
        End Get
    End Property
    ''---------------------------------------------------------------------------------
    '開始訂單號
    ReadOnly Property BegPurchaseID() As String
        Get
            BegPurchaseID = txBegPurchaseID.Text
        End Get
    End Property


    '截止訂單號
    ReadOnly Property EndPurchaseID() As String
        Get
            EndPurchaseID = txEndPurchaseID.Text
        End Get
    End Property
    '-------------------------------------------------------------------------------------
    '供應商
    ReadOnly Property SupplierName() As String
        Get
            SupplierName = txSupplierName.Text
        End Get
    End Property
    '-----------------------------------------------------------------------------------
    '單別
    ReadOnly Property PurchaseProperty() As String
        Get
            ' Gives "" when nothing is selected; otherwise the 1-based position as text. For
            ' example, the first item (index 0) yields "1".
            If txPurchaseProperty.SelectedIndex < 0 Then
                PurchaseProperty = ""
            Else
                PurchaseProperty = txPurchaseProperty.SelectedIndex + 1
            End If
        End Get
    End Property
    '-------------------------------------------------------------------------------------
    '開始發票號碼
    ReadOnly Property BegInv() As String
        Get
            BegInv = txBegInv.Text
        End Get
    End Property


    '截止發票號碼
    ReadOnly Property EndInv() As String
        Get
            EndInv = txEndInv.Text
        End Get
    End Property


    '開始發票日期
    ReadOnly Property BegInvDate() As String
        Get
            BegInvDate = txBegInvDate.Text
        End Get
    End Property


    '截止發票日期
    ReadOnly Property EndInvDate() As String
        Get
            EndInvDate = txEndInvDate.Text
        End Get
    End Property
    ''' <summary>
    ''' One handler serves all three combo boxes; sender tells ShowSelectForm which one was clicked.
    ''' </summary>
    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegPurchaseID.MouseDown, cboEndPurchaseID.MouseDown, cboSupplierName.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim tmpLeft As Integer
        Dim tmpTop As Integer
        Dim SelectID As WINBase.frmSelectData
        Dim SelectProject As String
        ' The pop-up's left edge lines up with txSupplierName whichever combo was clicked, and its
        ' top sits just below the clicked control. Both are offset by the form and GroupBox1
        ' positions. Because sender is Object, Location, Height and name are resolved late-bound.
        tmpLeft = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
        tmpTop = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 drops the first three characters of the control name, so
        ' "cboSupplierName" passes "SupplierName".
        SelectID = New WINBase.frmSelectData(tmpLeft, tmpTop, Mid(sender.name, 4))
        SelectID.SetParentForm = Me
        SelectProject = sender.name
        Select Case SelectProject
            Case "cboSupplierName"
                ' For the supplier no previous value is passed in, and the chosen name rather than
                ' the ID is written back.
                SelectID.OriDataID = ""
                If SelectID.ShowDialog = DialogResult.OK Then
                    ' The text box changes only on OK with a non-empty DataID, so cancelling keeps
                    ' the current value.
                    If SelectID.DataID <> "" Then
                        txSupplierName.Text = SelectID.DataName
                        txSupplierName.Focus()
                    End If
                End If
            Case "cboBegPurchaseID"
                SelectID.OriDataID = txBegPurchaseID.Text
                If SelectID.ShowDialog = DialogResult.OK Then
                    If SelectID.DataID <> "" Then
                        txBegPurchaseID.Text = SelectID.DataID
                        txBegPurchaseID.Focus()
                    End If
                End If
            Case "cboEndPurchaseID"
                ' Unlike the begin field, the end value is trimmed before it is handed to the
                ' pop-up.
                SelectID.OriDataID = txEndPurchaseID.Text.Trim
                If SelectID.ShowDialog = DialogResult.OK Then
                    If SelectID.DataID <> "" Then
                        txEndPurchaseID.Text = SelectID.DataID
                        txEndPurchaseID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after every branch.
        SelectID.Dispose()
    End Sub

    Private Sub frmPRDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' The report form receives this dialog itself and is disposed once its modal display ends.
        Dim rptform As New ReportForm(Me)
        rptform.ShowDialog(Me)
        rptform.Dispose()
    End Sub
End Class
