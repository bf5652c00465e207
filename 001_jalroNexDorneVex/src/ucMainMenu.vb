' Builds a vertical picture menu at load time, with one PictureBox per configured item, images
' from a file-based resource set and a fixed gap between items. Imgs keeps a normal and an "_Act"
' image for each item. Mouse move shows the active image and mouse leave restores the normal one,
' finding the index from the number in the control's name. Clicks are passed on through
' MenuItemClick. MenuItemCount and MenuItemSpace must be set before Load, and ToolTip works only
' after Load has filled Pics.
Imports System.ComponentModel
Partial Public Class ucMainMenu

    ''' <summary>
    ''' Created picture boxes, by zero-based item index.
    ''' </summary>
    Dim Pics(0) As PictureBox
    ''' <summary>
    ''' Row 0 holds the normal images and row 1 the "_Act" hover images, with one column per item.
    ''' </summary>
    Dim Imgs(2, 0) As Image
    Dim _iMenuItemCount As Integer = 0
    Dim _iMenuItemSpace As Integer = 12
    Dim _strToolTip As String
    Public Event MenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ucMainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reads resources with the base name "HyperWebMenu" from files in the "Resources" folder.
        Dim rm As System.Resources.ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("HyperWebMenu", "Resources", Nothing)
        ' Any failure, such as a missing image, ends building silently and keeps the items added
        ' so far.
        Try
            ReDim Preserve Pics(_iMenuItemCount - 1)
            ReDim Preserve Imgs(2, _iMenuItemCount - 1)
            For i As Integer = 0 To _iMenuItemCount - 1
                Dim pic1 As New PictureBox
                pic1.Image = rm.GetObject("Img" + (i + 1).ToString())
                ' The 1-based "pic_N" name is parsed back by the mouse handlers to find the image
                ' column.
                pic1.Name = "pic_" + (i + 1).ToString()
                ' Each row uses this item's height, so spacing is even only when all images share
                ' a height. With a space of 12 and images 40 high, the rows start at y=12, 64 and
                ' 116.
                pic1.Location = New System.Drawing.Point(_iMenuItemSpace, _iMenuItemSpace + (i * (_iMenuItemSpace + pic1.Image.Size.Height)))
                pic1.Size = pic1.Image.Size
                pic1.Cursor = Cursors.Hand
                AddHandler pic1.MouseMove, AddressOf pic1_MouseMove
                AddHandler pic1.MouseLeave, AddressOf pic1_MouseLeave
                AddHandler pic1.Click, AddressOf pic1_Click
                Pics(i) = pic1
                Me.Controls.Add(pic1)
            Next
            Dim j As Integer
            For j = 0 To 1
                For k As Integer = 0 To _iMenuItemCount - 1
                    If j = 0 Then
                        Imgs(j, k) = rm.GetObject("Img" + (k + 1).ToString())
                    Else
                        Imgs(j, k) = rm.GetObject("Img" + (k + 1).ToString() + "_Act")
                    End If
                Next
            Next
        Catch ex As Exception

        Finally
            ' Runs whether building succeeded or not.
            rm.ReleaseAllResources()
        End Try
    End Sub
    ''' <summary>取得或設定選單的數目</summary>
    <Description("取得或設定選單的數目"), Category("i-Freelancer")> _
    Public Property MenuItemCount() As Integer
        Get
            Return _iMenuItemCount
        End Get
        Set(ByVal Value As Integer)
            ' Only Load reads this value, so changing it later does not rebuild the items.
            _iMenuItemCount = Value
        End Set
    End Property
    ''' <summary>取得或設定選單的間隙大小</summary>
    <Description("取得或設定選單的間隙大小"), Category("i-Freelancer")> _
    Public Property MenuItemSpace() As Integer
        Get
            Return _iMenuItemSpace
        End Get
        Set(ByVal Value As Integer)
            _iMenuItemSpace = Value
        End Set
    End Property
    ''' <summary>設定選單的提示說明</summary>
    <Description("設定選單的提示說明"), Category("i-Freelancer")> _
    Default Public WriteOnly Property ToolTip(ByVal Item As Integer) As String
        Set(ByVal Value As String)
            ' Item indexes Pics from zero and is valid only after Load.
            Me.ToolTip1.SetToolTip(Me.Pics(Item), Value)
        End Set
    End Property
    ''' <summary>取得選單的提示說明</summary>
    Public ReadOnly Property GetToolTip(ByVal Item As Integer) As String
        Get
            Return Me.ToolTip1.GetToolTip(Me.Pics(Item))
        End Get
    End Property

    Private Sub pic1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Mid from character 5 skips "pic_", so "pic_3" becomes index 2.
        Dim j As Integer = Convert.ToInt16(Microsoft.VisualBasic.Mid(CType(sender, PictureBox).Name, 5)) - 1
        ' 顯示正在選擇的圖像
        sender.image = Imgs(1, j)

    End Sub

    Private Sub pic1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim j As Integer = Convert.ToInt16(Microsoft.VisualBasic.Mid(CType(sender, PictureBox).Name, 5)) - 1
        ' 還原設定
        sender.image = Imgs(0, j)
    End Sub

    Private Sub pic1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is the clicked PictureBox, and listeners can tell items apart by its Name.
        RaiseEvent MenuItemClick(sender, e)
    End Sub
End Class
