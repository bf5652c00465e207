''' <summary>
''' Collects query criteria as user-ID and module-ID ranges plus name filters, and hands callers the
''' raw textbox text through read-only properties. Pressing the mouse on any of four combo boxes
''' opens a modal selection dialog just below that control, seeded with the matching textbox's
''' current value. A confirmed, non-empty choice is written back into that textbox.
''' </summary>
Public Class frmSY130Query
    Inherits WINBase.QueryFormBase

    ''' <summary>
    ''' Each property returns the textbox text untrimmed, so an empty box gives an empty string.
    ''' </summary>
    Friend ReadOnly Property BegID() As String
        Get
            BegID = txBegID.Text
        End Get
    End Property
    Friend ReadOnly Property EndID() As String
        Get
            EndID = txEndID.Text
        End Get
    End Property
    Friend ReadOnly Property UserName() As String
        Get
            UserName = txUserName.Text
        End Get
    End Property
    Friend ReadOnly Property BegModuleID() As String
        Get
            BegModuleID = txBegModuleID.Text
        End Get
    End Property
    Friend ReadOnly Property EndModuleID() As String
        Get
            EndModuleID = txEndModuleID.Text
        End Get
    End Property
    Friend ReadOnly Property ModuleName() As String
        Get
            ModuleName = txModuleName.Text
        End Get
    End Property

    Private Sub cboBegModuleID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboEndModuleID.MouseDown, cboBegUserID.MouseDown, cboEndUserID.MouseDown, cboBegModuleID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim selectForm As WINBase.frmSelectData
        Dim iX, iY As Integer
        ' X always lines up with the begin-ID textbox column, so all four dialogs open at the same
        ' horizontal position.
        iX = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        ' Y places the dialog just below the clicked control; sender is used late-bound, so it
        ' must be a control exposing Location and Height.
        iY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Dropping the six-character prefix from the control name picks the data kind, e.g.
        ' "cboBegUserID" gives "UserID" and "cboEndModuleID" gives "ModuleID".
        selectForm = New WINBase.frmSelectData(iX, iY, Mid(sender.name, 7))
        selectForm.SetParentForm = Me
        Select Case CStr(sender.name)
            Case "cboBegUserID"
                selectForm.OriDataID = txBegID.Text
                If selectForm.ShowDialog() = DialogResult.OK Then
                    ' Cancel or an empty selection leaves the existing text and focus unchanged.
                    If selectForm.DataID <> "" Then
                        txBegID.Text = selectForm.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndUserID"
                ' Only the end-range cases trim the value passed in as the original.
                selectForm.OriDataID = txEndID.Text.Trim
                If selectForm.ShowDialog() = DialogResult.OK Then
                    If selectForm.DataID <> "" Then
                        txEndID.Text = selectForm.DataID
                        txEndID.Focus()
                    End If
                End If
            Case "cboBegModuleID"
                selectForm.OriDataID = txBegModuleID.Text
                If selectForm.ShowDialog() = DialogResult.OK Then
                    If selectForm.DataID <> "" Then
                        txBegModuleID.Text = selectForm.DataID
                        txBegModuleID.Focus()
                    End If
                End If
            Case "cboEndModuleID"
                selectForm.OriDataID = txEndModuleID.Text.Trim
                If selectForm.ShowDialog() = DialogResult.OK Then
                    If selectForm.DataID <> "" Then
                        txEndModuleID.Text = selectForm.DataID
                        txEndModuleID.Focus()
                    End If
                End If
        End Select
        ' Disposed on every path, because a form shown with ShowDialog is not disposed when it
        ' closes.
        selectForm.Dispose()
    End Sub
End Class
