' Collects the criteria for printing customer labels: an ID range, a unify number, an attribute
' name, the address and receiver choices and the label size. On load it restores saved defaults
' from company data. Clicking one of three lookup combo boxes opens a selection popup instead of a
' dropdown. Printing saves the current choices as new defaults, then opens ReportForm modally with
' this form passed in. The Friend properties return the current entries as strings.
Imports SBPDAL
Imports WINBase
Imports MidaTo

Public Class frmCustLabel
    Inherits WINBase.PrintFormBase

#Region " 程式自動建立的程式碼 "

    Public Sub New()
        MyBase.New()

        ' 在 InitializeComponent() 呼叫之後加入任何建構函式程式碼
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Returns the untrimmed text, although the lookup popup is given a trimmed copy.
    ''' </summary>
    Friend ReadOnly Property BegID() As String
        Get
            Return txBegID.Text
        End Get
    End Property

    Friend ReadOnly Property EndID() As String
        Get
            Return txEndID.Text
        End Get
    End Property

    Friend ReadOnly Property UnifyNo() As String
        Get
            Return txUnifyNo.Text
        End Get
    End Property

    Friend ReadOnly Property CustomerAttribName() As String
        Get
            Return txCustomerAttribName.Text
        End Get
    End Property

    ''' <summary>
    ''' Gives the selected index as text, for example "1" for the second entry, or "-1" when nothing
    ''' is selected.
    ''' </summary>
    Friend ReadOnly Property AddressType() As String
        Get
            Return CStr(cboAddress.SelectedIndex)
        End Get
    End Property

    Friend ReadOnly Property ReceiverType() As String
        Get
            Return CStr(cboReceiver.SelectedIndex)
        End Get
    End Property

    Friend ReadOnly Property ReceiverName() As String
        Get
            Return txtReceiver.Text
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other choice properties, this one returns the raw Integer index.
    ''' </summary>
    Public ReadOnly Property PageSize() As Integer
        Get
            Return cboPageSize.SelectedIndex
        End Get
    End Property

    ''' <summary>
    ''' One handler serves all three lookup combo boxes, so the sender's name decides which text box
    ''' gets the result.
    ''' </summary>
    Private Sub cboBegCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegCustomerID.MouseDown, cboEndCustomerID.MouseDown, cboCustomerName.MouseDown
        ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        ' X is always aligned with txBegID's column, whichever control was clicked. Y places the
        ' popup just below the clicked control. The sender is late-bound here.
        Dim intStartX As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        Dim intStartY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 drops the "cbo" prefix, so "cboBegCustomerID" passes "BegCustomerID"
        ' to the popup.
        Dim showform As New frmSelectData(intStartX, intStartY, Mid(sender.name, 4))
        Dim SenderName As String
        showform.SetParentForm = Me
        SenderName = sender.name

        Select Case SenderName
            Case "cboCustomerName"
                ' The name lookup starts with no preselected ID. The ID lookups pass the current
                ' trimmed text instead.
                showform.OriDataID = ""
                Select Case showform.ShowDialog()
                    Case Windows.Forms.DialogResult.OK
                        ' OK with an empty DataID leaves the text box unchanged. On success this
                        ' case writes DataName, not DataID.
                        If showform.DataID <> "" Then
                            txCustomerAttribName.Text = showform.DataName
                            txCustomerAttribName.Focus()
                        End If
                End Select
            Case "cboBegCustomerID"
                showform.OriDataID = txBegID.Text.Trim
                Select Case showform.ShowDialog()
                    Case Windows.Forms.DialogResult.OK
                        If showform.DataID <> "" Then
                            txBegID.Text = showform.DataID
                            txBegID.Focus()
                        End If
                End Select
            Case "cboEndCustomerID"
                showform.OriDataID = txEndID.Text.Trim
                Select Case showform.ShowDialog()
                    Case Windows.Forms.DialogResult.OK
                        If showform.DataID <> "" Then
                            txEndID.Text = showform.DataID
                            txEndID.Focus()
                        End If
                End Select
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        showform.Dispose()
    End Sub

    Private Sub frmCustLabel_PrintOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click

        Dim Pubobj As New MidaTo.MidaToObj

        ' These keys match the ones read in Load, so the next time the form opens it restores
        ' these choices.
        Pubobj.UpdateSingleParameter("comAddressType", cboAddress.SelectedIndex.ToString)
        Pubobj.UpdateSingleParameter("comReceiverType", cboReceiver.SelectedIndex.ToString)
        Pubobj.UpdateSingleParameter("comReceiverName", txtReceiver.Text)
        Pubobj.UpdateSingleParameter("comLabelSize", cboPageSize.SelectedIndex)

        With New ReportForm(Me)
            .ShowDialog(Me)
            .Dispose()
        End With

    End Sub

    Private Sub cboReceiver_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReceiver.SelectedIndexChanged

        ' Only the fourth receiver entry (index 3) allows a typed receiver name. Every other
        ' choice disables the box.
        txtReceiver.Enabled = (cboReceiver.SelectedIndex = 3)

    End Sub

    Private Sub frmCustLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strData As String
        Dim compData As New SetParameter

        strData = ""
        'initial default value
        strData = compData.GetCompanyData("comAddressType")
        ' An unset value falls back to 0, which selects the first entry. A stored "2" selects the
        ' third entry.
        strData = IIf(strData = "", 0, strData)
        cboAddress.SelectedIndex = CInt(strData)

        strData = compData.GetCompanyData("comReceiverType")
        strData = IIf(strData = "", 0, strData)
        ' Setting the index raises SelectedIndexChanged, so txtReceiver's enabled state matches
        ' the restored choice.
        cboReceiver.SelectedIndex = CInt(strData)

        strData = compData.GetCompanyData("comLabelSize")
        strData = IIf(strData = "", 0, strData)
        cboPageSize.SelectedIndex = CInt(strData)

        ' The receiver name has no fallback, so an unset value leaves the box empty.
        strData = compData.GetCompanyData("comReceiverName")
        txtReceiver.Text = strData

    End Sub
End Class
