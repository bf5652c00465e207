''' <summary>
''' A query form that collects a product ID range and a purchase name, exposed as read-only
''' properties. A mouse-down on either drop-down button opens a modal selection dialog placed just
''' below that control. An OK result with a non-empty ID fills the matching text box.
''' </summary>
Public Class frmProductQuery
    Inherits WINBase.QueryFormBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property BegID() As String
        Get
            Return txBegProductID.Text
        End Get

    End Property

    Public ReadOnly Property EndID() As String
        Get
            Return txEndProductID.Text
        End Get
    End Property

    Public ReadOnly Property PurchaeName() As String
        Get
            Return txPurchaeName.Text
        End Get
    End Property

    Private Sub ShowSelectForm(ByVal sender)
        ' The offsets 3 and 23 are added to the form's screen location, then the group box and
        ' control offsets.
        Dim iX As Integer = 3 + Me.Location.X
        Dim iY As Integer = 23 + Me.Location.Y

        'sender.Location.x；x軸座標  .y；y軸座標
        Dim BegX As Integer = iX + Me.GroupBox1.Location.X + txBegProductID.Location.X
        Dim BegY As Integer = iY + Me.GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from character 7 strips the six-character prefix, so both button names pass
        ' "ProductID".
        Dim SelectForm As New WINBase.frmSelectData(BegX, BegY, Mid(sender.name, 7))
        SelectForm.SetParentForm = Me
        Select Case sender.name
            Case "cboBegProductID"
                SelectForm.OriDataID = txBegProductID.Text

                If SelectForm.ShowDialog() = DialogResult.OK Then
                    If SelectForm.DataID <> "" Then
                        txBegProductID.Text = SelectForm.DataID
                        txBegProductID.Focus()
                    End If
                End If

            Case "cboEndProductID"
                ' Only this branch trims the current text before passing it.
                SelectForm.OriDataID = txEndProductID.Text.Trim

                If SelectForm.ShowDialog() = DialogResult.OK Then
                    If SelectForm.DataID <> "" Then
                        txEndProductID.Text = SelectForm.DataID
                        txEndProductID.Focus()
                    End If
                End If

        End Select
        ' Runs after either branch, whether the dialog was confirmed or cancelled.
        SelectForm.Dispose()

    End Sub

    Private Sub cboBegProductID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboEndProductID.MouseDown, cboBegProductID.MouseDown
        ShowSelectForm(sender)
    End Sub

End Class
