' Maintains rows of the Modules table in a single-record form built on SingleFormBase. RunLoadData
' builds a fresh dataset from objSY118, binds GroupBox1's text boxes, cboID and DataGrid1 to it,
' and then registers it with the base class. RunLookupData copies filters from a query dialog into
' objSY118 before reloading. RunControlEnabled allows the ID text box only when adding a record
' and allows cboID otherwise. The combo's events hide txModuleID while the list is open.
Imports SBPDAL.DALType
Imports SBPDAL.Utility
Imports WINBase
Imports SBPDAL
Imports SBPIDAL
Imports System.Data.SqlClient
Imports System.Math

Public Class frmSY118
    Inherits WINBase.SingleFormBase

#Region " Windows Form Designer generated code "
    Private objSY118 As New SBPDAL.SY118()
    Private objUti As New SBPDAL.Utility()
    Private dsSY118 As DataSet
    Private bmMaster As BindingManagerBase

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定

        Me.InitButtonHide(ButtonType.BarcodeBtn)
        Me.InitButtonHide(ButtonType.SignBtn)
        Me.InitButtonHide(ButtonType.CopyBtn)
    End Sub

#End Region

    Private Sub frmSY118_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetGridUIFormat(Me.DataGrid1)

        Me.SetTextBoxSelectionLength(Me.GroupBox1)
    End Sub

    Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Enter
                ' Because ValueMember is ModuleID, a typed ID selects the matching list entry.
                Me.cboID.SelectedValue = Me.cboID.Text
                Me.txModuleID.Visible = True
                Me.txModuleID.Focus()
        End Select
    End Sub

    Private Sub cboID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.DropDown
        Me.txModuleID.Visible = False
    End Sub

    Private Sub cboID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted
        Me.txModuleID.Visible = True
        Me.txModuleID.Focus()
    End Sub

    Protected Overrides Sub RunLoadData()
        Me.dsSY118 = CType(Me.objSY118.CreateDataSet(), SBPDAL.dsSY118)

        Dim txTextBox As TextBox
        For Each objControl As Object In Me.GroupBox1.Controls
            ' The exact type name is checked, so subclasses of TextBox are not bound.
            If UCase(objControl.GetType().Name) = "TEXTBOX" Then
                txTextBox = CType(objControl, System.Windows.Forms.TextBox)
                txTextBox.DataBindings.Clear()
                ' Mid drops the first two characters of the name, so txModuleName binds to
                ' Modules.ModuleName. Every plain text box in the group needs a column with the
                ' matching name.
                txTextBox.DataBindings.Add(New Binding("Text", dsSY118, "Modules." + Mid(txTextBox.Name, 3)))
            End If
        Next
        Me.cboID.DataSource = Me.dsSY118
        Me.cboID.DisplayMember = "Modules.ModuleID"
        Me.cboID.ValueMember = "Modules.ModuleID"

        ' Mono's DataGrid drops the designer's columns when a new DataSource comes while it is bound.
        Me.DataGrid1.SetDataBinding(Nothing, Me.DataGrid1.DataMember)
        Me.DataGrid1.DataSource = Me.dsSY118
        Me.DataGrid1.DataMember = "Modules"

        Me.bmMaster = Me.BindingContext(Me.dsSY118, "Modules")

        ' The base class uses this dataset, table and DAL for its data operations.
        Me.InitDataAccessObject(Me.dsSY118, "Modules", CType(Me.objSY118, IDAL))

        Me.txModuleID.Focus()
    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objErrorCatch As New ErrorCatch
        Dim strFieldName As String

        ' The column ID is turned into a readable field name before the base message shows it.
        strFieldName = objErrorCatch.GetCHFieldName(ColumnID)

        MyBase.ShowMessageNoNullAllowed(strFieldName)
    End Sub

    Protected Overrides Sub RunLookupData()
        Dim objResult As DialogResult
        Dim frmQuery As New frmSY118Query()

        objResult = frmQuery.ShowDialog()

        If (objResult = DialogResult.OK) Then
            With Me.objSY118
                .BegID = frmQuery.BegID
                .EndID = frmQuery.EndID
                .ModuleName = frmQuery.ModuleName
            End With
        End If

        ' This reload also runs when the dialog is cancelled, using any filters left from an
        ' earlier lookup.
        Me.RunLoadData()
    End Sub

    Protected Overrides Sub RunControlEnabled()
        Me.SetControlEnabled(Me.GroupBox1)

        ' The ID can be typed only for a new record. At all other times it is chosen through
        ' cboID.
        Me.txModuleID.Enabled = (Me.CurrActionMode = FormActionMode.NewMode)
        Me.cboID.Enabled = (Me.CurrActionMode <> FormActionMode.NewMode)
    End Sub
End Class
