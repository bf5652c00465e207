Imports WINBase

''' <summary>
''' PR210 進貨簿: the purchase counterpart of frmDL210Dlg. ReportForm reads the six properties by
''' this class name and builds "PurchaseBook".
''' </summary>
Public Class frmPBDlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Property "
    Public ReadOnly Property BegDate() As String
        Get
            Return txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property

    ''' <summary>
    ''' The purchase number range is taken as typed; the lookup buttons can also fill it.
    ''' </summary>
    Public ReadOnly Property BegPurchaseID() As String
        Get
            Return txBegPurchaseID.Text
        End Get
    End Property

    Public ReadOnly Property EndPurchaseID() As String
        Get
            Return txEndPurchaseID.Text
        End Get
    End Property

    ''' <summary>
    ''' This is the supplier's name rather than its ID, because ShowSelectForm stores DataName here.
    ''' </summary>
    Public ReadOnly Property SupplierName() As String
        Get
            Return txSupplierName.Text
        End Get
    End Property

    ''' <summary>
    ''' For example, the first list entry (index 0) becomes "1".
    ''' </summary>
    Public ReadOnly Property PurchaseProperty() As String
        Get
            ' 進貨 gives "1", 進貨退出 "2", no selection "" (all).
            If txPurchaseProperty.SelectedIndex < 0 Then Return ""
            Return CStr(txPurchaseProperty.SelectedIndex + 1)
        End Get
    End Property
#End Region

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' All three lookups share the supplier text box's X, and Y follows whichever button was
        ' clicked.
        Dim x As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
        Dim y As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from 4 drops "cbo": the lookup kinds are SupplierName, BegPurchaseID, EndPurchaseID.
        Dim Lsf As New frmSelectData(x, y, Mid(sender.name, 4))
        Lsf.SetParentForm = Me
        ' The handler branches on the control name; a name not listed here opens no dialog and
        ' just disposes the lookup.
        Select Case CStr(sender.name)
            Case "cboSupplierName"
                ' The supplier lookup always starts with no preselection, while the ID ranges pass
                ' their current text.
                Lsf.OriDataID = ""
                ' A non-empty DataID is required even though only DataName is used.
                If Lsf.ShowDialog() = DialogResult.OK AndAlso Lsf.DataID <> "" Then
                    ' The supplier filter takes the name, not the ID.
                    txSupplierName.Text = Lsf.DataName
                    txSupplierName.Focus()
                End If
            Case "cboBegPurchaseID"
                Lsf.OriDataID = txBegPurchaseID.Text.Trim
                If Lsf.ShowDialog() = DialogResult.OK AndAlso Lsf.DataID <> "" Then
                    txBegPurchaseID.Text = Lsf.DataID
                    txBegPurchaseID.Focus()
                End If
            Case "cboEndPurchaseID"
                Lsf.OriDataID = txEndPurchaseID.Text.Trim
                If Lsf.ShowDialog() = DialogResult.OK AndAlso Lsf.DataID <> "" Then
                    txEndPurchaseID.Text = Lsf.DataID
                    txEndPurchaseID.Focus()
                End If
        End Select
        ' The modal lookup is not disposed when it closes, so it is disposed here.
        Lsf.Dispose()
    End Sub

    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles cboSupplierName.MouseDown, cboBegPurchaseID.MouseDown, cboEndPurchaseID.MouseDown
        ' One handler serves all three buttons, and ShowSelectForm decides which text box gets the
        ' result.
        ShowSelectForm(sender)
    End Sub

    Private Sub frmPBDlg_PrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' frmPR250Dlg inherits this handler, so it opens ReportForm the same way, passing itself.
        Dim lsf As New ReportForm(Me)
        lsf.Show()
    End Sub

End Class
