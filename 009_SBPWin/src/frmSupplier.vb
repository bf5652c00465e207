' Maintains supplier records in one bound form. RunLoadData gets a dataset from objSupplier, binds
' each TextBox in GroupBox1 to the Supplier column named by its name, and binds two combo boxes
' over the same rows for navigation. The overridden Run hooks react to the form's action mode. The
' Validating handlers read CurrActionMode and the current bmMaster row, so they need RunLoadData
' to have run first. RunLookupData copies search criteria from a dialog onto objSupplier and then
' calls RunLoadData, so the rebuilt dataset comes from the same criteria-carrying object.
Imports WINBase

Public Class frmSupplier
    Inherits WINBase.SingleFormBase

    ''' <summary>
    ''' One instance serves the whole form's life: it creates the dataset, answers the ID and
    ''' unify-number duplicate checks, generates IDs, and keeps the query criteria set in
    ''' RunLookupData for later reloads.
    ''' </summary>
    Private objSupplier As New MidaTo.Supplier		    '指定的IBusinessObject
    Private objUti As New SBPDAL.Utility
    Private objGetData As New SBPDAL.GetData
    ''' <summary>
    ''' Replaced on every RunLoadData call and stays Nothing until the first load, so every handler
    ''' that reads it relies on a load having happened.
    ''' </summary>
    Private dsSupplier As DataSet       '資料集
    ''' <summary>
    ''' Its Position is the index of the current Supplier row; the validators read it to fetch
    ''' stored values, and the combo handler sets it.
    ''' </summary>
    Private bmMaster As BindingManagerBase          '資料繫連管理者

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

#Region "Form_Load"

    Private Sub frmSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetTextBoxSelectionLength(Me.GroupBox1)
    End Sub

#End Region

#Region " Validating "

    '驗証廠商編號
    Private Sub txSupplierID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txSupplierID.Validating
        ' No check while the form is idle, querying or opening a new row. In Edit mode, only rows
        ' with pending changes or a typed ID are checked.
        Select Case Me.CurrActionMode
            Case WINBase.FormActionMode.FirstAddNew, WINBase.FormActionMode.Query, WINBase.FormActionMode.None
                Exit Sub
            Case WINBase.FormActionMode.Edit
                If Me.dsSupplier.HasChanges = False AndAlso txSupplierID.Modified = False Then Exit Sub
        End Select

        ' Upper-cased and trimmed, so " s001" and "S001" count as the same ID.
        Dim txtValue As String = UCase(txSupplierID.Text.Trim)
        Dim strOldID As String

        If txtValue <> "" Then
            If Me.CurrActionMode <> WINBase.FormActionMode.Add Then
                ' Outside Add mode an ID equal to the stored one skips the duplicate lookup, e.g.
                ' stored "S001", typed "s001 " → exit. If the stored ID is DBNull, strOldID stays
                ' Nothing, which equals only an empty string, and txtValue is not empty here, so
                ' the check goes ahead.
                Dim intCurrItem As Integer = Me.bmMaster.Position
                If Me.dsSupplier.Tables("Supplier").Rows(intCurrItem)("SupplierID") IsNot System.DBNull.Value Then
                    strOldID = UCase(Me.dsSupplier.Tables("Supplier").Rows(intCurrItem)("SupplierID")).ToString.Trim
                End If
                If txtValue = strOldID Then Exit Sub
            End If

            ' On a duplicate, Add mode just blanks the box, while other modes call
            ' CancelCurrentEdit to roll back the bound row's pending edit; e.Cancel keeps focus in
            ' the box either way.
            If objSupplier.CheckSupplierID(txtValue) = False Then
                Me.ShowErrorMessage("廠商編號輸入重覆")
                If Me.CurrActionMode <> WINBase.FormActionMode.Add Then
                    Me.bmMaster.CancelCurrentEdit()
                Else
                    txSupplierID.Text = ""
                End If
                e.Cancel = True
                Exit Sub
            End If

        Else
            ' A blank ID is not an error: a generated ID is requested with an empty criterion
            ' instead.
            Me.CallAddSupplierID("")
        End If

        ' This runs after the generated-ID branch too, so a blank ID leaves both boxes holding the
        ' same generated value when the invoice number was empty.
        If txInvoiceNo.Text.Trim = "" Then
            txInvoiceNo.Text = txSupplierID.Text
        End If

    End Sub

    ''' <summary>
    ''' One handler serves four boxes and picks its branch by control Name, so renaming one of these
    ''' controls drops its branch without any error.
    ''' </summary>
    Private Sub txSupplierAttribName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txSupplierAttribName.Validating, txCompanyAddress.Validating, txRocID.Validating, txInvoiceNo.Validating
        Select Case Me.CurrActionMode
            Case WINBase.FormActionMode.FirstAddNew, WINBase.FormActionMode.Query, WINBase.FormActionMode.None
                Exit Sub
        End Select

        Dim intCurrItem As Integer = Me.bmMaster.Position
        Dim txtValue As String = ""
        Dim txtOldValue As String = ""

        ' Unlike the stored value it is compared with, this is neither trimmed nor upper-cased, so
        ' only an exact match with the stored upper-cased form skips the checks below.
        txtValue = CType(sender, TextBox).Text

        Try
            Select Case CType(sender, TextBox).Name
                Case "txSupplierAttribName" '廠商簡稱 

                    ' The short name fills the full name only when the full name is still empty;
                    ' an existing full name is never overwritten.
                    If Me.txSupplierName.Text = "" Then
                        Me.txSupplierName.Text = Me.txSupplierAttribName.Text
                    End If

                Case "txCompanyAddress" '公司地址

                    ' Delivery and invoice addresses are filled from the company address only when
                    ' they are blank after trimming.
                    If Me.txDeliveryAddress.Text.Trim = "" Then
                        Me.txDeliveryAddress.Text = Me.txCompanyAddress.Text
                    End If

                    If Me.txInvoiceAddress.Text.Trim = "" Then
                        Me.txInvoiceAddress.Text = Me.txCompanyAddress.Text
                    End If

                Case "txRocID" '身分證字號

                    ' Outside Add mode, a value unchanged from the stored RocID skips the check.
                    If Me.CurrActionMode <> WINBase.FormActionMode.Add Then
                        If Me.dsSupplier.Tables("Supplier").Rows(intCurrItem)("RocID") IsNot System.DBNull.Value Then
                            txtOldValue = UCase(Me.dsSupplier.Tables("Supplier").Rows(intCurrItem)("RocID")).ToString.Trim
                        End If

                        If txtValue = txtOldValue Then Exit Sub
                    End If

                    If txtValue = "" Then Exit Sub

                    Dim checkCode As New jalroNexCheck.checkIdentifyNo

                    ' A failed check only warns; e.Cancel is not set, so the user can leave the
                    ' field with the value kept.
                    If checkCode.IdentifyCheck(txtValue) = False Then
                        Me.ShowErrorMessage("身份證字號邏輯檢查錯誤！請確定該身份證字號是否正確，若正確，請勿理會本訊息！")
                    End If

                Case "txInvoiceNo" '統一編號

                    If Me.CurrActionMode <> WINBase.FormActionMode.Add Then
                        If Me.dsSupplier.Tables("Supplier").Rows(intCurrItem)("InvoiceNo") IsNot System.DBNull.Value Then
                            txtOldValue = UCase(Me.dsSupplier.Tables("Supplier").Rows(intCurrItem)("InvoiceNo")).ToString.Trim
                        End If

                        If txtValue = txtOldValue Then Exit Sub
                    End If

                    If txtValue = "" Then Exit Sub

                    Dim uniCode As New jalroNexCheck.checkUnifyNo

                    ' A bad format warns and stops before the duplicate lookup, so a malformed
                    ' number never triggers the copy offer below.
                    If uniCode.UnifyNoCheck(txtValue) = False Then
                        Me.ShowErrorMessage("統一編號邏輯檢查錯誤！請確定該統編是否正確，若正確，請勿理會本訊息！")
                        Exit Sub
                    End If

                    ' A duplicate number lets the user copy the existing supplier's data: the
                    ' first row of the first table from GetSupplierData2 fills the form fields.
                    If objSupplier.CheckSupplierUnifyNo(txtValue) = False Then
                        If MessageBox.Show("在廠商檔裡已有相同的統一編號！請檢查是否正確" & vbCrLf & vbCrLf & _
                                            "若正確，請問是否要將廠商資料填入？", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then

                            Dim dSet As New DataSet
                            Dim dRow As DataRow
                            dSet = objGetData.GetSupplierData2(txInvoiceNo.Text)

                            dRow = dSet.Tables(0).Rows(0)
                            ' Each DBNull becomes an empty string before assignment, so the Text
                            ' properties never receive DBNull.
                            txSupplierAttribName.Text = IIf(IsDBNull(dRow("SupplierAttribName")), "", dRow("SupplierAttribName")).ToString
                            txSupplierName.Text = IIf(IsDBNull(dRow("SupplierName")), "", dRow("SupplierName")).ToString
                            txOwner.Text = IIf(IsDBNull(dRow("Owner")), "", dRow("Owner")).ToString
                            txContactName1.Text = CType(IIf(IsDBNull(dRow("ContactName1")), "", dRow("ContactName1")), String)
                            txContactName2.Text = CType(IIf(IsDBNull(dRow("ContactName2")), "", dRow("ContactName2")), String)
                            txPhone1.Text = CType(IIf(IsDBNull(dRow("Phone1")), "", dRow("Phone1")), String)
                            txPhone2.Text = CType(IIf(IsDBNull(dRow("Phone2")), "", dRow("Phone2")), String)
                            txFax.Text = CType(IIf(IsDBNull(dRow("Fax")), "", dRow("Fax")), String)
                            txCompanyAddress.Text = CType(IIf(IsDBNull(dRow("CompanyAddress")), "", dRow("CompanyAddress")), String)
                            txDeliveryAddress.Text = CType(IIf(IsDBNull(dRow("DeliveryAddress")), "", dRow("DeliveryAddress")), String)
                            txInvoiceAddress.Text = CType(IIf(IsDBNull(dRow("InvoiceAddress")), "", dRow("InvoiceAddress")), String)
                            txPayDays.Text = CType(IIf(IsDBNull(dRow("PayDays")), "", dRow("PayDays")), String)
                            dRow = Nothing
                        Else
                            Exit Sub
                        End If
                    End If

                    Exit Sub

            End Select

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "butFindNo_Click"
    Private Sub butFindNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFindNo.Click
        ' The current text is passed as the criterion for the generated ID.
        Call CallAddSupplierID(txSupplierID.Text)
    End Sub
#End Region

#Region "cboID_KeyDown"

    '下照選單按下Enter後，將下拉選單選項換到TextBox裡
    Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown, cboUnifyNo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Select Case CType(sender, System.Windows.Forms.ComboBox).Name
                    Case "cboID"
                        ' Enter commits the typed text as the selected value, then re-shows the
                        ' text box hidden on DropDown and moves focus back to it.
                        cboID.SelectedValue = cboID.Text
                        txSupplierID.Visible = True
                        txSupplierID.Focus()

                    Case "cboUnifyNo"
                        cboUnifyNo.SelectedValue = cboUnifyNo.Text
                        txInvoiceNo.Visible = True
                        txInvoiceNo.Focus()
                End Select
        End Select
    End Sub

    '展開下拉選單時隱藏TextBox
    Private Sub cboID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.DropDown, cboUnifyNo.DropDown
        Select Case CType(sender, System.Windows.Forms.ComboBox).Name
            Case "cboID"
                ' Only the matching text box is hidden while a list is open; Enter or a committed
                ' selection shows it again.
                txSupplierID.Visible = False
            Case "cboUnifyNo"
                txInvoiceNo.Visible = False
        End Select
    End Sub

    Private Sub cboID_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted, cboUnifyNo.SelectionChangeCommitted
        Select Case CType(sender, System.Windows.Forms.ComboBox).Name
            Case "cboID"
                txSupplierID.Visible = True
                txSupplierID.Focus()
            Case "cboUnifyNo"
                txInvoiceNo.Visible = True
                txInvoiceNo.Focus()
        End Select

        ' Both combos list the rows of the Supplier table, so the selected index maps directly to
        ' a row position; the toolbar is then refreshed for the new row.
        Me.bmMaster.Position = CType(sender, System.Windows.Forms.ComboBox).SelectedIndex
        Call SetToolbarState()
    End Sub

#End Region

#Region "txSupplierID_KeyDown"

    Private Sub txSupplierID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txSupplierID.KeyDown
        Select Case e.KeyCode
            Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
                Select Case CType(sender, System.Windows.Forms.TextBox).Name
                    Case "txSupplierID"
                        If Me.CurrActionMode = WINBase.FormActionMode.Add Then
                            Call CallAddSupplierID(txSupplierID.Text)
                        End If
                End Select
        End Select
    End Sub

#End Region

#Region "CallAddSupplierID"

    Private Sub CallAddSupplierID(ByVal strCrierial As String)
        ' Whatever AddSupplierID returns replaces the box's text. An empty criterion is used for a
        ' new row or a blank ID.
        txSupplierID.Text = objSupplier.AddSupplierID(strCrierial)
    End Sub

#End Region

#Region "RunLoad..."

    Protected Overrides Sub RunLoadData()          '載入資料 

        '建立DataSet()
        dsSupplier = CType(objSupplier.CreateDataSet(), MidaTo.dsSupplier)
        Dim dataControl As Object
        Dim objControl As TextBox

        '資料繫結
        For Each dataControl In Me.GroupBox1.Controls
            ' The type name is compared upper-cased. Only TextBoxes placed directly in GroupBox1
            ' are bound; boxes inside nested containers are not.
            If UCase(dataControl.GetType().Name) = "TEXTBOX" Then
                objControl = CType(dataControl, TextBox)
                ' Clearing first matters because RunLoadData runs again after each lookup, and the
                ' old bindings point at the previous dataset.
                objControl.DataBindings.Clear()
                ' The column is the control name minus its first two characters, e.g. txSupplierID
                ' → Supplier.SupplierID, so every TextBox in GroupBox1 needs a matching column.
                objControl.DataBindings.Add(New Binding("Text", Me.dsSupplier, "Supplier." & Mid(objControl.Name, 3)))
            End If
        Next

        '設置要繁結的資料
        Me.cboID.DataSource = Me.dsSupplier
        ' Display and value are the same column, which lets the KeyDown handler set SelectedValue
        ' straight from the typed text.
        Me.cboID.DisplayMember = "Supplier.SupplierID"
        Me.cboID.ValueMember = "Supplier.SupplierID"

        '設置要繁結的資料
        Me.cboUnifyNo.DataSource = Me.dsSupplier
        Me.cboUnifyNo.DisplayMember = "Supplier.InvoiceNo"
        Me.cboUnifyNo.ValueMember = "Supplier.InvoiceNo"

        '設置預設值
        With Me.dsSupplier.Tables("Supplier")
            ' Column defaults apply to rows created after this point, so new suppliers start with
            ' these values.
            .Columns("PayDays").DefaultValue = 0
            .Columns("Prepaid").DefaultValue = 0
            .Columns("LastPurchaseDate").DefaultValue = "1911/1/1"
            .Columns("Notes").DefaultValue = ""
        End With

        ' Fetched from the same BindingContext key the text boxes and combos use, so moving it
        ' moves all bound controls together.
        Me.bmMaster = Me.BindingContext(Me.dsSupplier, "Supplier")
        Call Me.InitDataAccessObject(Me.dsSupplier, "Supplier", Me.objSupplier)
        txSupplierID.Focus()

    End Sub

    Protected Overrides Sub RunControlEnabled()
        '各種元件Enabled的設定
        MyBase.SetControlEnabled(Me.GroupBox1)
        ' Set after the base enabling so these two fields stay read-only in every mode.
        Me.txLastPurchaseDate.ReadOnly = True
        Me.txPrepaid.ReadOnly = True
        ' In Add mode the combos are disabled, so navigation cannot move off the new row.
        Me.cboID.Enabled = (Me.CurrActionMode <> WINBase.FormActionMode.Add)
        Me.cboUnifyNo.Enabled = (Me.CurrActionMode <> WINBase.FormActionMode.Add)

        ' The ID-generation button appears only in Add mode, matching the Ctrl-key path in
        ' txSupplierID_KeyDown.
        butFindNo.Visible = Me.CurrActionMode = WINBase.FormActionMode.Add
    End Sub

    Protected Overrides Sub RunAfterAdd()
        ' A new row starts with a generated ID before the user types anything.
        CallAddSupplierID("")
        Me.txSupplierID.Focus()          '新增後設定輸入焦點
    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objErrorCatch As New SBPDAL.ErrorCatch
        Dim CHColumnName As String
        ' The column ID is mapped to its display name before the base message shows it.
        CHColumnName = objErrorCatch.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(CHColumnName)
    End Sub

    Protected Overrides Sub RunLookupData()          '查詢資料
        Dim objResult As DialogResult
        Dim objQueryDlg As New frmSupplierQuery
        objResult = objQueryDlg.ShowDialog()

        ' On Cancel the previous criteria stay on objSupplier, and the data is reloaded in both
        ' cases.
        If objResult = DialogResult.OK Then
            '設定放置搜尋準則的屬性
            With objSupplier
                .BegID = objQueryDlg.BegID
                .EndID = objQueryDlg.EndID
                .UnifyNo = objQueryDlg.UnifyNo
                .SupplierAttribName = objQueryDlg.SupplierAttribName
                .ContactPhone1 = objQueryDlg.ContactPhone1
                .ContactPhone2 = objQueryDlg.ContactPhone2
                .CompanyAddress = objQueryDlg.CompanyAddress
                .BegPurDate = objQueryDlg.BegPurDate
                .EndPurDate = objQueryDlg.EndPurDate
            End With
        End If
        ' Disposed only after its properties have been read into objSupplier.
        objQueryDlg.Dispose()
        Call RunLoadData()
    End Sub

    Protected Overrides Sub RunPrintReport()          '列印資料
        Dim objResult As DialogResult
        Dim objPrintDlg As New frmSupplierDlg
        objResult = objPrintDlg.ShowDialog()
        objPrintDlg.Dispose()
    End Sub

#End Region


End Class
