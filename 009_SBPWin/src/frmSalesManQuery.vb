''' <summary>
''' A query dialog that collects a starting salesman ID, an ending salesman ID and a Chinese name,
''' and hands the text box values to the caller through read-only properties. A mouse-down on either
''' salesman combo opens a modal picker positioned under that combo. A non-empty pick is written
''' into the matching text box.
''' </summary>
Public Class frmSalesManQuery

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    '查詢結果-起始業務員ID------------------------------
    Public ReadOnly Property BegID() As String
        Get
            Return Me.txBegID.Text
        End Get
    End Property

    '查詢結果-截止業務員ID------------------------------
    Public ReadOnly Property EndID() As String
        Get
            Return Me.txEndID.Text
        End Get
    End Property

    '查詢結果-業務員中文姓名------------------------------
    Public ReadOnly Property ChineseNname() As String

        Get
            Return Me.txChineseName.Text
        End Get

    End Property

    Private Sub cboBegSalesManID_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegSalesManID.MouseDown, cboEndSalesManID.MouseDown
        Call ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        ' Both combos use txBegID's horizontal offset, so the picker always lines up in the same
        ' column.
        Dim x As Integer = 3 + Me.Location.X + Me.GroupBox1.Location.X + Me.txBegID.Location.X
        ' The vertical offset adds the clicked control's height, so the picker opens just below
        ' that control.
        Dim y As Integer = 23 + Me.Location.Y + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid drops the first six characters of the name, so both "cboBegSalesManID" and
        ' "cboEndSalesManID" pass "SalesManID".
        Dim selectQuery As New WINBase.frmSelectData(x, y, Mid(sender.name, 7))
        selectQuery.SetParentForm() = Me
        ' The branch is chosen by the control name, so renaming a combo stops it from filling a
        ' text box.
        Select Case sender.name
            Case "cboBegSalesManID"
                selectQuery.OriDataID = txBegID.Text
                If selectQuery.ShowDialog() = DialogResult.OK Then
                    ' If OK is returned with an empty DataID, the text box keeps its value.
                    If selectQuery.DataID <> "" Then
                        txBegID.Text = selectQuery.DataID
                        txBegID.Focus()
                    End If
                End If

            Case "cboEndSalesManID"
                selectQuery.OriDataID = txEndID.Text.Trim
                If selectQuery.ShowDialog() = DialogResult.OK Then
                    If selectQuery.DataID <> "" Then
                        txEndID.Text = selectQuery.DataID
                        txEndID.Focus()
                    End If
                End If
        End Select
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        selectQuery.Dispose()
    End Sub
End Class
