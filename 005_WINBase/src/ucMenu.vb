' A toolbar user control whose buttons sit in PanelBar. InitMenu packs the visible buttons from
' left to right, tags each one, and then applies the button states for the current actionMode
' through SetMenuState. Clicking Lookup switches the mode to browsing and applies the states
' again. Call HideMenuItem before InitMenu, because only buttons that are visible during layout
' get a position and a tag.
Partial Public Class ucMenu

    Public Sub New()
        MyBase.New()

        '此為設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    ''' <summary>
    ''' Starts as None, so the first SetMenuState call enables only Lookup and Load.
    ''' </summary>
    Dim actionMode As FormActionMode = FormActionMode.None

    Public Sub HideMenuItem(ByVal type As ButtonType)
        ' The enum is used as an integer index into PanelBar.Controls, so this depends on the
        ' collection order matching the ButtonType values.
        Me.PanelBar.Controls(type).Visible = False
    End Sub

    Public Sub InitMenu()
        Dim i As Integer = 0
        Dim bt As Windows.Forms.Button
        For j As Integer = 0 To Me.PanelBar.Controls.Count - 1
            bt = Me.PanelBar.Controls(j)
            If bt.Visible Then
                ' Each visible button gets a 48-pixel slot after an 8-pixel margin. For example,
                ' the third visible button (i = 2) gets Left = 104. Hidden buttons do not advance
                ' i, so they leave no gaps.
                bt.Left = i * 48 + 8
                ' Tag holds the button's TabIndex, read as a ButtonType.
                bt.Tag = CType(bt.TabIndex, ButtonType)
                i += 1
            End If
        Next
        SetMenuState()
    End Sub

    Private Sub SetMenuState()
        Select Case actionMode
            Case FormActionMode.None
                bnLookup.Enabled = True
                bnLoad.Enabled = True
                bnFirst.Enabled = False
                bnPrior.Enabled = False
                bnNext.Enabled = False
                bnLast.Enabled = False
                bnAdd.Enabled = False
                bnDelete.Enabled = False
                bnCancel.Enabled = False
                bnUpdate.Enabled = False
                bnPrint.Enabled = False
            ' Only five buttons are set here, so the navigation, Delete and Cancel buttons keep
            ' the states left by the previous mode.
            Case FormActionMode.Brows
                bnLookup.Enabled = True
                bnLoad.Enabled = True
                bnAdd.Enabled = True
                bnUpdate.Enabled = False
                bnPrint.Enabled = False
            ' Adding and Editing change nothing, so the buttons stay as they were.
            Case FormActionMode.Adding
            Case FormActionMode.Editing
        End Select
    End Sub

#Region "Menu Click"
    Private Sub bnLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLookup.Click
        ' Entering browse mode enables Add.
        actionMode = FormActionMode.Brows
        SetMenuState()
    End Sub

    Private Sub bnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLoad.Click
    End Sub

    Private Sub bnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnFirst.Click
    End Sub

    Private Sub bnPrior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPrior.Click
    End Sub

    Private Sub bnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnNext.Click
    End Sub

    Private Sub bnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLast.Click
    End Sub

    Private Sub bnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAdd.Click
    End Sub

    Private Sub bnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDelete.Click
    End Sub

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
    End Sub

    Private Sub bnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnUpdate.Click
    End Sub

    Private Sub bnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPrint.Click
    End Sub
#End Region


End Class
