''' <summary>
''' Collects print options for a report: a customer ID range, a customer name and a year and month,
''' exposed through read-only properties. Pressing the mouse on any of three picker controls opens a
''' selection form just below that control, and the chosen value is written into the matching text
''' box. Year and month start at the current date and are put back when left blank. Confirming print
''' hands this form to a new ReportForm.
''' </summary>
Public Class frmAR250Dlg
    Inherits WINBase.PrintFormBase

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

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

    Public ReadOnly Property CustomerName() As String
        Get
            Return txCustomerName.Text
        End Get
    End Property

    Public ReadOnly Property MyYear() As String
        Get
            Return cbYEAR.Text
        End Get
    End Property

    Public ReadOnly Property MyMonth() As String
        Get
            Return cbMonth.Text
        End Get
    End Property


    ''' <summary>
    ''' One handler serves all three pickers, and the sender tells ShowSelectForm which picker was
    ''' pressed.
    ''' </summary>
    Private Sub cboBegRecCheckNo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboCustomerName.MouseDown, cboBegCustomerID.MouseDown, cboEndCustomerID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim aForm As WINBase.frmSelectData
        Dim MyLeft, MyTop As Integer

        ' The left edge always follows txCustomerName, so every popup lines up with the text
        ' column. The top adds the sender's Y and Height so the popup opens under the pressed
        ' control. The sender is used late-bound.
        MyLeft = 3 + Me.Location.X + GroupBox1.Location.X + txCustomerName.Location.X
        MyTop = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid is 1-based, so "cboCustomerName" becomes "CustomerName".
        aForm = New WINBase.frmSelectData(MyLeft, MyTop, Mid(sender.name, 4))
        aForm.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboCustomerName"
                ' The name lookup starts with no current ID, while the ID pickers pass the trimmed
                ' text already entered.
                aForm.OriDataID = ""
                ' The text box changes only on OK with a non-empty DataID. The name box receives
                ' DataName, not DataID.
                If aForm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso aForm.DataID <> "" Then
                    txCustomerName.Text = aForm.DataName
                    txCustomerName.Focus()
                End If
            Case "cboBegCustomerID"
                aForm.OriDataID = txBegID.Text.Trim
                If aForm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso aForm.DataID <> "" Then
                    txBegID.Text = aForm.DataID
                    txBegID.Focus()
                End If
            Case "cboEndCustomerID"
                aForm.OriDataID = txEndID.Text.Trim
                If aForm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso aForm.DataID <> "" Then
                    txEndID.Text = aForm.DataID
                    txEndID.Focus()
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        aForm.Dispose()

    End Sub

    Private Sub frmAR250Dlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbYEAR.Text = Date.Now.Year.ToString
        cbMonth.Text = Date.Now.Month.ToString
    End Sub

    Private Sub cbYEAR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbYEAR.Validating
        ' Only empty text is replaced; other text is kept and e.Cancel is never set.
        If cbYEAR.Text = "" Then
            cbYEAR.Text = Date.Now.Year.ToString
        End If
    End Sub

    Private Sub cbMonth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbMonth.Validating
        If cbMonth.Text = "" Then
            cbMonth.Text = Date.Now.Month.ToString
        End If
    End Sub

    Private Sub frmAR250Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim MyReport As ReportForm
        ' Show is modeless, so this dialog stays open while the report is up.
        MyReport = New ReportForm(CType(Me, Form))
        MyReport.Show()
    End Sub
End Class
