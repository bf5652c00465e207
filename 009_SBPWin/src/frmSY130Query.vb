Public Class frmSY130Query
    Inherits WINBase.QueryFormBase

    ''' <summary>
    ''' These properties return the raw, untrimmed box text, which may be empty.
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
        Dim A As WINBase.frmSelectData
        Dim iX, iY As Integer
        ' The x offset always comes from txBegID, so both the begin and end pickers open at the
        ' same left edge.
        iX = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        iY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' The picker kind is the control name after its first six characters, so "cboBegUserID"
        ' passes "UserID" and "cboEndModuleID" passes "ModuleID"; renaming a drop button changes
        ' what the picker lists.
        A = New WINBase.frmSelectData(iX, iY, Mid(sender.name, 7))
        A.SetParentForm = Me
        ' These cases must match the designer control names exactly, or the click does nothing.
        Select Case CStr(sender.name)
            Case "cboBegUserID"
                A.OriDataID = txBegID.Text
                If A.ShowDialog() = DialogResult.OK Then
                    ' An OK with an empty selection leaves the box as it was.
                    If A.DataID <> "" Then
                        txBegID.Text = A.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndUserID"
                A.OriDataID = txEndID.Text.Trim
                If A.ShowDialog() = DialogResult.OK Then
                    If A.DataID <> "" Then
                        txEndID.Text = A.DataID
                        txEndID.Focus()
                    End If
                End If
            Case "cboBegModuleID"
                A.OriDataID = txBegModuleID.Text
                If A.ShowDialog() = DialogResult.OK Then
                    If A.DataID <> "" Then
                        txBegModuleID.Text = A.DataID
                        txBegModuleID.Focus()
                    End If
                End If
            Case "cboEndModuleID"
                A.OriDataID = txEndModuleID.Text.Trim
                If A.ShowDialog() = DialogResult.OK Then
                    If A.DataID <> "" Then
                        txEndModuleID.Text = A.DataID
                        txEndModuleID.Focus()
                    End If
                End If
        End Select
        A.Dispose()
    End Sub
End Class
