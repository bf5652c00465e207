''' <summary>
''' A print dialog that collects a date range and a begin/end purchase ID range, then opens a report
''' preview. Each date picker copies its value into a matching text box. Clicking either ID combo
''' opens a selection popup under that combo and writes the chosen ID into the matching text box.
''' Read-only properties return the text boxes' contents, and the print handler passes the dialog
''' itself to ReportForm.
''' </summary>
Public Class frmAD210Dlg
Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

  Public Sub New()
    MyBase.New()

    '此為 Windows Form 設計工具所需的呼叫。
    InitializeComponent()

    '在 InitializeComponent() 呼叫之後加入任何初始設定
  End Sub

#End Region

  Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
    ' BegDate reads this text box, not the picker, so the picker only supplies its value.
    txBegDate.Text = Format(dtBegDate.Text, "Short Date")
  End Sub

  Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
    txEndDate.Text = Format(dtEndDate.Text, "Short Date")
  End Sub

#Region "Property"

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

  Public ReadOnly Property BegPurchaseID() As String
    Get
      Return Me.txBegPurchaseID.Text
    End Get
  End Property

  Public ReadOnly Property EndPurchaseID() As String
    Get
      Return Me.txEndPurchaseID.Text
    End Get
  End Property

#End Region

#Region "Select Form"
  ''' <summary>
  ''' One handler serves both combos; ShowSelectForm tells them apart by control name.
  ''' </summary>
  Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboEndPurchaseAdjustID.MouseDown, cboBegPurchaseAdjustID.MouseDown
    Call ShowSelectForm(sender)
  End Sub

  Private Sub ShowSelectForm(ByVal sender As Object)
    Dim frmS As WINBase.frmSelectData
    Dim intX, intY As Integer
    Dim strFormName As String
    ' X follows the begin ID text box's column for both combos. Y lands just below whichever combo
    ' was clicked, adding form and group box offsets.
    intX = 3 + Me.Location.X + GroupBox1.Location.X + Me.txBegPurchaseID.Location.X
    intY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
    ' Mid from position 4 drops the "cbo" prefix, so the selector receives "BegPurchaseAdjustID"
    ' or "EndPurchaseAdjustID".
    frmS = New WINBase.frmSelectData(intX, intY, Mid(sender.name, 4))
    frmS.SetParentForm = Me
    strFormName = sender.name
    If strFormName = "cboBegPurchaseAdjustID" Then
      frmS.OriDataID = Me.txBegPurchaseID.Text
      If frmS.ShowDialog() = DialogResult.OK Then
        ' An empty selection leaves the current ID unchanged.
        If frmS.DataID <> "" Then
          Me.txBegPurchaseID.Text = frmS.DataID
          Me.txBegPurchaseID.Focus()
        End If
      End If
    Else
      If strFormName = "cboEndPurchaseAdjustID" Then
        frmS.OriDataID = Me.txEndPurchaseID.Text.Trim
        If frmS.ShowDialog() = DialogResult.OK Then
          If frmS.DataID <> "" Then
            Me.txEndPurchaseID.Text = frmS.DataID
            Me.txEndPurchaseID.Focus()
          End If
        End If
      End If
    End If
    ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
    frmS.Dispose()
  End Sub
#End Region

#Region "Print"
  Private Sub frmAD210Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
    Dim frmPreview As New ReportForm(Me)
    ' Show is modeless, so this dialog stays open while the preview is displayed.
    frmPreview.Show()
  End Sub

#End Region

End Class
