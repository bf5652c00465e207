' Maintains rows of a Users table. RunLoadData binds the GroupBox1 text boxes, the cboID combo and
' DataGrid1 to one Users table, so bmMaster's position drives all of them. The base form calls the
' Run* overrides by action mode, and lookup stores filters in objSY110 before reloading. Typed
' user IDs are checked for duplicates before focus can leave, new IDs come from AddUserID, and
' IsAdmin rows cannot be deleted.
Imports WINBase.clsDataConvert
Imports SBPDAL

Public Class frmSY110

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始化

    End Sub

    'Processing Class
    Private objSY110 As New SY110
    Private objUti As New Utility
    Private dsSY110 As DataSet     'DataSet
    ''' <summary>
    ''' Current-row tracker for Users. It is assigned in RunLoadData, so it is Nothing until data
    ''' has loaded.
    ''' </summary>
    Private WithEvents bmMaster As BindingManagerBase
    '***************************************************************************
    'FORM Load 時會執行
    'Note:
    '1. DATA 資料初使化
    '***************************************************************************
    Private Sub frmSY110_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGridUIFormat(DataGrid1)
        SetTextBoxSelectionLength(GroupBox1)
        Me.txUserID.Focus()
    End Sub
    Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown
        Select Case CType(e.KeyCode, System.Windows.Forms.Keys)
            Case Keys.Enter
                ' Setting SelectedValue to the typed text moves the shared Users position to the
                ' row with that UserID, and the text boxes and grid follow it.
                cboID.SelectedValue = cboID.Text
                txUserID.Visible = True
                txUserID.Focus()
        End Select
    End Sub

    Private Sub cboID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.DropDown
        ' txUserID stays hidden while the list is open. It is shown again when a choice is
        ' committed or Enter is pressed.
        txUserID.Visible = False
    End Sub

    Private Sub cboID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted
        txUserID.Visible = True
        Me.txUserID.Focus()
    End Sub

    Private Sub txUserID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txUserID.Validating
        ' Cancel, exit and lookup skip the duplicate check so focus can leave freely; every other
        ' mode falls through to it.
        Select Case CurrActionMode
            Case WINBase.FormActionMode.eCancel, WINBase.FormActionMode.eExitForm, WINBase.FormActionMode.eLookUpData
                Exit Sub
            Case WINBase.FormActionMode.eAdd, WINBase.FormActionMode.eCopyAdd
            Case Else
        End Select
        ' The check is upper-case and trimmed, so " abc " is checked as "ABC". An empty entry is
        ' not checked.
        Dim strUserID As String = UCase(txUserID.Text).Trim
        If strUserID = "" Then Exit Sub
        ' Outside plain add, an ID equal to the current row's stored UserID is unchanged and skips
        ' the check. A DBNull stored value leaves strTemp unset, so any typed ID is checked.
        If Me.CurrActionMode <> WINBase.FormActionMode.eAdd Then
            Dim drCur As DataRow = CType(Me.bmMaster.Current, DataRowView).Row
            Dim strTemp As String
            If Not (TypeOf (drCur.Item("UserID")) Is DBNull) Then
                strTemp = UCase(drCur.Item("UserID")).ToString.Trim
            End If
            If strUserID = strTemp Then Exit Sub
        End If
        ' A False result is reported as a duplicate. An edited row is reverted with
        ' CancelCurrentEdit, a new row only has its text cleared, and e.Cancel keeps focus in the
        ' box.
        If objSY110.CheckUserID(strUserID) = False Then
            Me.ShowErrorMessage("使用者編號輸入重覆")
            If Me.CurrActionMode <> WINBase.FormActionMode.eAdd Then
                Me.bmMaster.CancelCurrentEdit()
            Else
                txUserID.Text = ""
            End If
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub butFindNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFindNo.Click
        CallAddUserID(txUserID.Text)
    End Sub

    Private Sub txUserID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txUserID.KeyDown
        Select Case CType(e.KeyCode, System.Windows.Forms.Keys)
            Case Keys.NumPad1 And e.Control, Keys.D1 And e.Control
                If Me.CurrActionMode = WINBase.FormActionMode.eAdd Then CallAddUserID(txUserID.Text) Else Exit Sub
        End Select
    End Sub
    Protected Overrides Sub RunLoadData()
        dsSY110 = CType(objSY110.CreateDataSet(), SBPDAL.dsSY110)
        Dim ctl As Object
        For Each ctl In GroupBox1.Controls
            ' Only TextBox controls are bound. The column is the control name after its first two
            ' characters, so txUserID binds to Users.UserID.
            If UCase(ctl.GetType.Name) = "TEXTBOX" Then
                With CType(ctl, TextBox)
                    .DataBindings.Clear()
                    .DataBindings.Add(New Binding("Text", dsSY110, "Users." & Mid(.Name, 3)))
                End With
            End If
        Next
        Me.cboID.DataSource = dsSY110
        Me.cboID.DisplayMember = "Users.UserID"
        Me.cboID.ValueMember = "Users.UserID"
        ' Mono's DataGrid drops the designer's columns when a new DataSource comes while it is bound.
        Me.DataGrid1.SetDataBinding(Nothing, Me.DataGrid1.DataMember)
        Me.DataGrid1.DataSource = dsSY110
        Me.DataGrid1.DataMember = "Users"
        ' New rows get empty strings instead of DBNull in these two columns.
        With dsSY110.Tables("Users")
            .Columns("UserName").DefaultValue = ""
            .Columns("PasswordCode").DefaultValue = ""
        End With

        ' Uses the same source and member as the bindings above, so it shares their position.
        bmMaster = Me.BindingContext(dsSY110, "Users")
        InitDataAccessObject(dsSY110, "Users", objSY110)
        Me.txUserID.Focus()
    End Sub
    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objError As New ErrorCatch
        ' The column ID is passed through GetCHFieldName before the base form shows it.
        MyBase.ShowMessageNoNullAllowed(objError.GetCHFieldName(ColumnID))
    End Sub
    Protected Overrides Sub RunAfterAdd()
        ' After the base form adds a row, an ID generated from an empty criterion is put in
        ' txUserID.
        CallAddUserID("")
    End Sub

    Protected Overrides Sub RunLookupData()
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim dlgDialog As New frmSY110Query
        dlgResult = dlgDialog.ShowDialog()
        ' Criteria change only on OK, but the reload runs either way with whatever objSY110
        ' already holds.
        If dlgResult = Windows.Forms.DialogResult.OK Then
            With objSY110
                .BegID = dlgDialog.BegID
                .EndID = dlgDialog.EndID
                .UserName = dlgDialog.UserName
            End With
        End If
        dlgDialog.Dispose()
        RunLoadData()
    End Sub

    Protected Overrides Sub RunPrintReport()
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim dlgDialog As New frmSY110Dlg
        dlgResult = dlgDialog.ShowDialog()
        dlgDialog.Dispose()
    End Sub
    Protected Overrides Sub RunControlEnabled()
        SetControlEnabled(GroupBox1)
        ' During add, the combo cannot be used to navigate, and the ID button is shown only then.
        cboID.Enabled = Not (CurrActionMode = WINBase.FormActionMode.eAdd)
        butFindNo.Visible = (CurrActionMode = WINBase.FormActionMode.eAdd)

    End Sub

    Protected Overrides Function RunBeforeDelete() As Boolean
        ' A row with IsAdmin True blocks the delete with a message. False or DBNull lets the
        ' delete go ahead.
        If Not (TypeOf (dsSY110.Tables("Users").Rows(bmMaster.Position).Item("IsAdmin")) Is DBNull) Then
            If CType(dsSY110.Tables("Users").Rows(bmMaster.Position).Item("IsAdmin"), Boolean) Then
                MessageBox.Show("管理者不可刪除!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            Return True
        Else
            Return True
        End If
    End Function

    Private Sub CallAddUserID(ByVal strCrierial As String)
        ' The argument is the criterion for AddUserID, and the returned ID replaces the box's
        ' text.
        Me.txUserID.Text = objSY110.AddUserID(strCrierial)
        txUserID.Focus()
    End Sub
End Class
