Imports WINBase

''' <summary>
''' 報價單查詢: the filters frmQuotation.RunLookupData copies into QuotationOrder after OK;
''' CutomerAttribName keeps the spelling its caller uses.
''' </summary>
Public Class frmQuotationQuery
    Inherits WINBase.QueryFormBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Query Result"
    ''' <summary>
    ''' The filters are returned as the user left them, untrimmed.
    ''' </summary>
    Friend ReadOnly Property BegID() As String
        Get
            Return txBegQuotationNo.Text
        End Get
    End Property

    Friend ReadOnly Property EndID() As String
        Get
            Return txEndQuotationNo.Text
        End Get
    End Property

    Friend ReadOnly Property BegDate() As String
        Get
            Return txBegDate.Text
        End Get
    End Property

    Friend ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property

    Friend ReadOnly Property CustomerID() As String
        Get
            Return txCustomerID.Text
        End Get
    End Property

    Friend ReadOnly Property CutomerAttribName() As String
        Get
            Return txCustomerAttribName.Text
        End Get
    End Property

    ''' <summary>The salesman's Chinese name (matched with LIKE).</summary>
    Friend ReadOnly Property ChineseName() As String
        Get
            Return txChineseName.Text
        End Get
    End Property
#End Region

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' EndDate and BegDate read the text boxes, so the last date picked or typed is the one
        ' used.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub cboCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles cboCustomerID.MouseDown, cboCustomerName.MouseDown, cboBegQuotationNo.MouseDown, cboEndQuotationNo.MouseDown, cboSalesManID.MouseDown
        ' As in the print dialog, x follows the txCustomerID column and y follows the pressed
        ' button's bottom edge plus 23. E.g. form top 50, GroupBox1 top 8 and a button at Y 70, 21
        ' high, give y 172.
        Dim x As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txCustomerID.Location.X
        Dim y As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from 4 drops "cbo": BegQuotationNo, EndQuotationNo, CustomerID, CustomerName, SalesManID.
        Dim Lsf As New frmSelectData(x, y, Mid(sender.name, 4))
        ' byName starts True, so only the name and salesman buttons keep it; each ID case clears
        ' it explicitly.
        Dim box As TextBox, byName As Boolean = True
        Select Case CStr(sender.name)
            Case "cboCustomerName" : box = txCustomerAttribName
            ' SalesManID passes through frmSelectData's kind mapping unchanged. Its DataName, the
            ' list's second column, lands in the Chinese-name filter.
            Case "cboSalesManID" : box = txChineseName
            Case "cboBegQuotationNo" : box = txBegQuotationNo : byName = False
            Case "cboEndQuotationNo" : box = txEndQuotationNo : byName = False
            ' Case Else is cboCustomerID, whose box holds an ID and so can be preselected in the
            ' list.
            Case Else : box = txCustomerID : byName = False
        End Select
        Lsf.SetParentForm = Me
        ' Name filters hold names, which never match the first column (the ID), so they are not
        ' passed for preselection.
        Lsf.OriDataID = IIf(byName, "", box.Text.Trim)
        ' A cancelled lookup or an empty list leaves DataID "", and the box keeps its text.
        If Lsf.ShowDialog() = DialogResult.OK AndAlso Lsf.DataID <> "" Then
            ' Name filters take the picked name, the others the ID.
            box.Text = IIf(byName, Lsf.DataName, Lsf.DataID)
            box.Focus()
        End If
        ' The form is disposed by hand because a dialog ended by ShowDialog is hidden, not
        ' disposed.
        Lsf.Dispose()
    End Sub

End Class
