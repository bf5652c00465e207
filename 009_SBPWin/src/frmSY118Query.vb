' Query form that collects a beginning ID, an ending ID and a module name, and exposes them
' through read-only properties for the caller. Pressing the mouse on either module combo opens a
' selection dialog just below it. A confirmed choice is written into the matching text box.
Imports WINBase

Partial Public Class frmSY118Query

#Region " Windows Form 設計工具產生的程式碼 "

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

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
    Friend ReadOnly Property ModuleName() As String
        Get
            Return Me.txModuleName.Text
        End Get
    End Property

    Private Sub cboBegModuleID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegModuleID.MouseDown, cboEndModuleID.MouseDown
        Call Me.ShowSelectForm(sender)
    End Sub
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim mfrmChild As WINBase.frmSelectData
        ' X always uses txBegID's offset, so both dialogs share one horizontal position, while Y
        ' follows the clicked combo.
        Dim X As Integer = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        Dim Y As Integer = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 7 drops the six-character prefix, so both combo names yield
        ' "ModuleID".
        mfrmChild = New WINBase.frmSelectData(X, Y, Mid(sender.name, 7))

        mfrmChild.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboBegModuleID"
                mfrmChild.OriDataID = txBegID.Text
                ' Only OK with a non-empty DataID changes the text box, so cancelling keeps the
                ' old value.
                If mfrmChild.ShowDialog() = DialogResult.OK AndAlso mfrmChild.DataID <> "" Then
                    txBegID.Text = mfrmChild.DataID
                    txBegID.Focus()
                End If
            Case "cboEndModuleID"
                mfrmChild.OriDataID = txEndID.Text.Trim
                If mfrmChild.ShowDialog() = DialogResult.OK AndAlso mfrmChild.DataID <> "" Then
                    txEndID.Text = mfrmChild.DataID
                    txEndID.Focus()
                End If
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        mfrmChild.Dispose()


    End Sub
End Class
