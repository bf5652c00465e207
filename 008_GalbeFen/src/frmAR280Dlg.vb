' Dialog that collects a begin date, an end date and a customer name, and exposes them as
' read-only text properties. The date pickers copy the chosen date into the matching text boxes.
' Clicking the customer combo opens a selection popup just below it. Confirming print passes this
' form to a new ReportForm.
Imports WINBase
Imports SBPDAL.DRAROVIOEnum
Imports MidaTo.PubFunction
Imports MidaTo

Partial Public Class frmAR280Dlg
    Inherits WINBase.PrintFormBase

    Public Sub New()
        MyBase.New()

        '這個呼叫是 Windows Form 設計工具所需要的。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

    ''' <summary>
    ''' Each property returns the text box contents unchanged, with no validation.
    ''' </summary>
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
    Public ReadOnly Property CustomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property

    Private Sub cboCustomerName_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerName.MouseDown
        ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim X As Integer
        X = 3 + Me.Location.X
        ' The popup is placed in screen terms just under the clicked control. Mid(name, 4) drops
        ' the prefix, so "cboCustomerName" yields "CustomerName".
        Dim oSelectForm As New WINBase.frmSelectData(X + GroupBox1.Location.X + txCustomerName.Location.X, 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height, Mid(CStr(sender.name), 4))
        oSelectForm.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboCustomerName"
                oSelectForm.OriDataID = txCustomerName.Text
                If oSelectForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The text is replaced only when a non-empty ID comes back, and the box
                    ' receives the display name, not the ID.
                    If oSelectForm.DataID <> "" Then
                        txCustomerName.Text = oSelectForm.DataName
                        Me.txCustomerName.Focus()
                    End If
                End If
        End Select
        ' Disposal runs whatever the dialog result is.
        oSelectForm.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves both pickers and picks the target text box by the sender's name.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged, dtEndDate.ValueChanged
        Dim sKey As String = CType(sender, System.Windows.Forms.DateTimePicker).Name
        Select Case sKey
            Case "dtBegDate"
                txBegDate.Text = Format(Me.dtBegDate.Text, "Short Date")
                Me.txBegDate.Focus()
            Case "dtEndDate"
                txEndDate.Text = Format(Me.dtEndDate.Text, "Short Date")
                Me.txEndDate.Focus()
        End Select
    End Sub

    Private Sub frmAR280Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim frm As New ReportForm(Me)
        ' The report form is shown without blocking, so this dialog stays usable.
        frm.Show()
    End Sub
End Class
