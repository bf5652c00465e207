''' <summary>
''' One group of the main menu: a caption bar over a tree of program nodes. Docked to the top of
''' its panel; a double click on a node raises NodeDoubleClick with the inner TreeView as sender.
''' </summary>
Public Class ucTreeView
    Inherits System.Windows.Forms.UserControl

    Public Event NodeDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Private WithEvents tvMenu As System.Windows.Forms.TreeView
    Private lblCaption As System.Windows.Forms.Label

    ''' <summary>suffix keeps the inner control names unique within the menu panel.</summary>
    Public Sub New(ByVal suffix As String, ByVal caption As String, ByVal nodes As TreeNode())
        MyBase.New()
        lblCaption = New System.Windows.Forms.Label
        tvMenu = New System.Windows.Forms.TreeView
        lblCaption.Name = "lblCaption" & suffix
        lblCaption.Text = caption
        lblCaption.Dock = DockStyle.Top
        lblCaption.Height = 22
        lblCaption.TextAlign = ContentAlignment.MiddleLeft
        lblCaption.BackColor = Color.SteelBlue
        lblCaption.ForeColor = Color.White
        tvMenu.Name = "tvMenu" & suffix
        tvMenu.Dock = DockStyle.Fill
        tvMenu.BorderStyle = BorderStyle.None
        If nodes IsNot Nothing Then tvMenu.Nodes.AddRange(nodes)
        tvMenu.ExpandAll()
        Me.Name = "ucTreeView" & suffix
        Me.Dock = DockStyle.Top
        Me.Height = lblCaption.Height + (tvMenu.GetNodeCount(True) + 1) * tvMenu.ItemHeight + 4
        Me.Controls.Add(tvMenu)
        Me.Controls.Add(lblCaption)
    End Sub

    Private Sub tvMenu_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvMenu.DoubleClick
        If tvMenu.SelectedNode IsNot Nothing Then RaiseEvent NodeDoubleClick(tvMenu, e)
    End Sub
End Class
