' A customer maintenance form. RunLoadData builds the Customer dataset through objCustomer, binds
' every TextBox in GroupBox1 to it, and takes bmMaster as the shared current-row pointer. The two
' combo boxes browse the same rows, and ShowTextBox moves bmMaster when one of them is used. The
' Validating handlers compare typed values with the stored value of the current row, then check
' IDs and look up salesmen. They can also fill blank fields or copy data from an existing
' customer. RunLoadData must run before any edit mode, because the handlers read dsCustomer and
' bmMaster.
Imports MidaTo.Utility
Imports MidaTo.Customer
Imports MidaTo.dsCustomer
Imports SBPDAL.GetData
Imports SBPIDAL
Imports MidaTo
Imports WINBase
Imports jalroNexCheck

Partial Public Class frmCustomer

	Private objCustomer As New Customer()            '業務資料虛擬層
	Private objUti As New Utility()                 '共用函數
	Private objGetData As New GetData()             '業務資料檢查
	''' <summary>
	''' Nothing until RunLoadData runs. RunLoadData replaces it on every reload, including after a
	''' lookup.
	''' </summary>
	Private dsCustomer As DataSet               'Binding Source
	Private bmMaster As BindingManagerBase 'Master BindingManagerBase
	Private Sub frmCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'設定文字欄位自動化全選的功能
		SetTextBoxSelectionLength(CType(GroupBox1, Control))

	End Sub

	Private Sub txCustomerID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txCustomerID.Validating
		'取得最新的編號
		Dim strID As String

		' The Non, Query and Nothing modes never validate. Edit mode skips the check when neither
		' the dataset nor this box has changed.
		Select Case CurrActionMode
			Case FormActionMode.Non, FormActionMode.Query, FormActionMode.Nothing
				Exit Sub
			Case FormActionMode.Edit
				If dsCustomer.HasChanges = False AndAlso txCustomerID.Modified = False Then
					Exit Sub
				End If
		End Select

		' Only the compared copy is upper-cased and trimmed; the text box keeps what was typed.
		strID = UCase(txCustomerID.Text.Trim)
		If strID <> "" Then
			If CurrActionMode <> FormActionMode.Add Then
				Dim intRow As Integer
				Dim strOldID As String

				' In Edit mode, re-entering the row's own ID must not count as a duplicate. For
				' example, stored "c001" and typed " C001 " both become "C001", so the handler
				' exits.
				intRow = bmMaster.Position
				If Not TypeOf dsCustomer.Tables("Customer").Rows(intRow)("CustomerID") Is DBNull Then
					strOldID = UCase(dsCustomer.Tables("Customer").Rows(intRow)("CustomerID").ToString).Trim
				End If
				If strID = strOldID Then
					Exit Sub
				End If
			End If

			'檢查編號是否已存在資料庫中
			If Not objCustomer.CheckCustomerID(strID) Then
				' A False result from CheckCustomerID means the ID is already taken. Edit mode
				' rolls the row back with CancelCurrentEdit, Add mode clears the box, and e.Cancel
				' keeps focus here.
				ShowErrorMessage("客戶編號輸入重覆")
				If CurrActionMode <> FormActionMode.Add Then
					bmMaster.CancelCurrentEdit()
				Else
					txCustomerID.Text = ""
				End If
				e.Cancel = True
				Exit Sub
			End If
		Else
			' A blank ID is replaced by a generated one, so the invoice-number default below
			' copies that ID.
			CallAddCustomerID("")
		End If  'If strID <> "" Then

		'將發票號碼設為編號
		If txInvoiceNo.Text.Trim = "" Then
			' Runs only when the checks passed, so a blank invoice number takes the accepted
			' customer ID.
			txInvoiceNo.Text = txCustomerID.Text
		End If
	End Sub
	''' <summary>
	''' One handler serves five boxes and dispatches on the control Name, so renaming a control
	''' silently skips its branch.
	''' </summary>
	Private Sub txSalesManID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
		txInvoiceNo.Validating, txSalesManID.Validating, txCustomerAddress.Validating, _
		txCustomerAttribName.Validating, txRocID.Validating
		Dim Query, ChName As String
		Dim intRow As Integer
		Query = ""
		Dim strOldID As String = ""

		' Query is not trimmed or upper-cased. The stored values below are, so an entry that
		' differs only in case or spacing goes through the checks again.
		Query = CType(sender, TextBox).Text

		Select Case CurrActionMode
			Case FormActionMode.Non, FormActionMode.Query, FormActionMode.Nothing
				Exit Sub
		End Select

		intRow = bmMaster.Position
		Try
			'檢查編號是否已存在資料庫中
			Select Case CType(sender, TextBox).Name
				Case "txSalesManID"        '業務員
					If txSalesManID.Text <> "" Then
						If CurrActionMode <> FormActionMode.Add Then
							If Not TypeOf dsCustomer.Tables("Customer").Rows(intRow)("SalesManID") Is DBNull Then
								strOldID = UCase(dsCustomer.Tables("Customer").Rows(intRow)("SalesManID"))
							End If
							If Query = strOldID Then
								Exit Select
							End If
						End If
						' The ChineseName lookup doubles as an existence check: an empty result is
						' treated as an unknown salesman.
						ChName = objGetData.GetSalesManData(Query, "ChineseName")
						If ChName <> "" Then
							txSalesManID.Text = Query
							lblChineseName.Text = ChName
						Else
							ShowErrorMessage("無此業務員代號，請重新輸入！")
							txSalesManID.Text = ""
							e.Cancel = True
							Exit Select
						End If
					Else
						' Clearing the salesman also clears the bound name label.
						lblChineseName.Text = ""
					End If
				' Copies the attribute name only into a blank customer name and never overwrites
				' one.
				Case "txCustomerAttribName"
					If txCustomerName.Text = "" Then
						txCustomerName.Text = txCustomerAttribName.Text
					End If
				Case "txCustomerAddress"
					' Delivery and invoice addresses default to the customer address only while
					' they are blank.
					If txDeliveryAddress.Text.Trim = "" Then
						txDeliveryAddress.Text = txCustomerAddress.Text
					End If
					If txInvoiceAddress.Text.Trim = "" Then
						txInvoiceAddress.Text = txCustomerAddress.Text
					End If
				Case "txRocID"
					If CurrActionMode <> FormActionMode.Add Then
						If Not TypeOf dsCustomer.Tables("Customer").Rows(intRow)("RocID") Is DBNull Then
							strOldID = UCase(dsCustomer.Tables("Customer").Rows(intRow)("RocID").ToString).Trim
						End If
						If Query = strOldID Then
							Exit Select
						End If
					End If
					If Query = "" Then
						Exit Select
					End If

					'檢查身份證字號是否正確
					Dim chkUnifyNo As New checkIdentifyNo
					' A failed ID check only warns; e.Cancel is not set, so the user may keep the
					' value.
					If Not chkUnifyNo.IdentifyCheck(Query) Then
						ShowErrorMessage("身份證字號邏輯檢查錯誤！請確定該身份證字號是否正確，若正確，請勿理會本訊息！")
					End If
				Case "txInvoiceNo"
					If CurrActionMode <> FormActionMode.Add Then
						If Not TypeOf dsCustomer.Tables("Customer").Rows(intRow)("InvoiceNo") Is DBNull Then
							strOldID = UCase(dsCustomer.Tables("Customer").Rows(intRow)("InvoiceNo").ToString).Trim
						End If
						If Query = strOldID Then
							Exit Select
						End If
					End If
					If Query = "" Then
						Exit Select
					End If
					'檢查統一編號是否正確
					Dim chkUnifyNo As New checkUnifyNo
					' A failed checksum warns and stops. Only a valid number goes on to the
					' duplicate check in the database.
					If Not chkUnifyNo.UnifyNoCheck(Query) Then
						ShowErrorMessage("統一編號邏輯檢查錯誤！請確定該統編是否正確，若正確，請勿理會本訊息！")
					Else
						'檢查資料庫有無相同之統一編號
						If Not objCustomer.CheckCustomerUnifyNo(Query) Then
							Dim dlgret As DialogResult
							dlgret = MessageBox.Show("在客戶檔裡已有相同的統一編號！請檢查是否正確" & System.Environment.NewLine & System.Environment.NewLine & _
									"若正確，請問是否要將客戶資料填入？", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
							If dlgret = DialogResult.Yes Then
								Dim ds As New DataSet
								' Rows(0) is read without a count check; an empty result raises an
								' exception that the Catch below reports.
								ds = objGetData.GetCustomerData2(Me.txInvoiceNo.Text)
								With ds.Tables(0).Rows(0)
									' IIf evaluates both branches, so the DBNull test only chooses
									' "" over the value. Every listed field is overwritten, even
									' ones the user has already typed.
									txCustomerAttribName.Text = IIf(IsDBNull(.Item("CustomerAttribName")), "", .Item("CustomerAttribName")).ToString
									txCustomerName.Text = IIf(IsDBNull(.Item("CustomerName")), "", .Item("CustomerName")).ToString
									txOwner.Text = IIf(IsDBNull(.Item("Owner")), "", .Item("Owner")).ToString
									txContactMan1.Text = IIf(IsDBNull(.Item("ContactMan1")), "", .Item("ContactMan1"))
									txContactMan2.Text = IIf(IsDBNull(.Item("ContactMan2")), "", .Item("ContactMan2"))
									txContactPhone1.Text = IIf(IsDBNull(.Item("ContactPhone1")), "", .Item("ContactPhone1"))
									txContactPhone2.Text = IIf(IsDBNull(.Item("ContactPhone2")), "", .Item("ContactPhone2"))
									txFax.Text = IIf(IsDBNull(.Item("Fax")), "", .Item("Fax"))
									txSalesManID.Text = IIf(IsDBNull(.Item("SalesManID")), "", .Item("SalesManID"))
									txCustomerAddress.Text = IIf(IsDBNull(.Item("CustomerAddress")), "", .Item("CustomerAddress"))
									txDeliveryAddress.Text = IIf(IsDBNull(.Item("DeliveryAddress")), "", .Item("DeliveryAddress"))
									txInvoiceAddress.Text = IIf(IsDBNull(.Item("InvoiceAddress")), "", .Item("InvoiceAddress"))
									txPayDays.Text = IIf(IsDBNull(.Item("PayDays")), "", .Item("PayDays"))
								End With
							End If
						End If
					End If
			End Select
		Catch e1 As Exception
			' Any failure in the branches above is shown and keeps focus in the box.
			ShowErrorMessage(e1.Message)
			e.Cancel = True
		End Try

	End Sub

#Region "名稱快捷鍵"
	Private Sub butFindNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFindNo.Click
		' The current text is passed as the criterion for generating a new ID.
		CallAddCustomerID(txCustomerID.Text)
	End Sub
#End Region
#Region "cboID事件處理"
	''' <summary>
	''' Enter commits the typed text as the selected value, then gives the paired text box back its
	''' place and focus.
	''' </summary>
	Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown, cboUnifyNo.KeyDown
		'lose focus even you didn't click
		Dim strSenderName As String
		Select Case e.KeyCode
			Case Keys.Enter
				strSenderName = CType(sender, ComboBox).Name
				Select Case strSenderName
					Case "cboID"
						cboID.SelectedValue = cboID.Text
						txCustomerID.Visible = True
						txCustomerID.Focus()

					Case "cboUnifyNo"
						cboUnifyNo.SelectedValue = cboUnifyNo.Text
						txInvoiceNo.Visible = True
						txInvoiceNo.Focus()
				End Select
		End Select

	End Sub

	Private Sub cboID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnifyNo.DropDown, cboID.DropDown
		' The paired text box is hidden while the list is open; ShowTextBox shows it again.
		If CType(sender, ComboBox).Name = "cboID" Then
			txCustomerID.Visible = False
		ElseIf CType(sender, ComboBox).Name = "cboUnifyNo" Then
			txInvoiceNo.Visible = False
		End If
	End Sub
	Private Sub cboID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted, cboUnifyNo.SelectionChangeCommitted
		ShowTextBox(sender)
	End Sub

	Private Sub cboID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.LostFocus, cboUnifyNo.LostFocus
		ShowTextBox(sender)
	End Sub

	Private Sub ShowTextBox(ByVal sender As Object)
		If CType(sender, ComboBox).Name = "cboID" Then
			txCustomerID.Visible = True
			txCustomerID.Focus()
		ElseIf CType(sender, ComboBox).Name = "cboUnifyNo" Then
			txInvoiceNo.Visible = True
			txInvoiceNo.Focus()
		End If
		' Both combos are bound to the same dataset and table as bmMaster, so a selected index is
		' also a row position. Moving it makes every bound text box show that customer.
		bmMaster.Position = CType(sender, ComboBox).SelectedIndex
		SetToolbarState()
	End Sub
#End Region
#Region "cboSalesMan事件處理"
	Private Sub cboSalesManID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSalesManID.MouseDown
		ShowSelectForm(sender)
	End Sub

	Private Sub txCustomerID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txCustomerID.KeyDown, txSalesManID.KeyDown
		Select Case e.KeyCode
			' The Boolean e.Control becomes -1 (True) or 0 (False) in And. With Ctrl held, the
			' case values are NumPad1 and D1; without it, both are Keys.None, so only Ctrl+1
			' matches.
			Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
				Select Case CType(sender, TextBox).Name
					Case "txCustomerID"
						' Outside Add mode, Ctrl+1 on the ID box does nothing.
						If CurrActionMode = FormActionMode.Add Then
							CallAddCustomerID(txCustomerID.Text)
						End If
					Case "txSalesManID"
						ShowSelectForm(cboSalesManID)
				End Select
		End Select
	End Sub
#End Region
#Region "列印客戶標籤設定"
	Private Sub butLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLabel.Click
		Dim dlgret As DialogResult
		Dim frmSet As New frmCustLabel
		' Shown modally, then disposed; nothing from the dialog is read back.
		dlgret = frmSet.ShowDialog()
		frmSet.Dispose()
	End Sub

#End Region
	Private Sub CallAddCustomerID(ByVal strCrierial As String)
		' Whatever AddCustomerID returns replaces the box text, which marks the box as modified.
		txCustomerID.Text = objCustomer.AddCustomerID(strCrierial)
	End Sub
	Private Sub ShowSelectForm(ByVal sender As Object)
		Select Case CurrActionMode
			Case FormActionMode.Non, FormActionMode.Query, FormActionMode.Nothing
				Exit Sub
		End Select
		'顯示業務員查詢視窗
		Dim frmChild As New frmSelectData(Me.Location.X + 3 + GroupBox1.Location.X + txContactMan2.Location.X, Me.Location.Y + 23 + GroupBox1.Location.Y + sender.Location.Y + sender.Height, Mid(sender.name, 4))
		Dim strName As String
		Dim dlgret As DialogResult
		frmChild.SetParentForm = Me
		' Callers must pass a ComboBox, or this cast throws.
		strName = CType(sender, ComboBox).Name
		Select Case strName
			Case "cboSalesManID"        '業務員
				frmChild.OriDataID = txSalesManID.Text.Trim
				dlgret = frmChild.ShowDialog
				If dlgret = DialogResult.OK Then
					' OK with an empty DataID leaves the current salesman unchanged.
					If frmChild.DataID <> "" Then
						txSalesManID.Text = frmChild.DataID
						lblChineseName.Text = frmChild.DataName
						txSalesManID.Focus()
					End If
				End If
		End Select
		frmChild.Dispose()
	End Sub
	Protected Overrides Sub RunLoadData()
		dsCustomer = objCustomer.CreateDataSet()

		'Master
		'Binding Control
		Dim ctlText As TextBox
		Dim ctl As Object
		' Each text box binds to the column named by its Name from the third character on
		' ("txCustomerID" gives "CustomerID"). Every TextBox in GroupBox1 therefore needs a
		' matching column.
		For Each ctl In GroupBox1.Controls
			If UCase(TypeName(ctl)) = "TEXTBOX" Then   '是TextBox的話，才繫結
				ctlText = ctl
				' Clearing first matters because reloads call this again, and a second binding on
				' the same Text property would throw.
				ctlText.DataBindings.Clear()
				ctlText.DataBindings.Add(New Binding("Text", dsCustomer, "Customer." & Mid(ctlText.Name, 3)))
			End If
		Next
		cboID.DataSource = dsCustomer
		cboID.DisplayMember = "Customer.CustomerID"
		cboID.ValueMember = "Customer.CustomerID"

		cboUnifyNo.DataSource = dsCustomer
		cboUnifyNo.DisplayMember = "Customer.InvoiceNo"
		cboUnifyNo.ValueMember = "Customer.InvoiceNo"
		'業務員中文名稱
		lblChineseName.DataBindings.Clear()
		lblChineseName.DataBindings.Add(New Binding("Text", dsCustomer, "Customer.ChineseName"))

		'預設值常用的欄位
		With dsCustomer.Tables("Customer")
			' These defaults apply to rows added later, so new customers start with zero amounts
			' and a placeholder delivery date.
			.Columns("PayDays").DefaultValue = 0
			.Columns("CreditLine").DefaultValue = 0
			.Columns("Advance").DefaultValue = 0
			.Columns("CreditBalance").DefaultValue = 0
			.Columns("LastDeliveryDate").DefaultValue = "1911/1/1"
			.Columns("Notes").DefaultValue = ""
		End With

		' It uses the same dataset and "Customer" member as the bindings above, so it shares their
		' position.
		bmMaster = Me.BindingContext(dsCustomer, "Customer")

		InitDataAccessObject(dsCustomer, "Customer", objCustomer)

		'給他焦點在第一欄位
		txCustomerID.Focus()
	End Sub

	Protected Overrides Sub RunControlEnabled()
		'設定控制項是否Enabled
		SetControlEnabled(CType(GroupBox1, Control))

		'設定read only的欄位
		txLastDeliveryDate.ReadOnly = True
		' These columns stay read-only in every mode, after the base form sets enabled states.
		txAdvance.ReadOnly = True
		txCreditBalance.ReadOnly = True
		' The combos are disabled in Add mode, so browsing cannot move away from the new row; the
		' find button appears only then.
		cboID.Enabled = IIf(CurrActionMode = FormActionMode.Add, False, True)
		cboUnifyNo.Enabled = IIf(CurrActionMode = FormActionMode.Add, False, True)
		butFindNo.Visible = IIf(CurrActionMode = FormActionMode.Add, True, False)
	End Sub

	Protected Overrides Sub RunAfterAdd()
		'自動填入編號
		CallAddCustomerID("")
		' After a row is added, the ID box is filled with a generated ID and given focus.
		txCustomerID.Focus()
	End Sub

	Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
		Dim ec As New SBPDAL.ErrorCatch
		Dim strErrorMsg As String

		' The column ID is translated into its Chinese field name for the base message.
		strErrorMsg = ec.GetCHFieldName(ColumnID)
		MyBase.ShowMessageNoNullAllowed(strErrorMsg)
	End Sub

	Protected Overrides Sub RunLookupData()
		'顯示查詢畫面
		Dim dlgret As DialogResult
		Dim frmChild As New frmCustomerQuery
		dlgret = frmChild.ShowDialog
		' Criteria are copied only on OK, but the reload below runs either way. A cancelled query
		' therefore reloads with the criteria objCustomer already holds.
		If dlgret = DialogResult.OK Then
			'將查詢的條件列處理好！
			With objCustomer
				.BegID = frmChild.BegID
				.EndID = frmChild.EndID
				.UnifyNo = frmChild.UnifyNo
				.CustomerAttribName = frmChild.CustomerAttribName
				.ContactPhone1 = frmChild.ContactPhone1
				.ContactPhone2 = frmChild.ContactPhone2
				.CustomerAddress = frmChild.CustomerAddress
				.BegDelDate = frmChild.BegDelDate
				.EndDelDate = frmChild.EndDelDate
			End With
		End If
		frmChild.Dispose()

		RunLoadData()
	End Sub

	Protected Overrides Sub RunPrintReport()
		Dim dlgret As DialogResult
		Dim frmChild As New frmCustomerDlg
		' The report dialog is modal; its result is not used.
		dlgret = frmChild.ShowDialog
		frmChild.Dispose()
	End Sub
End Class
