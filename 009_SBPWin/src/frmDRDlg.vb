' A print-criteria dialog built on PrintFormBase that collects date, delivery ID, customer and
' invoice ranges plus page-size and limit-date options, and exposes them as properties. On load it
' restores the page-size index and limit-date flag from company parameters. When the base form
' raises PrintOK_Click it saves those two values back and opens a ReportForm that is given this
' dialog. Date pickers copy their value into the text boxes the properties read, and mouse-down on
' three lookup combos opens a selection popup whose choice is written back into the matching text
' box.
Imports SBPDAL
Imports MidaTo
Imports WINBase

Public Class frmDRDlg
    Inherits WINBase.PrintFormBase

    Private objSetParameter As New SBPDAL.SetParameter
    Private objPub As New MidaTo.MidaToObj
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' 是否顯示收款期限
    ''' </summary>
    Public ReadOnly Property IsShowLimitDate() As Boolean
        Get
            Return chkIsShosLimitDate.Checked
        End Get
    End Property

    Public ReadOnly Property PageSize() As Integer
        Get
            ' Returns the combo's index rather than a size. It is -1 when nothing is selected, and
            ' the same index is stored as comPrintSize when printing.
            Return cboPageSize.SelectedIndex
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

    Public Property BegDeliveryID() As String
        Get
            Return txBegDeliveryID.Text
        End Get
        Set(ByVal Value As String)
            txBegDeliveryID.Text = Value
        End Set
    End Property

    Public Property EndDeliveryID() As String
        Get
            Return txEndDeliveryID.Text
        End Get
        Set(ByVal Value As String)
            txEndDeliveryID.Text = Value
        End Set
    End Property

    Public ReadOnly Property CustomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property

    Public ReadOnly Property DeliveryProperty() As String
        Get
            ' Gives the one-based position of the selection as text, or an empty string when
            ' nothing is selected. For example, the third item (index 2) yields "3".
            If txDeliveryProperty.SelectedIndex < 0 Then
                Return ""
            Else
                Return (txDeliveryProperty.SelectedIndex + 1)
            End If
        End Get
    End Property

    Public ReadOnly Property BegInv() As String
        Get
            Return txBegInv.Text
        End Get
    End Property

    Public ReadOnly Property EndInv() As String
        Get
            Return txEndInv.Text
        End Get
    End Property

    Public ReadOnly Property BegInvDate() As String
        Get
            Return txBegInvDate.Text
        End Get
    End Property

    Public ReadOnly Property EndInvDate() As String
        Get
            Return txEndInvDate.Text
        End Get
    End Property

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' The properties read the text box rather than the picker, so a date picked here and a
        ' date typed by hand feed the same BegDate value.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub dtBegInvDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegInvDate.ValueChanged
        txBegInvDate.Text = Format(dtBegInvDate.Text, "Short Date")
    End Sub

    Private Sub dtEndInvDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndInvDate.ValueChanged
        txEndInvDate.Text = Format(dtEndInvDate.Text, "Short Date")
    End Sub

    Private Sub ShowSelectForm(ByVal sender)
        Dim ShiftWidth As Integer = 3
        ' Every popup is lined up with txCustomerName's left edge whichever combo was clicked. Its
        ' vertical position is taken from the clicked control so the popup opens just below it.
        Dim intX As Integer = ShiftWidth + Me.Location.X + Me.GroupBox1.Location.X + txCustomerName.Location.X
        Dim intY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        Dim strAppName As String
        ' Strips the control prefix to get the lookup name. "cboCustomerName" from position 4
        ' gives "CustomerName". "cboBegDeliveryID" or "cboEndDeliveryID" from position 7 gives
        ' "DeliveryID".
        If sender.name = "cboCustomerName" Then
            strAppName = Mid(sender.name, 4)
        Else
            strAppName = Mid(sender.name, 7)
        End If

        Dim frmSelect As frmSelectData = New frmSelectData(intX, intY, strAppName)

        frmSelect.SetParentForm = Me
        Dim strControlName As String = sender.name
        Select Case strControlName

            Case "cboCustomerName"
                ' The customer lookup opens with no preselection. The delivery lookups pass the
                ' current trimmed text as OriDataID instead.
                frmSelect.OriDataID = ""
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        ' The customer box receives DataName, while the delivery boxes receive
                        ' DataID. The non-empty DataID check still decides whether anything is
                        ' written.
                        txCustomerName.Text = frmSelect.DataName
                        txCustomerName.Focus()
                    End If
                End If

            Case "cboBegDeliveryID"
                frmSelect.OriDataID = txBegDeliveryID.Text.Trim
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        txBegDeliveryID.Text = frmSelect.DataID
                        txBegDeliveryID.Focus()
                    End If
                End If

            Case "cboEndDeliveryID"
                frmSelect.OriDataID = txEndDeliveryID.Text.Trim
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        txEndDeliveryID.Text = frmSelect.DataID
                        txEndDeliveryID.Focus()
                    End If
                End If

        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' the selection has been read.
        frmSelect.Dispose()

    End Sub

    ''' <summary>
    ''' One handler serves all three lookup combos, and the sender's name selects the branch in
    ''' ShowSelectForm.
    ''' </summary>
    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerName.MouseDown, cboEndDeliveryID.MouseDown, cboBegDeliveryID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub frmDRDlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        ' Saved before the report opens so the next LoadDefValue call restores these choices.
        objPub.UpdateSingleParameter("comPrintSize", cboPageSize.SelectedIndex)
        objPub.UpdateSingleParameter("comIsShowLimitDate", chkIsShosLimitDate.Checked)


        Dim rptfrmMain As New ReportForm(Me)
        ' Shown modally with this dialog as owner, so the dialog waits until the report closes
        ' before disposing it.
        rptfrmMain.ShowDialog(Me)
        rptfrmMain.Dispose()

    End Sub


    Private Sub frmDRDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDefValue()

    End Sub

    Friend Sub LoadDefValue()
        Dim comPrintSize As String = objSetParameter.GetCompanyData("comPrintSize")
        ' A missing page-size value falls back to index 0, and CInt then converts the stored text
        ' to the combo index.
        comPrintSize = IIf(comPrintSize = "", 0, comPrintSize)
        cboPageSize.SelectedIndex = CInt(comPrintSize)
        ' Lower-casing lets a stored "True" match. An empty value defaults to checked, and any
        ' text other than "true" leaves the box unchecked.
        Dim comIsShowLimitDate As String = objSetParameter.GetCompanyData("comIsShowLimitDate").ToLower()
        comIsShowLimitDate = IIf(comIsShowLimitDate = "", "true", comIsShowLimitDate)
        chkIsShosLimitDate.Checked = comIsShowLimitDate = "true"
    End Sub

End Class
