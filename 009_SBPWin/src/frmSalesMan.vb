' Keeps salesman records in a form. RunLoadData gets a DataSet from the SalesMan object and binds
' each TextBox in GroupBox1 to the SalesMan column that matches its name. It then passes the set
' to the base form's data-access setup. The ID combo moves between records, and the ID text box
' checks that an ID is unique or fetches a generated ID when it is left blank.
' BeforeUpdateToDataBase stops a save that has no name or ID. dsSalesMan and bmMaster are set only
' in RunLoadData, so the handlers that read them need it to have run first.
Imports SBPDAL
Imports MidaTo
Imports SBPIDAL
Imports WINBase
Public Class frmSalesMan

#Region "宣告"
    ''' <summary>
    ''' Supplies the DataSet, the uniqueness check and the generated IDs, and holds the query
    ''' criteria that RunLookupData sets before a reload.
    ''' </summary>
    Private objSalesMan As New SalesMan      '定義Object
    Private objUti As New SBPDAL.Utility
    Private dsSalesMan As DataSet
    ''' <summary>
    ''' Currency manager of the SalesMan table; validation reads its Position to find the row being
    ''' edited.
    ''' </summary>
    Private bmMaster As BindingManagerBase
#End Region

    Private Sub frmSalesMan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '設定所有Texbox的MouseEnter時的反白
        SetTextBoxSelectionLength(GroupBox1)

    End Sub

#Region " Cbo Events "

    Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Enter
                '將人名寫入Text中並讓人員編號呈現可修改狀態
                cboID.SelectedValue = cboID.Text
                txSalesManID.Visible = True
                txSalesManID.Focus()
        End Select
    End Sub

    Private Sub cboID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.DropDown
        ' The ID box stays hidden while the list is open and shows again after Enter or a
        ' committed selection.
        txSalesManID.Visible = False
    End Sub

    Private Sub cboID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted
        '將人員編號呈現可修改狀態
        txSalesManID.Visible = True
        txSalesManID.Focus()
    End Sub

#End Region

#Region " ButtonClick "

    Private Sub butFindNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFindNo.Click
        '呼叫CallAddSalesManID函数, 並將業務員編號欄位內容帶入
        CallAddSalesManID(txSalesManID.Text)
    End Sub

#End Region

#Region " txSalesManID "

    Private Sub txSalesManID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txSalesManID.Validating
        Dim strInputString As String      '儲存User輸入的業務員編號, 用以判斷重複用
        Dim iRowPos As Integer            '目前DATAGRID的ROW位置
        Dim strOriginString As String     '儲存DATAGRID內的業務員編號, 用以判斷重複用
        ' Edit, Query and Delete skip validation. Other modes upper-case and trim the ID, and a
        ' blank ID is replaced by a generated one.
        Select Case MyBase.CurrActionMode
            Case FormActionMode.Edit, FormActionMode.Query, FormActionMode.Delete
                Exit Sub
            Case Else
                strInputString = UCase(txSalesManID.Text.Trim())
                If strInputString <> "" Then
                    ' Outside Add, an ID that equals the current row's stored ID, ignoring case,
                    ' is accepted without the uniqueness check.
                    If MyBase.CurrActionMode <> FormActionMode.Add Then
                        '判斷新增的業務員編號是否與原DATAGRID上的編號是否相同
                        iRowPos = bmMaster.Position
                        ' If the stored ID is DBNull, strOriginString stays Nothing, which differs
                        ' from any non-blank input, so the uniqueness check runs.
                        If Not TypeOf (dsSalesMan.Tables("SalesMan").Rows(iRowPos)("SalesManID")) Is DBNull Then
                            strOriginString = UCase(dsSalesMan.Tables("SalesMan").Rows(iRowPos)("SalesManID")).ToString.Trim()
                        End If
                        If strInputString = strOriginString Then
                            Exit Sub
                        End If
                    End If
                    '判斷新增輸入的業務員編號是否唯一
                    If objSalesMan.CheckSalesManID(strInputString) = False Then
                        ShowErrorMessage("業務員編號輸入重覆")
                        ' On a duplicate, modes other than Add roll back the bound row's current
                        ' edit, and Add clears the box; e.Cancel keeps focus in the box.
                        If MyBase.CurrActionMode <> FormActionMode.Add Then
                            bmMaster.CancelCurrentEdit()
                        Else
                            txSalesManID.Text = ""
                        End If
                        e.Cancel = True
                    End If
                Else
                    '將業務員編號調整為最新值
                    CallAddSalesManID("")
                End If
        End Select
        Exit Sub

    End Sub

    Private Sub txSalesManID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txSalesManID.KeyDown
        Select Case (e.KeyCode)
            ' e.Control is Boolean, and True is -1 with all bits set, so with Ctrl held each case
            ' equals its key and Ctrl+1 or Ctrl+NumPad1 matches; without Ctrl each case is
            ' Keys.None (0).
            Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
                If MyBase.CurrActionMode = FormActionMode.Add Then
                    CallAddSalesManID(txSalesManID.Text)
                End If
        End Select
    End Sub

    Private Sub CallAddSalesManID(ByVal strCrierial As String)
        ' The box text is always overwritten by what AddSalesManID returns for the criterion;
        ' callers pass "" or the current text.
        Me.txSalesManID.Text = objSalesMan.AddSalesManID(strCrierial)
        Exit Sub
    End Sub

#End Region

    Protected Overrides Sub RunLoadData()
        Dim ctlbase As Control                '定義CONTROL基礎結構
        Dim txtTemp As TextBox                '繫結後存成暫存變數
        Dim dtb As DataTable

        ' The DataSet is rebuilt on each call, so criteria set by RunLookupData take effect here.
        dsSalesMan = objSalesMan.CreateDataSet()
        '將表單上所有TextBox與DataSet裏的欄位作連結
        For Each ctlbase In GroupBox1.Controls                  '檢視容器內ㄉ所有控制項
            If UCase(ctlbase.GetType.Name) = "TEXTBOX" Then   '若為TEXTBOX
                txtTemp = CType(ctlbase, TextBox)
                txtTemp.DataBindings.Clear()
                ' The column name is the control name without its first two characters; for
                ' example, txChineseName binds to SalesMan.ChineseName. Bindings are cleared first
                ' so that a reload does not add a second one.
                txtTemp.DataBindings.Add(New Binding("Text", dsSalesMan, "SalesMan." & Mid(txtTemp.Name, 3)))
            End If
        Next
        '將表單上所有COMBO與DataSet裏的欄位作連結
        cboID.DataSource = dsSalesMan
        cboID.DisplayMember = "SalesMan.SalesManID"
        cboID.ValueMember = "SalesMan.SalesManID"

        dtb = dsSalesMan.Tables("SalesMan")
        ' New rows get empty strings instead of DBNull in these optional columns.
        dtb.Columns("ChineseName").DefaultValue = ""
        dtb.Columns("EnglishName").DefaultValue = ""
        dtb.Columns("ContactPhone").DefaultValue = ""
        dtb.Columns("MobilePhone").DefaultValue = ""
        dtb.Columns("ContactAddress").DefaultValue = ""
        dtb.Columns("EMail").DefaultValue = ""

        '定義此表單的CurrencyManager
        bmMaster = Me.BindingContext(dsSalesMan, "SalesMan")

        InitDataAccessObject(dsSalesMan, "SalesMan", objSalesMan)

        txSalesManID.Focus()
    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objErrorCatch As New ErrorCatch
        Dim errorString As String
        ' Turns the column ID into a display name through ErrorCatch before the base message shows
        ' it.
        errorString = objErrorCatch.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(errorString)
    End Sub

    Protected Overrides Sub RunAfterAdd()
        CallAddSalesManID("")
        Me.txSalesManID.Focus()
    End Sub

    Protected Overrides Sub RunLookupData()
        Dim intReturn As DialogResult
        Dim frmSalesManQuery As New frmSalesManQuery

        '顯示業務員 Query Frame
        intReturn = frmSalesManQuery.ShowDialog
        '如果dialog result為OK, 則將輸入查詢條件作為objSalesMan的查詢條件
        If intReturn = DialogResult.OK Then
            With objSalesMan
                .BegID = frmSalesManQuery.BegID
                .EndID = frmSalesManQuery.EndID
                .ChineseName = frmSalesManQuery.ChineseNname
            End With
        End If
        frmSalesManQuery.Dispose()
        RunLoadData()
    End Sub

    Protected Overrides Sub RunPrintReport()
        Dim intReturn As DialogResult
        Dim frm As New frmSalesManDlg

        intReturn = frm.ShowDialog
        frm.Dispose()
    End Sub

    Protected Overrides Sub RunControlEnabled()
        SetControlEnabled(GroupBox1)
        ' The combo is disabled in Add mode, and the find button is visible only in Add mode.
        cboID.Enabled = Not (MyBase.CurrActionMode = FormActionMode.Add)
        butFindNo.Visible = (MyBase.CurrActionMode = FormActionMode.Add)
    End Sub

    Protected Overrides Function BeforeUpdateToDataBase() As Boolean
        ' Returns True only when the name and the ID are both non-blank. The name is checked
        ' first, so when both are empty only the name warning shows.
        BeforeUpdateToDataBase = False
        If txChineseName.Text.Trim = "" Then
            MessageBox.Show("請輸入業務員姓名!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txChineseName.Focus()
        ElseIf txSalesManID.Text.Trim = "" Then
            MessageBox.Show("請輸入業務員編號!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txSalesManID.Focus()
        Else
            BeforeUpdateToDataBase = True
        End If
    End Function
End Class
