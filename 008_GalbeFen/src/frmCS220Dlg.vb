''' <summary>
''' CS220 成本明細帳: the cost ledger criteria, frmCS230Dlg without the ordering. ReportFormCS
''' reads BegDate, EndDate, BegID, EndID and CostType by this class name.
''' </summary>
Public Class frmCS220Dlg
    Inherits WINBase.PrintFormBase

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' MyBase.New runs first, so PrintFormBase finishes its own setup before InitializeComponent
    ''' builds this dialog's controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

#Region "property"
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
    Public ReadOnly Property BegID() As String
        Get
            Return txBegProductID.Text
        End Get
    End Property
    Public ReadOnly Property EndID() As String
        Get
            Return txEndProductID.Text
        End Get
    End Property
    ''' <summary>
    ''' The combo position is returned as text; with nothing selected SelectedIndex is -1, so the
    ''' value is "-1".
    ''' </summary>
    Public ReadOnly Property CostType() As String
        Get
            ' "0" monthly, "1" yearly weighted average.
            Return CStr(cboCostType.SelectedIndex)
        End Get
    End Property
#End Region

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' The picker's date is copied into the text box, and BegDate returns that text box's
        ' contents.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegProductID.MouseDown, cboEndProductID.MouseDown
        ' Both lookup buttons use the Beg text box's X, so the popup always lines up with it; only
        ' Y follows the clicked button's own row.
        Dim x% = 3 + Me.Location.X + GroupBox1.Location.X + txBegProductID.Location.X
        Dim y% = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from 7 drops "cboBeg"/"cboEnd": both pass "ProductID".
        Dim FrmSel As New WINBase.frmSelectData(x, y, Mid(sender.name, 7))
        ' This picks the text box that belongs to the clicked button; it receives the lookup
        ' result.
        Dim box As TextBox = IIf(sender Is cboBegProductID, txBegProductID, txEndProductID)
        FrmSel.SetParentForm = Me
        ' The lookup opens with the current entry as its starting selection.
        FrmSel.OriDataID = box.Text.Trim
        ' Cancel, or OK with an empty DataID, leaves the text box unchanged.
        If FrmSel.ShowDialog = DialogResult.OK AndAlso FrmSel.DataID <> "" Then
            box.Text = FrmSel.DataID
            box.Focus()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        FrmSel.Dispose()
    End Sub

    Private Sub frmCS220Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.PrintOK_Click
        ' Show is modeless, so this dialog stays open and can start another report with new
        ' criteria.
        Dim frm As New ReportFormCS(CType(Me, System.Windows.Forms.Form))
        frm.Show()
    End Sub

    Private Sub frmCS220Dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The company's default cost method preselects the combo, and the user can still change it
        ' before printing; a value of "1", for example, selects the yearly method.
        Dim stype As String = New SBPDAL.SetParameter().GetCompanyData("comCostType")
        ' An empty company setting falls back to monthly.
        cboCostType.SelectedIndex = IIf(stype = "", 0, stype)
    End Sub
End Class
