' Supplier query form that hands its criteria to a caller as read-only string properties, each
' reading a text box directly. Two date pickers share one handler that writes a formatted date
' string into the matching purchase-date text box. Mouse-down on any of three combo boxes opens a
' WINBase selection dialog placed just below that combo, seeds it with the current text-box value,
' and copies the choice back only on OK with a non-empty DataID.
Imports SBPDAL
Imports WINBase
Public Class frmSupplierQuery

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Each property returns the raw, untrimmed text, so callers get an empty string when nothing
    ''' was entered.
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

    Friend ReadOnly Property SupplierAttribName() As String
        Get
            Return txSupplierAttribName.Text
        End Get
    End Property

    Friend ReadOnly Property ContactPhone1() As String
        Get
            Return txContactPhone1.Text
        End Get
    End Property

    Friend ReadOnly Property ContactPhone2() As String
        Get
            Return txContactPhone2.Text
        End Get
    End Property

    Friend ReadOnly Property CompanyAddress() As String
        Get
            Return txCompanyAddress.Text
        End Get
    End Property
    Friend ReadOnly Property BegPurDate() As String
        Get
            Return txBegPurDate.Text
        End Get
    End Property
    Friend ReadOnly Property EndPurDate() As String
        Get
            Return txEndPurDate.Text
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Both pickers route here, and the sender's Name decides which text box gets the formatted
    ''' date, so renaming a picker stops its text box from updating.
    ''' </summary>
    Private Sub dtBegPurDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndPurDate.ValueChanged, dtBegPurDate.ValueChanged
        Dim objUtility As New Utility
        Dim strPurDate As String = objUtility.FormatDateString(sender.text)

        Select Case CType(sender, System.Windows.Forms.DateTimePicker).Name
            Case "dtBegPurDate"
                txBegPurDate.Text = strPurDate
            Case "dtEndPurDate"
                txEndPurDate.Text = strPurDate
        End Select
    End Sub

    ''' <summary>
    ''' All three combos open the selection dialog from ShowSelectForm instead of relying on their
    ''' own dropdown lists.
    ''' </summary>
    Private Sub cboBegSupplierID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegSupplierID.MouseDown, cboEndSupplierID.MouseDown, cboSupplierName.MouseDown
        ShowSelectForm(sender)
    End Sub


    Private Sub ShowSelectForm(ByVal sender As Object)
        ' The horizontal offset always uses txBegID's column, whatever combo was clicked, while
        ' the vertical offset uses the clicked combo's bottom edge, both added to the form's own
        ' location.
        Dim offsetX As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        Dim offsetY As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid drops the first three characters of the control name, e.g. "cboBegSupplierID"
        ' becomes "BegSupplierID", which is passed as the third constructor argument.
        Dim form As New WINBase.frmSelectData(offsetX, offsetY, Mid(sender.name, 4))
        form.SetParentForm = Me

        Select Case CStr(sender.name)
            Case "cboSupplierName"
                '設定非必選欄默認值
                form.OriDataID = Me.txSupplierAttribName.Text
                If form.ShowDialog() = DialogResult.OK Then
                    ' On Cancel, or when DataID is empty, the text box keeps its previous value.
                    If form.DataID <> "" Then
                        ' The name combo copies DataName, while the two ID combos copy DataID.
                        txSupplierAttribName.Text = form.DataName '傳回命名
                        txSupplierAttribName.Focus()
                    End If
                End If
            Case "cboBegSupplierID"
                '設定非必選欄默認值
                form.OriDataID = Me.txBegID.Text.Trim
                If form.ShowDialog() = DialogResult.OK Then
                    If form.DataID <> "" Then
                        txBegID.Text = form.DataID '傳回編號
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndSupplierID"
                '設定非必選欄默認值
                form.OriDataID = Me.txEndID.Text.Trim
                If form.ShowDialog() = DialogResult.OK Then
                    If form.DataID <> "" Then
                        txEndID.Text = form.DataID '傳回編號
                        txEndID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after whichever branch ran.
        form.Dispose()
    End Sub
End Class
