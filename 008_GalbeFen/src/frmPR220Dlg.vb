''' <summary>
''' Collects report criteria (a date range, supplier name, purchase property, product ID range and
''' report type) and exposes them as read-only properties. Date pickers copy their value into the
''' matching text boxes. Clicking the supplier or product combo boxes opens a selection form, and
''' its choice fills the matching text box. On print confirmation, a ReportForm is built with this
''' dialog and shown.
''' </summary>
Public Class frmPR220Dlg

#Region " Windows Form 設計工具產生的程式碼 "

	Public Sub New()
		MyBase.New()

		InitializeComponent()
	End Sub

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

	Public ReadOnly Property SupplierName() As String
		Get
			Return txSupplierName.Text
		End Get
	End Property

	Public ReadOnly Property PurchaseProperty() As String
		Get
			If txPurchaseProperty.SelectedIndex < 0 Then
				Return ""
			Else
				' Turns the zero-based index into a one-based code: the first item gives "1", and
				' no selection gives "".
				Return CStr(txPurchaseProperty.SelectedIndex + 1)
			End If
		End Get
	End Property

	Public ReadOnly Property BegProductID()
		Get
			Return txBegProductID.Text
		End Get
	End Property

	Public ReadOnly Property EndProductID()
		Get
			Return txEndProductID.Text
		End Get
	End Property

	Public ReadOnly Property ReportType()
		Get
			Return cboReportType.SelectedIndex()
		End Get
	End Property

	Private Sub dtEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
		txEndDate.Text = Format(dtEndDate.Text, "Short Date")
	End Sub

	Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
		txBegDate.Text = Format(dtBegDate.Text, "Short Date")
	End Sub

	Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierName.MouseDown, cboBegProductID.MouseDown, cboEndProductID.MouseDown
		ShowSelectForm(sender)
	End Sub

	Private Sub ShowSelectForm(ByVal sender As Object)

		Dim iLeft As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
		' The left edge always lines up with the supplier text box, while the top sits just below
		' whichever combo was clicked; 3 and 23 are fixed pixel offsets.
		Dim iTop As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

		' Mid from position 4 drops the "cbo" prefix, so cboBegProductID passes BegProductID.
		Dim FormSelect As New WINBase.frmSelectData(iLeft, iTop, Mid(sender.name, 4))

		FormSelect.SetParentForm = Me

		Select Case sender.name
			Case "cboSupplierName"
				' Unlike the product pickers, the supplier picker starts with no preselected ID
				' and returns DataName, not DataID.
				FormSelect.OriDataID = ""

				If FormSelect.ShowDialog() = DialogResult.OK Then
					' An empty DataID leaves the text box unchanged, even when the user picks OK.
					If FormSelect.DataID <> "" Then
						txSupplierName.Text = FormSelect.DataName
						txSupplierName.Focus()
					End If
				End If

			Case "cboBegProductID"
				FormSelect.OriDataID = txBegProductID.Text

				If FormSelect.ShowDialog() = DialogResult.OK Then
					If FormSelect.DataID <> "" Then
						txBegProductID.Text = FormSelect.DataID
						txBegProductID.Focus()
					End If
				End If
			Case "cboEndProductID"
				FormSelect.OriDataID = txEndProductID.Text.Trim

				If FormSelect.ShowDialog() = DialogResult.OK Then
					If FormSelect.DataID <> "" Then
						txEndProductID.Text = FormSelect.DataID
						txEndProductID.Focus()
					End If
				End If
		End Select
		FormSelect.Dispose()
	End Sub

#End Region


	'========================================================================================
	Private Sub frmPR220Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
		Dim dlg As New ReportForm(Me)
		dlg.Show()
	End Sub

	Private Sub frmPR220Dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Picks the first report type so that ReportType returns 0 rather than -1.
		Me.cboReportType.SelectedIndex = 0
	End Sub

End Class
