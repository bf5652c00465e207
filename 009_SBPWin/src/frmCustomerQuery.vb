' Collects filter values for a customer query: read-only properties expose the raw text of the ID
' range, unified number, attribute name, phone, address and deletion-date boxes for whatever code
' builds the query. Date pickers and combo boxes fill those text boxes. A mouse-down on a combo
' opens a modal selection dialog below it, and the chosen value is copied back.
Imports SBPDAL
Partial Public Class frmCustomerQuery
	Inherits WINBase.QueryFormBase

	Public Sub New()
		MyBase.New()
		'此為 Windows Form 設計工具所需的呼叫。
		InitializeComponent()
	End Sub

    ''' <summary>
    ''' Each property returns the box text as typed, untrimmed and unvalidated, so a blank box
    ''' yields an empty string.
    ''' </summary>
    Friend ReadOnly Property BegID() As String
        Get
            Return Me.txBegID.Text
        End Get
    End Property
    Friend ReadOnly Property EndID() As String
        Get
            Return Me.txEndID.Text
        End Get
    End Property
    Friend ReadOnly Property UnifyNo() As String
        Get
            Return Me.txUnifyNo.Text
        End Get
    End Property
    Friend ReadOnly Property CustomerAttribName() As String
        Get
            Return Me.txCustomerAttribName.Text
        End Get
    End Property
    Friend ReadOnly Property ContactPhone1() As String
        Get
            Return Me.txContactPhone1.Text
        End Get
    End Property
    Friend ReadOnly Property ContactPhone2() As String
        Get
            Return Me.txContactPhone2.Text
        End Get
    End Property
    Friend ReadOnly Property CustomerAddress() As String
        Get
            Return Me.txCustomerAddress.Text
        End Get
    End Property
    Friend ReadOnly Property BegDelDate() As String
        Get
            Return Me.txBegDelDate.Text
        End Get
    End Property
    Friend ReadOnly Property EndDelDate() As String
        Get
            Return Me.txEndDelDate.Text
        End Get
    End Property
    ''' <summary>
    ''' One handler serves both pickers and picks the target box by control Name, so renaming either
    ''' picker makes the Select match nothing. The date string comes from the late-bound
    ''' sender.text.
    ''' </summary>
    Private Sub dtBegDelDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDelDate.ValueChanged, dtEndDelDate.ValueChanged
        Dim O_Utility As New Utility
        Dim myDateString As String = O_Utility.FormatDateString(CType(sender.text, String))
        Select Case CType(sender, DateTimePicker).Name
            Case "dtBegDelDate"
                Me.txBegDelDate.Text = myDateString
            Case "dtEndDelDate"
                Me.txEndDelDate.Text = myDateString
        End Select
    End Sub
    Private Sub cboBegCustomerID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegCustomerID.MouseDown, cboEndCustomerID.MouseDown, cboCustomerName.MouseDown
        ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim FormX As Integer
        Dim FormY As Integer

        ' X lines up with txBegID inside GroupBox1 for all three combos, while Y sits just below
        ' the clicked combo. Fixed offsets of 3 and 23 are added.
        FormX = 0 + 3 + Me.Location.X + Me.GroupBox1.Location.X + txBegID.Location.X
        FormY = 0 + 23 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from position 4 drops the three-letter prefix, e.g. "cboBegCustomerID" becomes
        ' "BegCustomerID".
        Dim SelectDataForm As New WINBase.frmSelectData(FormX, FormY, Mid(sender.name, 4))
        SelectDataForm.SetParentForm = Me

        Select Case sender.name
            Case "cboCustomerName"
                ' The name lookup starts with no preselection, while the ID lookups pass the
                ' current trimmed ID.
                SelectDataForm.OriDataID = ""
                If SelectDataForm.ShowDialog() = DialogResult.OK Then
                    ' Even on OK, an empty DataID leaves the box unchanged. In this case DataName,
                    ' not DataID, is copied.
                    If Not SelectDataForm.DataID = "" Then
                        Me.txCustomerAttribName.Text = SelectDataForm.DataName
                        Me.txCustomerAttribName.Focus()
                    End If
                End If
            Case "cboBegCustomerID"
                SelectDataForm.OriDataID = Me.txBegID.Text.Trim
                If SelectDataForm.ShowDialog() = DialogResult.OK Then
                    If Not SelectDataForm.DataID = "" Then
                        Me.txBegID.Text = SelectDataForm.DataID
                        Me.txBegID.Focus()
                    End If
                End If
            Case "cboEndCustomerID"
                SelectDataForm.OriDataID = Me.txEndID.Text.Trim
                If SelectDataForm.ShowDialog() = DialogResult.OK Then
                    If Not SelectDataForm.DataID = "" Then
                        Me.txEndID.Text = SelectDataForm.DataID
                        Me.txEndID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is released here once any
        ' case finishes.
        SelectDataForm.Dispose()
    End Sub
End Class
