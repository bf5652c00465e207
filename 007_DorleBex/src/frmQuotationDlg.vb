Imports WINBase

''' <summary>
''' 報價單列印: the quotation print criteria. ReportForm reads them by this class name into
''' QUReport "QuotationReport"; CutomerAttribName keeps the spelling its callers use.
''' </summary>
Public Class frmQuotationDlg
    Inherits WINBase.PrintFormBase

#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region " Property "
    ''' <summary>
    ''' Each filter property hands back its text box as the user left it, untrimmed.
    ''' </summary>
    Public ReadOnly Property BegID() As String
        Get
            Return txBegQuotationNo.Text
        End Get
    End Property

    Public ReadOnly Property EndID() As String
        Get
            Return txEndQuotationNo.Text
        End Get
    End Property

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

    Public ReadOnly Property CustomerID() As String
        Get
            Return txCustomerID.Text
        End Get
    End Property

    Public ReadOnly Property CutomerAttribName() As String
        Get
            Return txCustomerAttribName.Text
        End Get
    End Property

    ''' <summary>True prints only the quotations not yet turned into a delivery.</summary>
    Public ReadOnly Property Chk() As Boolean
        Get
            Return chkNoDelivery.Checked
        End Get
    End Property
#End Region

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' The picker only feeds the text box. BegDate reads the box, so whichever came last, a
        ' pick or a typed value, is used.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub cboCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles cboCustomerID.MouseDown, cboCustomerName.MouseDown, cboBegQuotationNo.MouseDown, cboEndQuotationNo.MouseDown
        ' The popup's left edge lines up with the txCustomerID column whichever button was
        ' pressed, and its top sits under the pressed button. E.g. form at (100, 50), GroupBox1 at
        ' (16, 8), txCustomerID.X 120 and a button at Y 40, 21 high, give x 239, y 142.
        Dim x As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txCustomerID.Location.X
        Dim y As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from 4 drops "cbo": BegQuotationNo, EndQuotationNo, CustomerID or CustomerName.
        Dim Lsf As New frmSelectData(x, y, Mid(sender.name, 4))
        Dim box As TextBox
        ' Case Else is cboCustomerName, whose value goes to the customer-name filter.
        Select Case CStr(sender.name)
            Case "cboBegQuotationNo" : box = txBegQuotationNo
            Case "cboEndQuotationNo" : box = txEndQuotationNo
            Case "cboCustomerID" : box = txCustomerID
            Case Else : box = txCustomerAttribName
        End Select
        Lsf.SetParentForm = Me
        ' frmSelectData matches OriDataID against the first column, the ID, so a name would never
        ' preselect a row and is not passed.
        Lsf.OriDataID = IIf(box Is txCustomerAttribName, "", box.Text.Trim)
        ' Cancel, or OK on an empty list, leaves DataID "" and the box unchanged.
        If Lsf.ShowDialog() = DialogResult.OK AndAlso Lsf.DataID <> "" Then
            ' The name filter takes the picked name, the others the ID.
            box.Text = IIf(box Is txCustomerAttribName, Lsf.DataName, Lsf.DataID)
            box.Focus()
        End If
        ' A form shown with ShowDialog is only hidden when it ends, so it is disposed here after
        ' its values are read.
        Lsf.Dispose()
    End Sub

    Private Sub frmQuotationDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' The report window gets this dialog and reads the criteria from it. It is shown modeless,
        ' so each OK opens another window.
        Dim rptForm As New ReportForm(Me)
        rptForm.Show()
    End Sub

End Class
