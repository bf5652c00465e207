''' <summary>
''' Collects report criteria (a date range, a product ID range, a cost-type index and an ordering
''' choice) and exposes them through read-only properties. Date pickers copy their values into text
''' boxes, and a mouse-down on either product combo opens a selection dialog that fills the matching
''' text box. On load the cost type comes from company data, and the print event opens a
''' ReportFormCS that is given this form.
''' </summary>
Public Class frmCS230Dlg
    Inherits WINBase.PrintFormBase


#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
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
    ''' Returns the selected index converted to text, so index 1 becomes "1" and no selection
    ''' becomes "-1".
    ''' </summary>
    Public ReadOnly Property CostType() As String
        Get
            Return cboCostType.SelectedIndex
        End Get
    End Property
    Public ReadOnly Property OrderName() As String
        Get
            Return cboOrder.SelectedItem
        End Get
    End Property
#End Region

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' Keeps the text box in step with the picker each time its value changes.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegProductID.MouseDown, cboEndProductID.MouseDown
        ShowSelectForm(sender)
    End Sub

#Region " ShowSelectForm "
    Private Sub ShowSelectForm(ByVal sender As Object)
        ' Both combos use txBegProductID's X, so the dialog lines up under the product text boxes.
        ' Y is placed just below whichever combo was clicked.
        Dim x% = 3 + Me.Location.X + GroupBox1.Location.X + txBegProductID.Location.X
        Dim y% = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 7 drops the six-character "cboBeg" or "cboEnd" prefix, so both combos
        ' pass "ProductID".
        Dim FrmSel As New WINBase.frmSelectData(x, y, Mid(sender.name, 7))
        FrmSel.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboBegProductID"
                FrmSel.OriDataID = txBegProductID.Text
                If FrmSel.ShowDialog = DialogResult.OK Then
                    ' An empty selection leaves the existing ID untouched.
                    If FrmSel.DataID <> "" Then
                        txBegProductID.Text = FrmSel.DataID
                        txBegProductID.Focus()
                    End If
                End If
            Case "cboEndProductID"
                FrmSel.OriDataID = txEndProductID.Text.Trim
                If FrmSel.ShowDialog = DialogResult.OK Then
                    If FrmSel.DataID <> "" Then
                        txEndProductID.Text = FrmSel.DataID
                        txEndProductID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        FrmSel.Dispose()
    End Sub
#End Region

    Private Sub frmCS230Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.PrintOK_Click
        Dim frm As New ReportFormCS(CType(Me, System.Windows.Forms.Form))
        frm.Show()
    End Sub

    Private Sub frmCS230Dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stype As String = New SBPDAL.SetParameter().GetCompanyData("comCostType")
        ' An empty setting falls back to index 0. Otherwise the text is implicitly converted to an
        ' index on the next line, so non-numeric text would throw there.
        stype = IIf(stype = "", 0, stype)
        cboCostType.SelectedIndex = stype
        cboOrder.SelectedIndex = 0
    End Sub
End Class
