' Maintains users and the module authority rows attached to each one. RunLoadData builds a fresh
' dataset from objSY130 and binds the text boxes, the combo and the grid to it. The grid shows the
' child rows of the current Users row through the UsersUserAuthority relation. The lookup and
' insert actions change objSY130 or the database and then call RunLoadData again. RunLoadData must
' run before ChangeRunningValue or RunInsertUserAuthority, because both read bmMaster and dsSY130,
' which it sets.
Imports SBPDAL
Imports SBPIDAL
Imports WINBase
Public Class frmSY130
    Inherits WINBase.SingleFormBase

#Region " FORM 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Hides the base form's Insert and Delete buttons; authority rows are added through
        ' bnInsertSingle and bnInsertAll instead.
        InitButtonHide(ButtonType.Insert)
        InitButtonHide(ButtonType.Delete)
    End Sub

    Dim objSY130 As New SY130
    Dim objUti As New Utility
    Private WithEvents dtUsersDetail As New DataTable

    Private Sub frmSY130_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGridUIFormat(DataGrid1)
        SetTextBoxSelectionLength(GroupBox1)
        UsersHasChange = True
    End Sub

#End Region

    Private dsSY130 As DataSet
    ' The CurrencyManager keeps the controls on the form in sync.

    Private bmMaster As BindingManagerBase
    Private bmDetail As BindingManagerBase
    Private UsersHasChange As Boolean
    Private Sub cboID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' ValueMember is Users.UserID, so setting SelectedValue to the typed text moves
                ' the Users position to the user with that ID, if one exists.
                cboID.SelectedValue = cboID.Text
                txUserID.Visible = True
                txUserID.Focus()
        End Select

    End Sub

    Private Sub cboID_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboID.DropDown
        ' txUserID is hidden while the list is open; pressing Enter or committing a choice shows
        ' it again.
        txUserID.Visible = False
    End Sub


    Private Sub cboID_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted
        txUserID.Visible = True
        txUserID.Focus()
    End Sub

    Protected Overrides Sub RunLoadData()
        ' Each load replaces the whole dataset, so every binding below has to be rebuilt against
        ' the new object.
        dsSY130 = CType(objSY130.CreateDataSet, SBPDAL.dsSY130)
        For Each Obj As Object In GroupBox1.Controls
            If UCase(Obj.GetType.Name) = "TEXTBOX" Then
                Dim O As TextBox = CType(Obj, TextBox)
                ' Clearing first stops repeated loads from adding a second Text binding to the
                ' same box.
                O.DataBindings.Clear()
                ' The column is the control name from its third character on, so txUserID binds to
                ' Users.UserID; every text box in GroupBox1 needs a two-character prefix followed
                ' by a Users column name.
                O.DataBindings.Add(New Binding("Text", dsSY130, "Users." & Mid(O.Name, 3)))
            End If
        Next

        cboID.DataSource = dsSY130
        cboID.DisplayMember = "Users.UserID"
        cboID.ValueMember = "Users.UserID"

        ' Mono's DataGrid drops the designer's columns when a new DataSource comes while it is bound.
        DataGrid1.SetDataBinding(Nothing, DataGrid1.DataMember)
        ' Hooked before the grid, so that it runs first; see bmDetail_PositionChanged.
        bmDetail = BindingContext(dsSY130, "Users.UsersUserAuthority")
        AddHandler bmDetail.PositionChanged, AddressOf bmDetail_PositionChanged
        DataGrid1.DataSource = dsSY130
        DataGrid1.DataMember = "Users.UsersUserAuthority"
        ' Mono's DataGridBoolColumn starts as if row 0 were being edited and paints that row from
        ' its empty edit state, unticked; aborting that edit makes it paint the stored value.
        DataGrid1.EndEdit(dRunning, 0, True)

        ' Set the CurrencyManager to the current form's BindingContext.
        ' Keeping reference to bmMaster for later use.
        bmMaster = Me.BindingContext(dsSY130, "Users")
        ' dtUsersDetail is WithEvents, so assigning it moves its ColumnChanged handler onto the
        ' new dataset's table.
        dtUsersDetail = dsSY130.Tables("UserAuthority")

        InitDataAccessObject(dsSY130, "Users", CType(objSY130, IDAL))
        txUserID.Focus()
    End Sub

    ''' <summary>
    ''' Mono's read-only DataGrid has no rows while a user without rights is shown, and on moving
    ''' to a user with rights it goes to the first of them before making their rows, and fails; it
    ''' is bound anew here, which makes the rows first.
    ''' </summary>
    Private Sub bmDetail_PositionChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' No rebinding is needed when the grid already shows rows or when the current user has no
        ' authority rows.
        If DataGrid1.VisibleRowCount > 0 OrElse bmDetail.Count = 0 Then Exit Sub
        DataGrid1.SetDataBinding(Nothing, DataGrid1.DataMember)
        DataGrid1.SetDataBinding(dsSY130, DataGrid1.DataMember)
    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objEr As New ErrorCatch
        ' Converts the column ID to its display name before the base class shows the message.
        MyBase.ShowMessageNoNullAllowed(objEr.GetCHFieldName(ColumnID))
    End Sub


    Protected Overrides Sub RunLookupData()
        Dim frmQuery As frmSY130Query
        Dim UserChoice As Windows.Forms.DialogResult
        frmQuery = New frmSY130Query
        UserChoice = frmQuery.ShowDialog()
        ' If the dialog is cancelled, the earlier filters stay on objSY130, but the data is still
        ' reloaded below.
        If UserChoice = Windows.Forms.DialogResult.OK Then
            With objSY130
                .BegID = frmQuery.BegID
                .EndID = frmQuery.EndID
                .UserName = frmQuery.UserName

                .BegModuleID = frmQuery.BegModuleID
                .EndModuleID = frmQuery.EndModuleID
                .ModuleName = frmQuery.ModuleName

            End With
        End If
        frmQuery.Dispose()
        RunLoadData()

    End Sub

    Protected Overrides Sub RunPrintReport()
        Dim frmDlg As frmSY130Dlg
        Dim intResult As Windows.Forms.DialogResult
        frmDlg = New frmSY130Dlg
        intResult = frmDlg.ShowDialog()
        frmDlg.Dispose()
    End Sub


    Protected Overrides Sub RunControlEnabled()

        ' The grid and the four buttons are editable only in Edit mode.
        dRunning.ReadOnly = (CurrActionMode <> FormActionMode.Edit)
        DataGrid1.ReadOnly = (CurrActionMode <> FormActionMode.Edit)
        bnAll.Enabled = (CurrActionMode = FormActionMode.Edit)
        bnAllCancel.Enabled = (CurrActionMode = FormActionMode.Edit)
        bnInsertAll.Enabled = (CurrActionMode = FormActionMode.Edit)
        bnInsertSingle.Enabled = (CurrActionMode = FormActionMode.Edit)
    End Sub

    Private Sub bnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAll.Click
        ChangeRunningValue(True)
    End Sub

    Private Sub bnAllCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAllCancel.Click
        ChangeRunningValue(False)
    End Sub

    Private Sub ChangeRunningValue(ByVal RunValue As Boolean)
        Dim drS, dr As DataRow

        ' bmMaster.Position is used directly as an index into Rows, which assumes the bound view
        ' keeps the table's order, with no sort or filter.
        drS = dsSY130.Tables("Users").Rows(bmMaster.Position)

        Dim i As Integer
        Dim Rows() As DataRow
        Rows = drS.GetChildRows("UsersUserAuthority")

        For i = 0 To Rows.Length - 1
            dr = Rows(i)
            ' Sets Running on every authority row of the current user, which the bound grid then
            ' shows.
            dr.Item("Running") = RunValue
        Next i

    End Sub


    Private Sub bnInsertSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnInsertSingle.Click
        Dim LocationX As Integer
        Dim LocationY As Integer
        Dim fSelectData As WINBase.frmSelectData
        ' The popup is placed below txUserID: its screen position is the sum of the form, group
        ' box and text box locations, and sender.Height is added to the Y value.
        LocationX = 3 + Me.Location.X + GroupBox1.Location.X + txUserID.Location.X
        LocationY = 23 + Me.Location.Y + GroupBox1.Location.Y + txUserID.Location.Y + sender.Height
        fSelectData = New WINBase.frmSelectData(LocationX, LocationY, "Modules")
        fSelectData.SetParentForm = Me
        If fSelectData.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' An empty DataID is ignored here, because the empty string is the value bnInsertAll
            ' passes.
            If fSelectData.DataID <> "" Then
                RunInsertUserAuthority(fSelectData.DataID)
            End If
        End If
    End Sub

    Private Sub bnInsertAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnInsertAll.Click
        ' Passes an empty module ID, the case that bnInsertSingle never sends.
        RunInsertUserAuthority("")
    End Sub

    Private Sub RunInsertUserAuthority(ByVal ModuleID As String)
        If objSY130.InsertUserAuthority(txUserID.Text.Trim, ModuleID) = True Then
            ' RunLoadData replaces bmMaster, so the position is saved first and then applied to
            ' the new manager, after DataEditing puts the form back into edit mode.
            Dim iCurrent As Integer = bmMaster.Position
            RunLoadData()
            DataEditing()
            bmMaster.Position = iCurrent
        End If
    End Sub


    Private Sub dtUsersDetail_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles dtUsersDetail.ColumnChanged
    End Sub

End Class
