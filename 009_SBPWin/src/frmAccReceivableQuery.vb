''' <summary>
''' Holds report criteria as ten text boxes exposed through read-only string properties. Date
''' pickers and pop-up selection dialogs fill those boxes, and typing in them works as well. Each
''' picker copies its date into the matching box. A mouse press on any of six combo boxes opens a
''' selection dialog placed under that combo, and the returned ID or name is written into the
''' matching box.
''' </summary>
Public Class frmAccReceivableQuery

    Public Sub New()
        MyBase.New()

        '此為 Windows 表單設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' The text is returned exactly as typed or filled in, untrimmed. Nothing checks that it is a
    ''' date, or that a begin value is not after its end value.
    ''' </summary>
    Public ReadOnly Property BegDate() As String
        Get
            Return Me.txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As String
        Get
            Return Me.txEndDate.Text
        End Get
    End Property
    Public ReadOnly Property BegID() As String
        Get
            Return Me.txBegID.Text
        End Get
    End Property

    Public ReadOnly Property EndID() As String
        Get
            Return Me.txEndID.Text
        End Get
    End Property
    Public ReadOnly Property CustomerName() As String
        Get
            Return Me.txCustomerName.Text
        End Get
    End Property
    Public ReadOnly Property BankID() As String
        Get
            Return Me.txBankID.Text
        End Get
    End Property
    Public ReadOnly Property BegDueDate() As String
        Get
            Return Me.txBegDueDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDueDate() As String
        Get
            Return Me.txEndDueDate.Text
        End Get
    End Property
    Public ReadOnly Property BegCheckNo() As String
        Get
            Return Me.txBegCheckNo.Text
        End Get
    End Property

    Public ReadOnly Property EndCheckNo() As String
        Get
            Return Me.txEndCheckNo.Text
        End Get
    End Property


    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' The picker only feeds the text box, and BegDate reads that box. Focus then moves to the
        ' box, so later typing overrides the picked date.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
        txBegDate.Focus()
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
        txEndDate.Focus()
    End Sub

    Private Sub dtBegDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDueDate.ValueChanged
        txBegDueDate.Text = Format(dtBegDueDate.Text, "Short Date")
        txBegDueDate.Focus()
    End Sub

    Private Sub dtEndDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDueDate.ValueChanged
        txEndDueDate.Text = Format(dtEndDueDate.Text, "Short Date")
        txEndDueDate.Focus()
    End Sub

    ''' <summary>
    ''' One handler serves all six combo boxes and passes the untyped sender on. The dialog
    ''' therefore opens on a mouse press rather than through the combo's own drop-down.
    ''' </summary>
    Private Sub cboBegRecCheckNo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegReceiveID.MouseDown, cboEndReceiveID.MouseDown, cboBegRecCheckNo.MouseDown, cboEndRecCheckNo.MouseDown, cboBankID.MouseDown, cboCustomerName.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' X always lines up with txCustomerName, whichever combo was clicked, while Y follows the
        ' clicked combo. For example, with the form at Y 100, GroupBox1 at 10 and a combo at Y 40
        ' with height 20, Y is 23+100+10+40+20 = 193.
        Dim tmpPosX As Integer = 3 + Me.Location.X + Me.GroupBox1.Location.X + Me.txCustomerName.Location.X
        ' sender is Object, so Location, Height and name are late-bound and resolved at run time.
        ' A sender without these members fails only when it is clicked.
        Dim tmpPosY As Integer = 23 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid starts at the fourth character, so "cboBankID" passes "BankID" to the dialog.
        Dim sf As New WINBase.frmSelectData(tmpPosX, tmpPosY, Mid(sender.name, 4))
        sf.SetParentForm = Me

        ' Names must match these strings exactly. A combo wired to the handler but missing here
        ' creates a dialog that is never shown.
        Select Case sender.name
            Case "cboCustomerName"
                ' Only the customer case sends an empty starting ID and reads DataName. The other
                ' cases send the trimmed current text and read DataID.
                sf.OriDataID = ""
                If sf.ShowDialog() = DialogResult.OK Then
                    ' An OK with an empty DataID leaves the text box unchanged.
                    If sf.DataID <> "" Then
                        txCustomerName.Text = sf.DataName
                        txCustomerName.Focus()
                    End If
                End If
            Case "cboBegReceiveID"
                sf.OriDataID = txBegID.Text.Trim
                If sf.ShowDialog() = DialogResult.OK Then
                    If sf.DataID <> "" Then
                        txBegID.Text = sf.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndReceiveID"
                sf.OriDataID = txEndID.Text.Trim
                If sf.ShowDialog() = DialogResult.OK Then
                    If sf.DataID <> "" Then
                        txEndID.Text = sf.DataID
                        txEndID.Focus()
                    End If
                End If
            Case "cboBegRecCheckNo"
                sf.OriDataID = txBegCheckNo.Text.Trim
                If sf.ShowDialog() = DialogResult.OK Then
                    If sf.DataID <> "" Then
                        txBegCheckNo.Text = sf.DataID
                        txBegCheckNo.Focus()
                    End If
                End If
            Case "cboEndRecCheckNo"
                sf.OriDataID = txEndCheckNo.Text.Trim
                If sf.ShowDialog() = DialogResult.OK Then
                    If sf.DataID <> "" Then
                        txEndCheckNo.Text = sf.DataID
                        txEndCheckNo.Focus()
                    End If
                End If
            Case "cboBankID"
                sf.OriDataID = txBankID.Text.Trim
                If sf.ShowDialog() = DialogResult.OK Then
                    If sf.DataID <> "" Then
                        txBankID.Text = sf.DataID
                        txBankID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so the dialog is released here
        ' after every branch.
        sf.Dispose()
    End Sub
End Class
