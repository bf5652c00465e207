' Lets a user enter filter ranges for a payables query (dates, due dates, payment IDs, check
' numbers, supplier and bank) and exposes the raw text of each entry box through read-only
' properties for the calling code to read. Date pickers copy their chosen value into the matching
' text box. A mouse press on any of six lookup combos opens a shared selection dialog below that
' combo and writes the picked value back into the paired text box. Option Strict Off lets the
' lookup code read Location, Height and name from an Object sender through late binding.
Option Strict Off
Option Explicit On
Public Class frmAccPayableQuery

    Public Sub New()
        MyBase.New()

        '這個呼叫是 Windows Form 設計工具所需要的.
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定項目

    End Sub

    ''' <summary>
    ''' Each property returns the text exactly as typed, untrimmed and possibly empty, so callers
    ''' must validate and parse the ranges themselves.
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

    Public ReadOnly Property BegID() As String
        Get
            Return txBegID.Text
        End Get
    End Property

    Public ReadOnly Property EndID() As String
        Get
            Return txEndID.Text
        End Get
    End Property

    Public ReadOnly Property SupplierName() As String
        Get
            Return txSupplierName.Text
        End Get
    End Property

    Public ReadOnly Property BankID() As String
        Get
            Return txBankID.Text
        End Get
    End Property

    Public ReadOnly Property BegDueDate() As String
        Get
            Return txBegDueDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDueDate() As String
        Get
            Return txEndDueDate.Text
        End Get
    End Property

    Public ReadOnly Property BegCheckNo() As String
        Get
            Return txBegCheckNo.Text
        End Get
    End Property

    Public ReadOnly Property EndCheckNo() As String
        Get
            Return txEndCheckNo.Text
        End Get
    End Property

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Copies the picker's displayed text into the editable box and moves focus there, so the
        ' text box stays the value the properties read.
        txBegDate.Text = Format(Me.dtBegDate.Text, "Short Date")
        txBegDate.Focus()
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txEndDate.Text = Format(Me.dtEndDate.Text, "Short Date")
        txEndDate.Focus()
    End Sub

    Private Sub dtBegDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txBegDueDate.Text = Format(Me.dtBegDueDate.Text, "Short Date")
        txBegDueDate.Focus()
    End Sub

    Private Sub dtEndDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txEndDueDate.Text = Format(Me.dtEndDueDate.Text, "Short Date")
        txEndDueDate.Focus()
    End Sub

    ''' <summary>
    ''' One handler serves all six lookup combos, and the sender decides which text box gets filled.
    ''' </summary>
    Private Sub cboBegPaymentID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegPaymentID.MouseDown, cboEndPaymentID.MouseDown, cboSupplierName.MouseDown, cboBegPayCheckNo.MouseDown, cboEndPayCheckNo.MouseDown, cboBankID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim f As WINBase.frmSelectData

        Dim li_x, li_y As Integer
        Dim ls_Source As String

        ' The horizontal position always lines up with the supplier name box, whichever combo was
        ' clicked, while the vertical position drops the dialog just below the clicked combo.
        li_x = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
        li_y = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 4 strips the three-letter prefix, so "cboBankID" passes "BankID" to
        ' the dialog.
        f = New WINBase.frmSelectData(li_x, li_y, Mid(sender.name, 4))

        f.SetParentForm = Me
        ls_Source = sender.name

        Select Case ls_Source
            Case "cboSupplierName"
                ' The supplier lookup starts with no preselected ID and writes back the name, not
                ' the ID, unlike every other case.
                f.OriDataID = ""
                ' The text box changes only on OK with a non-empty ID, so cancelling leaves the
                ' typed value intact.
                If f.ShowDialog = DialogResult.OK AndAlso f.DataID <> "" Then
                    txSupplierName.Text = f.DataName
                    txSupplierName.Focus()
                End If
            Case "cboBegPaymentID"
                ' The current entry, trimmed, is passed so the dialog can start from it.
                f.OriDataID = txBegID.Text.Trim
                If f.ShowDialog = DialogResult.OK AndAlso f.DataID <> "" Then
                    txBegID.Text = f.DataID
                    txBegID.Focus()
                End If
            Case "cboEndPaymentID"
                f.OriDataID = txEndID.Text.Trim
                If f.ShowDialog = DialogResult.OK AndAlso f.DataID <> "" Then
                    txEndID.Text = f.DataID
                    txEndID.Focus()
                End If
            Case "cboBegPayCheckNo"
                f.OriDataID = txBegCheckNo.Text.Trim
                If f.ShowDialog = DialogResult.OK AndAlso f.DataID <> "" Then
                    txBegCheckNo.Text = f.DataID
                    txBegCheckNo.Focus()
                End If
            Case "cboEndPayCheckNo"
                f.OriDataID = txEndCheckNo.Text.Trim
                If f.ShowDialog = DialogResult.OK AndAlso f.DataID <> "" Then
                    txEndCheckNo.Text = f.DataID
                    txEndCheckNo.Focus()
                End If
            Case "cboBankID"
                f.OriDataID = txBankID.Text.Trim
                If f.ShowDialog = DialogResult.OK AndAlso f.DataID <> "" Then
                    txBankID.Text = f.DataID
                    txBankID.Focus()
                End If
        End Select
        ' Runs on every path, including a sender name that matches no case and so never shows the
        ' dialog.
        f.Dispose()
    End Sub

End Class
