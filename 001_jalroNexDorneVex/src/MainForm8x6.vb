' Hosts the MDI main window and the menu that opens its child forms. On load it shows the
' input-language name, fits the menu panel inside its border, swaps in alternate images for some
' screen widths and, for the user number captured at construction, builds one group label per
' authorized module group. Clicking a group label rebuilds PanelMenu with one tree view per module
' in that group. Double-clicking a tree node routes through SelectedNode to ProgramItem_Click,
' which opens the form for the node's five-character code or focuses an open one. pbxBackground is
' shown only while no child form is open.
Imports WINBase
Imports SBPWin
Imports GalbeFen
Imports jalroNex.Common
Imports AvgCost
Imports System.Resources

Public Class MainForm8x6

    Public Sub New()
        MyBase.New()

        '這段呼叫為 Windows 窗體設計工具所必須。
        InitializeComponent()

        ' The user number is read once here. InitApplication refuses to build any menu when it is
        ' Nothing, and lbGroup_Click passes it to UserAuth, so it must be set before Load runs.
        currentUserNo = WinAppHelper.GetCurrentUserNo

        '在 InitializeComponent() 呼叫之後加入任何初始設定。
    End Sub

    Private Sub PanelMenu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelMenuBorder.Resize
        ' Keeps the 8-pixel margin on each side that MainForm_Load sets up. For example, a
        ' 208-pixel border gives a 192-pixel menu. Only the width is tracked here, and the height
        ' is set once in Load.
        Me.PanelMenu.Width = Me.PanelMenuBorder.Width - 16
    End Sub

    ''' <summary>
    ''' Set True by InitApplication after the user check passes, and reset by ClearUserInfo together
    ''' with currentUserNo.
    ''' </summary>
    Private isAuthenticated As Boolean = False
    Private currentUserNo As String

#Region " 自定義的方法 "

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '顯示輸入法
        Dim LangStr As String
        ' The layout name is cut after its last hyphen. For example, "X - US" keeps " US", with
        ' the leading space. A name with no hyphen gives LastIndexOf = -1, so Remove(0, 0) keeps
        ' the whole name.
        LangStr = InputLanguage.CurrentInputLanguage.LayoutName
        LangStr = LangStr.Remove(0, LangStr.LastIndexOf("-") + 1)
        Me.lbLanguage.Text = "輸入法：" & LangStr

        ' Insets PanelMenu 8 pixels inside PanelMenuBorder on every side. The 16 subtracted from
        ' each dimension is the two 8-pixel margins.
        Me.PanelMenu.Location = New Point(8, 8)
        Me.PanelMenu.Width = Me.PanelMenuBorder.Width - 16
        Me.PanelMenu.Height = Me.PanelMenuBorder.Height - 16
        ' The background picture fills the client area and serves as the welcome image while no
        ' child form is open.
        Me.pbxBackground.Dock = DockStyle.Fill

        '設置圖片資源
        SetImagesResource()

        '初始化應用程序：用戶需要重新登入
        Me.InitApplication()
    End Sub

    ''' <summary>
    ''' Maps a menu node to a child form by the first five characters of its text. For example, a
    ''' node "BA120 ..." yields "BA120" and opens frmCustomer. Text shorter than five characters
    ''' skips the Select, and a code matching no Case leaves itemForm without a form, so nothing
    ''' opens. The sender must be a TreeView with a selected node, or the cast or the Text read
    ''' fails.
    ''' </summary>
    Private Sub ProgramItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim itemForm As Form
        Dim menuClickString As String = CType(sender, TreeView).SelectedNode.Text
        If menuClickString.Length >= 5 Then
            menuClickString = menuClickString.Substring(0, 5)
            '基本資料
            Select Case menuClickString
                ' Every case follows this pattern. CheckChildFormExist focuses an open form of
                ' exactly this type and returns True, so at most one instance per type is opened
                ' from the menu. Otherwise a new instance is created.
                Case "BA110"
                    If Not CheckChildFormExist(GetType(frmSalesMan)) Then
                        itemForm = New frmSalesMan
                    End If
                Case "BA120"
                    If Not CheckChildFormExist(GetType(frmCustomer)) Then
                        itemForm = New frmCustomer
                    End If
                Case "BA130"
                    If Not CheckChildFormExist(GetType(frmSupplier)) Then
                        itemForm = New frmSupplier
                    End If
                Case "BA140"
                    If Not CheckChildFormExist(GetType(frmProduct)) Then
                        itemForm = New frmProduct
                    End If
                Case "BA150"
                    If Not CheckChildFormExist(GetType(frmBank)) Then
                        itemForm = New frmBank
                    End If
                Case "BA210"
                    If Not CheckChildFormExist(GetType(frmSalesManDlg)) Then
                        itemForm = New frmSalesManDlg
                    End If
                Case "BA220"
                    If Not CheckChildFormExist(GetType(frmCustomerDlg)) Then
                        itemForm = New frmCustomerDlg
                    End If
                Case "BA230"
                    If Not CheckChildFormExist(GetType(frmSupplierDlg)) Then
                        itemForm = New frmSupplierDlg
                    End If
                Case "BA240"
                    If Not CheckChildFormExist(GetType(frmProductDlg)) Then
                        itemForm = New frmProductDlg
                    End If
                Case "BA250"
                    If Not CheckChildFormExist(GetType(frmBankDlg)) Then
                        itemForm = New frmBankDlg
                    End If

                    '採購管理
                Case "PR110"
                    If Not CheckChildFormExist(GetType(frmPurchaseOrder)) Then
                        itemForm = New frmPurchaseOrder
                    End If
                Case "PR200"
                    If Not CheckChildFormExist(GetType(frmPRDlg)) Then
                        itemForm = New frmPRDlg
                    End If
                Case "PR210"
                    If Not CheckChildFormExist(GetType(frmPBDlg)) Then
                        itemForm = New frmPBDlg
                    End If

                Case "PR220"
                    If Not CheckChildFormExist(GetType(frmPR220Dlg)) Then
                        itemForm = New frmPR220Dlg
                    End If
                Case "PR230"
                    If Not CheckChildFormExist(GetType(frmPR230Dlg)) Then
                        itemForm = New frmPR230Dlg
                    End If

                Case "PR240"
                    If Not CheckChildFormExist(GetType(frmPR240Dlg)) Then
                        itemForm = New frmPR240Dlg
                    End If

                Case "PR250"
                    If Not CheckChildFormExist(GetType(frmPR250Dlg)) Then
                        itemForm = New frmPR250Dlg
                    End If

                    '應付帳款
                Case "AP110"
                    If Not CheckChildFormExist(GetType(frmAccountPayable)) Then
                        itemForm = New frmAccountPayable
                    End If
                Case "AP210" '應付明細帳
                    If Not CheckChildFormExist(GetType(frmAP210Dlg)) Then
                        itemForm = New frmAP210Dlg
                    End If
                Case "AP220" '應付帳齡分析表
                    If Not CheckChildFormExist(GetType(frmAP220Dlg)) Then
                        itemForm = New frmAP220Dlg
                    End If
                Case "AP230" '應付到期分析表
                    If Not CheckChildFormExist(GetType(frmAP230Dlg)) Then
                        itemForm = New frmAP230Dlg
                    End If
                Case "AP240" '供應商明細分類帳
                    If Not CheckChildFormExist(GetType(frmAP240Dlg)) Then
                        itemForm = New frmAP240Dlg
                    End If
                Case "AP280" '應付帳總表
                    If Not CheckChildFormExist(GetType(frmAP280Dlg)) Then
                        itemForm = New frmAP280Dlg
                    End If

                    '銷貨管理
                Case "DL100"
                    ' This case uses the type qualified with DorleBex, and the same exact-type
                    ' check applies to it.
                    If Not CheckChildFormExist(GetType(DorleBex.frmQuotation)) Then
                        itemForm = New DorleBex.frmQuotation
                    End If
                Case "DL110"
                    If Not CheckChildFormExist(GetType(frmDeliveryOrder)) Then
                        itemForm = New frmDeliveryOrder
                    End If
                Case "DL200"
                    If Not CheckChildFormExist(GetType(frmDRDlg)) Then
                        itemForm = New frmDRDlg
                    End If
                Case "DL210"
                    If Not CheckChildFormExist(GetType(frmDL210Dlg)) Then
                        itemForm = New frmDL210Dlg
                    End If
                Case "DL220"
                    If Not CheckChildFormExist(GetType(frmDL220Dlg)) Then
                        itemForm = New frmDL220Dlg
                    End If
                Case "DL230"
                    If Not CheckChildFormExist(GetType(frmDL230Dlg)) Then
                        itemForm = New frmDL230Dlg
                    End If
                Case "DL240"
                    If Not CheckChildFormExist(GetType(frmDL240Dlg)) Then
                        itemForm = New frmDL240Dlg
                    End If
                Case "DL250"
                    If Not CheckChildFormExist(GetType(frmDL250Dlg)) Then
                        itemForm = New frmDL250Dlg
                    End If


                    '應收帳款
                Case "AR110"
                    If Not CheckChildFormExist(GetType(frmAccountReceivable)) Then
                        itemForm = New frmAccountReceivable
                    End If

                Case "AR210"
                    If Not CheckChildFormExist(GetType(frmAR210Dlg)) Then
                        itemForm = New frmAR210Dlg
                    End If
                Case "AR220"
                    If Not CheckChildFormExist(GetType(frmAR220Dlg)) Then
                        itemForm = New frmAR220Dlg
                    End If
                Case "AR230"
                    If Not CheckChildFormExist(GetType(frmAR230Dlg)) Then
                        itemForm = New frmAR230Dlg
                    End If
                Case "AR240"
                    If Not CheckChildFormExist(GetType(frmAR240Dlg)) Then
                        itemForm = New frmAR240Dlg
                    End If
                Case "AR250"
                    If Not CheckChildFormExist(GetType(frmAR250Dlg)) Then
                        itemForm = New frmAR250Dlg
                    End If
                Case "AR280"
                    If Not CheckChildFormExist(GetType(frmAR280Dlg)) Then
                        itemForm = New frmAR280Dlg
                    End If
                Case "AR290"
                    If Not CheckChildFormExist(GetType(frmAR290Dlg)) Then
                        itemForm = New frmAR290Dlg
                    End If

                    '進銷調整
                Case "AD100" '調整單列印
                    If Not CheckChildFormExist(GetType(frmAD100Dlg)) Then
                        itemForm = New frmAD100Dlg
                    End If
                Case "AD101" '調整處理
                    If Not CheckChildFormExist(GetType(frmAdjustProcess)) Then
                        itemForm = New frmAdjustProcess
                    End If
                Case "AD110" '進銷貨調整
                    If Not CheckChildFormExist(GetType(frmPurchaseAdjust)) Then
                        itemForm = New frmPurchaseAdjust
                    End If

                Case "AD210" '調整單列印表
                    If Not CheckChildFormExist(GetType(frmAD210Dlg)) Then
                        itemForm = New frmAD210Dlg
                    End If

                    '庫存管理
                Case "SY110"
                    If Not CheckChildFormExist(GetType(frmSY110)) Then
                        itemForm = New frmSY110
                    End If

                Case "SY118"
                    If Not CheckChildFormExist(GetType(frmSY118)) Then
                        itemForm = New frmSY118
                    End If

                Case "SY130"
                    If Not CheckChildFormExist(GetType(frmSY130)) Then
                        itemForm = New frmSY130
                    End If

                Case "SY140"
                    If Not CheckChildFormExist(GetType(frmSY140)) Then
                        itemForm = New frmSY140
                    End If

                Case "SY150"
                    If Not CheckChildFormExist(GetType(frmSY150)) Then
                        itemForm = New frmSY150
                    End If

                    '成本計價
                Case "CS100"
                    If Not CheckChildFormExist(GetType(frmCostProcess)) Then
                        itemForm = New frmCostProcess
                    End If
                Case "CS210"
                    If Not CheckChildFormExist(GetType(frmCS210Dlg)) Then
                        itemForm = New frmCS210Dlg
                    End If
                Case "CS220"
                    If Not CheckChildFormExist(GetType(frmCS220Dlg)) Then
                        itemForm = New frmCS220Dlg
                    End If
                Case "CS230"
                    If Not CheckChildFormExist(GetType(frmCS230Dlg)) Then
                        itemForm = New frmCS230Dlg
                    End If

                Case "CS240"
                    If Not CheckChildFormExist(GetType(frmCS240Dlg)) Then
                        itemForm = New frmCS240Dlg
                    End If
                Case "CS300"
                    If Not CheckChildFormExist(GetType(frmCS300Dlg)) Then
                        itemForm = New frmCS300Dlg
                    End If

                    '簿冊設定'
                Case "TL100"
                    If Not CheckChildFormExist(GetType(frmTL100)) Then
                        itemForm = New frmTL100
                    End If

                Case "TL200"
                    If Not CheckChildFormExist(GetType(frmTL200)) Then
                        itemForm = New frmTL200
                    End If

                Case "TL300"
                    If Not CheckChildFormExist(GetType(frmTL300)) Then
                        itemForm = New frmTL300
                    End If
                Case "TL301"
                    If Not CheckChildFormExist(GetType(frmTL301)) Then
                        itemForm = New frmTL301
                    End If

                    '系統資料維護
                Case "TL400"
                    If Not CheckChildFormExist(GetType(frmTL400)) Then
                        itemForm = New frmTL400
                    End If
                Case "TL500"
                    If Not CheckChildFormExist(GetType(frmAutoVouc)) Then
                        itemForm = New frmAutoVouc
                    End If
            End Select

        End If
        '移除歡迎界面
        If Not itemForm Is Nothing Then
            ' MdiParent is set before Show so the form opens inside this window's client area
            ' instead of as a separate top-level window.
            itemForm.MdiParent = Me
            itemForm.Show()
        End If
        ' Recomputed after every click. Opening the first form makes the length 1 and hides the
        ' background. Focusing an already-open form leaves the count unchanged.
        Me.pbxBackground.Visible = (Me.MdiChildren.Length <= 0)

    End Sub

    ''' <summary>
    ''' Builds a group label that copies lbGroupSample's look. Its Name becomes "lbGroup" plus the
    ''' code, and lbGroup_Click reads only the last character of that name as the group number. A
    ''' code "3" gives "lbGroup3" and group "3", while a code "12" would be read as group "2".
    ''' </summary>
    Private Function GenerateGroupLabel(ByVal code As String, ByVal name As String) As Label
        Dim GroupLabel As New Label
        GroupLabel.Dock = lbGroupSample.Dock
        GroupLabel.Font = lbGroupSample.Font
        GroupLabel.ForeColor = lbGroupSample.ForeColor
        ' The label uses the sample's ImageList. The hover handlers switch it between image index
        ' 1 (mouse over) and 0 (mouse gone).
        GroupLabel.ImageIndex = lbGroupSample.ImageIndex
        GroupLabel.ImageList = lbGroupSample.ImageList
        GroupLabel.Name = "lbGroup" & code
        GroupLabel.Size = lbGroupSample.Size
        GroupLabel.Text = name
        GroupLabel.TextAlign = lbGroupSample.TextAlign
        GroupLabel.Visible = True

        AddHandler GroupLabel.Click, AddressOf lbGroup_Click
        AddHandler GroupLabel.MouseMove, AddressOf lbGroup_MouseMove
        AddHandler GroupLabel.MouseLeave, AddressOf lbGroup_MouseLeave

        Return GroupLabel
    End Function

    ''' <summary>
    ''' 初始化應用程序
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitApplication()
        ' Without a user number no group labels are created, so the menu stays empty after the
        ' error message.
        If currentUserNo Is Nothing Then
            MessageBox.Show("尚未登入系統", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        isAuthenticated = True
        Dim userAuth As New UserAuth
        Dim Mglist As ModuleGroupInfo() = userAuth.GetAuthModuleList(currentUserNo)
        ' The labels copy the sample's size, narrowed so that all of them fit in PanelGroup.
        Me.lbGroupSample.Width = Math.Min(Me.lbGroupSample.Width, Me.PanelGroup.Width \ Math.Max(Mglist.Length, 1))
        Dim GroupLabel As Label
        For i As Integer = 0 To Mglist.Length - 1
            GroupLabel = GenerateGroupLabel(Mglist(i).Code, Mglist(i).Name)
            Me.PanelGroup.Controls.Add(GroupLabel)
            '預設顯示第一個群組
            If CType(Mglist(i).Code, Double) = 1 Then
                lbGroup_Click(GroupLabel, Nothing)
            End If
        Next
        ' Shown because no child form is open yet at this point.
        Me.pbxBackground.Visible = True
    End Sub

    ''' <summary>
    ''' Has the shape of a NodeDoubleClick handler, so lbGroup_Click can attach it to each tree. It
    ''' forwards straight to ProgramItem_Click.
    ''' </summary>
    Public Sub SelectedNode(ByVal sender As Object, ByVal e As EventArgs)
        ProgramItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' 檢查窗體是否已經打開
    ''' </summary>
    ''' <param name="type">窗體類型</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckChildFormExist(ByVal type As Type) As Boolean
        ' Compares runtime Type objects with Is, so only an exact type match counts and a derived
        ' form type does not. The first match is focused and stops the search.
        Dim bExist As Boolean = False
        For Each child As Form In Me.MdiChildren
            If child.GetType Is type Then
                child.Focus()
                Return True
            End If
        Next
        Return bExist
    End Function

    ''' <summary>
    ''' 生成TreeVew
    ''' </summary>
    Private Function GenerateUcTreeView(ByVal newItemText As String, ByVal newNode As TreeNode()) As WINBase.ucTreeView
        ' The index is the number of controls already in PanelMenu, as a string. In lbGroup_Click
        ' each tree is added before the next is generated, so successive trees get "0", "1" and so
        ' on.
        Dim index As String = Me.PanelMenu.Controls.Count.ToString
        Return New WINBase.ucTreeView(index, newItemText, newNode)
    End Function

    Private Sub UcTreeView1_NodeDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        MessageBox.Show(CType(sender, TreeView).SelectedNode.Text)
    End Sub

    ''' <summary>
    ''' MdiChildren returns an array, so closing children while looping does not disturb the
    ''' iteration.
    ''' </summary>
    Private Sub CloseMdiChild()
        Me.PanelMenu.Controls.Clear()
        For Each child As Form In Me.MdiChildren
            child.Close()
        Next
    End Sub

    Public Sub CloseChild()
        ' Acts only when exactly one child is still listed. With zero or several children the
        ' background visibility is left as it is.
        If Me.MdiChildren.Length = 1 Then
            Me.pbxBackground.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Matches children by Name, not by type, and brings the match forward with Activate.
    ''' </summary>
    Private Function CheckChildFormExist(ByVal newForm As FormBase) As Boolean
        For Each child As Form In Me.MdiChildren
            If child.Name = newForm.Name Then
                child.Activate()
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ClearUserInfo()
        isAuthenticated = False
        ' After this, InitApplication would show the not-logged-in message and build no menu.
        currentUserNo = Nothing
    End Sub

    Private Sub MyXPButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles icoMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

#End Region

#Region " Labels Event"
    Private Sub lblLogin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblLogin.Click
        ' When this form is shown modally, setting DialogResult closes it and returns Retry to the
        ' code that showed it.
        Me.DialogResult = DialogResult.Retry
    End Sub

    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblClose.Click, icoClose.Click
        ' Shared by the close label and the close icon. In the same modal case it closes the form
        ' and returns Abort.
        Me.DialogResult = DialogResult.Abort
    End Sub

    Private Sub lblLogin_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLogin.MouseMove, lblClose.MouseMove, lblHelp.MouseMove, lblAbout.MouseMove
        ' Hover highlight for the four text links. The MouseLeave handler below restores white.
        CType(sender, Label).ForeColor = Color.Yellow
    End Sub

    Private Sub lblLogin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblLogin.MouseLeave, lblClose.MouseLeave, lblHelp.MouseLeave, lblAbout.MouseLeave
        CType(sender, Label).ForeColor = Color.White
    End Sub

    Private Sub lbGroup_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Switches the group label to its hover image. lbGroup_MouseLeave puts back image 0.
        CType(sender, Label).ImageIndex = 1
    End Sub

    Private Sub lbGroup_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, Label).ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Process click event of group
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lbGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender must be a Label. InitApplication calls this with e as Nothing, which is
        ' harmless because e is never read.
        Dim CurrentGroup As Label = CType(sender, Label)
        Dim groupCaptions As Char() = CurrentGroup.Text.ToCharArray()
        '設置當前模組組名稱
        Me.lbCurrentGroup.Text = ""
        ' Copies the caption without spaces. For example, "A B C" shows as "ABC".
        For i As Integer = 0 To groupCaptions.Length - 1
            If groupCaptions(i) <> " " Then Me.lbCurrentGroup.Text &= groupCaptions(i)
        Next
        ' The group number is the last character of the label name built by GenerateGroupLabel.
        ' For example, "lbGroup3" gives "3".
        Dim currentGroupNo As String = CurrentGroup.Name.Substring(CurrentGroup.Name.Length - 1)
        '清除 panel 內的所有控件
        For i As Integer = Me.PanelMenu.Controls.Count - 1 To 0 Step -1
            Me.PanelMenu.Controls(i).Dispose()
        Next
        Me.PanelMenu.Controls.Clear()

        Dim userAuth As New UserAuth
        ' Element 0 holds "groupNo|moduleName" strings, and element 1 holds a parallel list of
        ' node lists. Index i in both refers to the same module, so both lists must always be
        ' trimmed together.
        Dim Amlist As ArrayList() = userAuth.GetAuthorization3(currentUserNo)
        Dim Mglist As ArrayList = Amlist(0)
        Dim Melist As ArrayList = Amlist(1)
        Dim GroupNo As String
        Dim GroupName As String
        Dim str As String
        Dim location As Integer
        ' Walks backward so RemoveAt does not shift entries not yet visited. For example, with
        ' current group "3", "3|Stock" becomes "Stock" and "2|Sales" is removed together with its
        ' node list. An entry without "|" gives IndexOf = -1 and Substring throws.
        For i As Integer = Mglist.Count - 1 To 0 Step -1
            str = CType(Mglist(i), String)
            location = str.IndexOf("|")
            GroupNo = str.Substring(0, location)
            If Not GroupNo = currentGroupNo Then
                '移除不屬於本組的模組
                Mglist.RemoveAt(i)
                Melist.RemoveAt(i)
            Else
                Mglist(i) = str.Substring(location + 1)
            End If
        Next

        '顯示程序名稱
        Dim arr As ArrayList
        Dim arr2 As TreeNode()
        For i As Integer = Mglist.Count - 1 To 0 Step -1
            arr = CType(Melist(i), ArrayList)
            ' An upper bound of Count - 1 gives an array of exactly Count nodes. An empty module
            ' list gives a zero-length array.
            arr2 = New TreeNode(arr.Count - 1) {}
            For j As Integer = arr.Count - 1 To 0 Step -1
                arr2(j) = CType(arr.Item(j), TreeNode)
            Next

            ' The tree caption is the module name left after stripping the "groupNo|" prefix
            ' above.
            Dim tree As WINBase.ucTreeView = GenerateUcTreeView(CType(Mglist(i), String), arr2)

            ' A node double-click reaches ProgramItem_Click through SelectedNode and opens the
            ' form for that node's code.
            AddHandler tree.NodeDoubleClick, AddressOf SelectedNode
            Me.PanelMenu.Controls.Add(tree)
        Next
    End Sub

    Private Sub Icon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles icoMin.MouseMove, icoCloseMenu.MouseMove, icoShowMenu.MouseMove, icoClose.MouseMove
        CType(sender, Label).ImageIndex = 1
    End Sub

    Private Sub Icon_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles icoMin.MouseLeave, icoCloseMenu.MouseLeave, icoShowMenu.MouseLeave, icoClose.MouseLeave
        CType(sender, Label).ImageIndex = 0
    End Sub

    Private Sub icoCloseMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles icoCloseMenu.Click
        ' Collapses the menu by giving its border zero width, then swaps which of the two icons is
        ' visible.
        Me.PanelMenuBorder.Width = 0
        Me.icoCloseMenu.Visible = False
        Me.icoShowMenu.Visible = True
    End Sub

    Private Sub icoShowMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles icoShowMenu.Click
        ' Restores the 208-pixel border. PanelMenu_Resize then widens the menu to 208 - 16 = 192.
        Me.PanelMenuBorder.Width = 208
        Me.icoCloseMenu.Visible = True
        Me.icoShowMenu.Visible = False
    End Sub

    ''' <summary>
    ''' 獲取輸入法
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form1_InputLanguageChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.InputLanguageChangedEventArgs) Handles Me.InputLanguageChanged
        Dim LangStr As String
        ' Repeats the parsing from MainForm_Load so the label follows each input-language switch.
        LangStr = InputLanguage.CurrentInputLanguage.LayoutName
        LangStr = LangStr.Remove(0, LangStr.LastIndexOf("-") + 1)
        Me.lbLanguage.Text = "輸入法：" & LangStr
    End Sub

    Private Sub lblHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblHelp.Click
        Help.ShowHelp(Me, "Resources/help.chm")
    End Sub

    Private Sub lblAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblAbout.Click
        ' There is no existence check here, so each click opens another About form inside this
        ' window. The background is hidden because a child form is now open.
        Dim frm As New frmAbout
        frm.MdiParent = Me
        frm.Show()
        Me.pbxBackground.Visible = False
    End Sub

#End Region

    ''' <summary>
    ''' 設置圖片資源
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetImagesResource()
        ' Alternate images are loaded only when the primary screen is not exactly 1024 pixels
        ' wide. They come from the file-based "Images8x6" resource set in the "Resources"
        ' directory. GetObject returns Nothing for a missing key, which would leave that panel
        ' without a background image.
        If Screen.PrimaryScreen.Bounds.Width <> 1024 Then
            Dim rm As ResourceManager = ResourceManager.CreateFileBasedResourceManager("Images8x6", "Resources", Nothing)
            Me.PanelTop.BackgroundImage = rm.GetObject("ImageTop")
            Me.PanelTop2.BackgroundImage = rm.GetObject("ImageTop2")
            Me.PanelLeft.BackgroundImage = rm.GetObject("ImageLeft")
            Me.PanelSplit.BackgroundImage = rm.GetObject("ImageMid")
            Me.Panelright.BackgroundImage = rm.GetObject("ImageRight")
            Me.PanelBottom.BackgroundImage = rm.GetObject("ImageBottom")
            Me.PanelBottom2.BackgroundImage = rm.GetObject("ImageBottom2")
            Me.pbxBackground.BackgroundImage = rm.GetObject("pbxBackground")
        End If
    End Sub

    ''' <summary>
    ''' 顯示新產品(本月進貨)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowNewIcon()
        ' Shown modally, so this call blocks until the form is closed.
        Dim frm As New frmProductNews
        frm.ShowDialog()
    End Sub

    Private Sub lblNews_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblNews.Click
        Me.ShowNewIcon()
    End Sub

End Class
