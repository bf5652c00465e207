''' <summary>
''' A query dialog whose begin ID, end ID and bank attribute name are read from its text boxes.
''' Pressing the mouse on either bank combo box opens a selection popup just below it, seeded with
''' the matching text box's current value. Confirming a non-empty choice writes it back to the begin
''' or end text box.
''' </summary>
Public Class frmBankQuery

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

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

    Friend ReadOnly Property BankAttribName() As String
        Get
            Return txBankAttribName.Text
        End Get
    End Property

    ''' <summary>
    ''' Both combo boxes share this handler, and the name of the sender decides which text box gets
    ''' filled.
    ''' </summary>
    Private Sub cboBankID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBankID2.MouseDown, cboBankID.MouseDown
        Call ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim SelectForm As WINBase.frmSelectData
        Dim nowX As Integer, nowY As Integer, sFName As String

        ' The X offset follows txBegID for both combo boxes, while Y places the popup under
        ' whichever combo box was clicked, read late-bound from sender.
        nowX = 3 + Me.Location.X + GroupBox1.Location.X + txBegID.Location.X
        '如果是用Win7，視窗顯示的位置會有問題
        nowY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid("cboBankID", 4) gives "BankID" whichever combo box was clicked.
        SelectForm = New WINBase.frmSelectData(nowX, nowY, Mid("cboBankID", 4))
        SelectForm.SetParentForm = Me
        sFName = sender.name
        If sFName = "cboBankID" Then
            SelectForm.OriDataID = txBegID.Text.Trim '控制項.text
            If SelectForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' An OK with an empty DataID leaves the text box unchanged.
                If SelectForm.DataID <> "" Then
                    txBegID.Text = SelectForm.DataID
                    txBegID.Focus()    '移至下一欄
                End If
            End If
        ElseIf sFName = "cboBankID2" Then
            SelectForm.OriDataID = txEndID.Text.Trim '設定原資料
            If SelectForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If SelectForm.DataID <> "" Then
                    txEndID.Text = SelectForm.DataID
                    txEndID.Focus()    '移至下一欄
                End If
            End If
        End If
        ' A new popup is built on every mouse-down, so each one is disposed here after its dialog
        ' closes.
        SelectForm.Dispose()
    End Sub

End Class
