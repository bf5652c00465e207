' Wraps the single inner control FindNo as a user control that takes its size and passes on its
' tooltip text and its click.
Imports System.ComponentModel
Public Class ucFindNo

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private _Tooltip As String = "搜尋號碼"

    <CategoryAttribute("FindNo"), _
     DescriptionAttribute("提示工具")> _
    Public Property Tooltip() As String
        Get
            Return _Tooltip
        End Get
        Set(ByVal Value As String)
            _Tooltip = Value
            ' Stores the text and pushes it onto FindNo at once, so the tooltip shows over the
            ' inner control rather than the outer one.
            ToolTip1.SetToolTip(FindNo, Value)

        End Set
    End Property

    Private Sub ucbntFindNo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = FindNo.Height
        Me.Width = FindNo.Width
    End Sub

#Region "事件內容"
    Private Sub FindNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindNo.Click
        ' Hands the inner click to the control's own Click handler, which raises the public event
        ' with Me as sender.
        ucFindNo_Click(Me, e)
    End Sub
#End Region

#Region "事件申明區塊"

    ' Public Shadows, so Handles x.Click in other assemblies binds here and hears the picture box.
    Public Shadows Event Click(ByVal sender As Object, ByVal e As System.EventArgs)


    Private Sub ucFindNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        RaiseEvent Click(sender, e)
    End Sub

#End Region
End Class
