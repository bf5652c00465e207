' Collects delivery search criteria for a query dialog built on QueryFormBase, and exposes each
' one through a read-only property that returns the raw control text. One shared handler copies
' each date picker's value, formatted by SBPDAL.Utility, into its paired text box. A mouse-down on
' a lookup combo opens frmSelectData just below that combo and writes the chosen value back into
' the matching text box.
Imports SBPDAL
Imports WINBase
Imports MidaTo

Public Class frmDeliveryQuery
    Inherits QueryFormBase

#Region "Query Result"

    Friend ReadOnly Property BegDate() As String
        Get
            Return txBegDate.Text
        End Get
    End Property

    Friend ReadOnly Property EndDate()
        Get
            Return txEndDate.Text
        End Get
    End Property

    Friend ReadOnly Property DeliveryProperty() As String
        Get
            Dim strResult As String = ""
            ' SelectedIndex is zero-based, so the result is a one-based number converted to text;
            ' index 0 gives "1", and no selection (-1) gives "".
            If txDeliveryProperty.SelectedIndex >= 0 Then strResult = txDeliveryProperty.SelectedIndex + 1
            Return strResult
        End Get
    End Property

    Friend ReadOnly Property BegID() As String
        Get
            Return txBegDeliveryID.Text
        End Get
    End Property

    Friend ReadOnly Property EndID() As String
        Get
            Return txEndDeliveryID.Text
        End Get
    End Property

    Friend ReadOnly Property CutomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property

    Friend ReadOnly Property BegInvNo() As String
        Get
            Return txBegInvNo.Text
        End Get
    End Property

    Friend ReadOnly Property EndInvNo() As String
        Get
            Return txEndInvNo.Text
        End Get
    End Property

    Friend ReadOnly Property BegInvDate() As String
        Get
            Return txBegInvDate.Text
        End Get
    End Property

    Friend ReadOnly Property EndInvDate() As String
        Get
            Return txEndInvDate.Text
        End Get
    End Property

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' One handler serves all four pickers and routes by control Name, so a picker whose name is
    ''' not listed here updates nothing.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged, dtEndDate.ValueChanged, dtBegInvDate.ValueChanged, dtEndInvDate.ValueChanged
        Dim strDate As String
        Dim objUtility As New SBPDAL.Utility
        strDate = objUtility.FormatDateString(sender.text)
        Select Case CType(sender, System.Windows.Forms.DateTimePicker).Name
            Case "dtBegDate"
                txBegDate.Text = strDate
            Case "dtEndDate"
                txEndDate.Text = strDate
            Case "dtBegInvDate"
                txBegInvDate.Text = strDate
            Case "dtEndInvDate"
                txEndInvDate.Text = strDate
        End Select
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' X uses the offsets of GroupBox1 and txCustomerName for every combo, while Y adds the
        ' clicked combo's own top and height, so the popup opens under the combo that was clicked.
        Dim intX As Integer = 3 + Me.Location.X + Me.GroupBox1.Location.X + Me.txCustomerName.Location.X, intY As Integer = 23 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height, frmSelectData As frmSelectData
        ' Mid drops the first three characters of the name, so "cboCustomerName" passes
        ' "CustomerName" to the selector.
        frmSelectData = New frmSelectData(intX, intY, Mid(sender.name, 4))
        frmSelectData.SetParentForm = Me
        Select Case sender.name
            Case "cboCustomerName"
                ' The customer lookup starts with an empty OriDataID, while the ID lookups pass
                ' the trimmed current text.
                frmSelectData.OriDataID = ""
                ' A value is applied only on OK with a non-empty DataID; the customer field takes
                ' DataName, whereas the ID fields take DataID.
                If frmSelectData.ShowDialog() = DialogResult.OK AndAlso frmSelectData.DataID <> "" Then
                    Me.txCustomerName.Text = frmSelectData.DataName
                    Me.txCustomerName.Focus()
                End If
            Case "cboBegDeliveryID"
                frmSelectData.OriDataID = Me.txBegDeliveryID.Text.Trim
                If frmSelectData.ShowDialog() = DialogResult.OK AndAlso frmSelectData.DataID <> "" Then
                    Me.txBegDeliveryID.Text = frmSelectData.DataID
                    Me.txBegDeliveryID.Focus()
                End If
            Case "cboEndDeliveryID"
                frmSelectData.OriDataID = Me.txEndDeliveryID.Text.Trim
                If frmSelectData.ShowDialog() = DialogResult.OK AndAlso frmSelectData.DataID <> "" Then
                    Me.txEndDeliveryID.Text = frmSelectData.DataID
                    Me.txEndDeliveryID.Focus()
                End If

        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmSelectData.Dispose()
    End Sub

    Private Sub cboCustomerName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerName.MouseDown, cboBegDeliveryID.MouseDown, cboEndDeliveryID.MouseDown
        ShowSelectForm(sender)
    End Sub


End Class
