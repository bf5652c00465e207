' Collects purchase query criteria in a dialog and hands them to the caller as text. Each
' criterion sits in a text box and is read back through a read-only string property, so the caller
' reads them after the form closes and gets the typed text unvalidated. Date pickers copy their
' value into the paired text box whenever they change. Three combo boxes open a frmSelectData
' popup on mouse-down, and the choice is written into the matching text box.
Imports WINBase
Public Class frmPurchaseQuery

    Public Sub New()
        MyBase.New()

        '此為 Windows 表單設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何屬於起始設定的程式碼

    End Sub

    '查詢條件輸出變數
    Public ReadOnly Property BegDate() As String
        Get
            ' Returns the text box contents as typed; a blank box yields an empty string, so the
            ' caller decides what an open range means.
            BegDate = txBegDate.Text
        End Get
    End Property

    Public ReadOnly Property EndDate() As String
        Get
            EndDate = txEndDate.Text
        End Get
    End Property

    Public ReadOnly Property BegPurchaseID() As String
        Get
            BegPurchaseID = txBegPurchaseID.Text
        End Get
    End Property

    Public ReadOnly Property EndPurchaseID() As String
        Get
            EndPurchaseID = txEndPurchaseID.Text
        End Get
    End Property

    Public ReadOnly Property SupplierName() As String
        Get
            SupplierName = txSupplierName.Text
        End Get
    End Property

    Public ReadOnly Property BegInvNo() As String
        Get
            BegInvNo = txBegInvNo.Text
        End Get
    End Property

    Public ReadOnly Property EndInvNo() As String
        Get
            EndInvNo = txEndInvNo.Text
        End Get
    End Property

    Public ReadOnly Property BegInvDate() As String
        Get
            BegInvDate = txBegInvDate.Text
        End Get
    End Property

    Public ReadOnly Property EndInvDate() As String
        Get
            EndInvDate = txEndInvDate.Text
        End Get
    End Property

    Public ReadOnly Property PurchaseProperty() As String
        Get
            PurchaseProperty = txPurchaseProperty.Text
        End Get
    End Property


    ''' <summary>
    ''' The picker's display text goes through the named "Short Date" format into the text box, so
    ''' the text box, not the picker, is what BegDate returns; typing in the box afterwards
    ''' overrides the picker.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    Private Sub dtEndInvDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndInvDate.ValueChanged
        txEndInvDate.Text = Format(dtEndInvDate.Text, "Short Date")
    End Sub

    Private Sub dtBegInvDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegInvDate.ValueChanged
        txBegInvDate.Text = Format(dtBegInvDate.Text, "Short Date")
    End Sub

    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierName.MouseDown, _
                                                                                                                         cboBegPurchaseID.MouseDown, _
                                                                                                                         cboEndPurchaseID.MouseDown
        ' One handler serves all three combo boxes; the clicked control is passed on so
        ' ShowSelectForm can tell them apart by name.
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim frmSelect As frmSelectData
        Dim intX, intY As Integer

        ' The popup's left edge follows the supplier text box column whichever combo was clicked,
        ' while its top sits just below the clicked control's bottom edge, offset from the form's
        ' screen position.
        intX = 3 + Me.Location.X + GroupBox1.Location.X + txSupplierName.Location.X
        intY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 drops the three-letter prefix, so "cboBegPurchaseID" becomes
        ' "BegPurchaseID" as the kind of data to list.
        frmSelect = New frmSelectData(intX, intY, Mid(sender.name, 4))
        frmSelect.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboSupplierName"
                frmSelect.OriDataID = ""
                ' The supplier box receives the selected name rather than the ID, and no current
                ' value is passed in; the ID cases below pass the existing text and write back
                ' DataID.
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        txSupplierName.Text = frmSelect.DataName
                        txSupplierName.Focus()
                    End If
                End If
            Case "cboBegPurchaseID"
                frmSelect.OriDataID = txBegPurchaseID.Text
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        txBegPurchaseID.Text = frmSelect.DataID
                        txBegPurchaseID.Focus()
                    End If
                End If
            Case "cboEndPurchaseID"
                frmSelect.OriDataID = txEndPurchaseID.Text.Trim
                If frmSelect.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If frmSelect.DataID <> "" Then
                        txEndPurchaseID.Text = frmSelect.DataID
                        txEndPurchaseID.Focus()
                    End If
                End If
        End Select
        ' Forms shown with ShowDialog are not disposed on close, so the popup is released here
        ' after its values have been read.
        frmSelect.Dispose()

    End Sub

End Class
