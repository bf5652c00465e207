' Acts as the MDI container of the application. On load it shows the current input layout, sizes
' the menu panel, swaps in screen-specific images and adds one group label for each module group
' granted to the current user. Clicking a group label rebuilds the menu panel as
' WINBase.ucTreeView controls from the user's authorization lists. Double-clicking a tree node
' goes through SelectedNode to ProgramItem_Click, which maps the first five characters of the node
' text to a child form type and opens each type at most once, focusing the open one instead. The
' close handlers offer a backup when the recorded last backup is at least 24 hours old and then
' set DialogResult to Cancel; the login label sets Retry.
Imports WINBase.FormBase
Imports SBPDAL

Public Class MainForm
    ''' <summary>
    ''' Set to True by InitApplication once a user number is present, and back to False by
    ''' ClearUserInfo.
    ''' </summary>
    Private isAuthenticated As Boolean = False
    ''' <summary>
    ''' Read from WinAppHelper at construction. A Nothing value makes InitApplication stop before
    ''' any group is built. The value is passed to both authorization queries.
    ''' </summary>
    Private currentUserNo As String
    ''' <summary>
    ''' This overload is private, so only code inside the class can call it. Like the public
    ''' constructor, it takes the user number from WinAppHelper.
    ''' </summary>
    Private Sub New(ByVal UserID As String)
        InitializeComponent()
        currentUserNo = jalroNex.Common.WinAppHelper.GetCurrentUserNo
    End Sub
    Public Sub New()
        InitializeComponent()
        currentUserNo = jalroNex.Common.WinAppHelper.GetCurrentUserNo
    End Sub

    ''' <summary>
    ''' Keeps the inner menu panel 16 pixels narrower than its border, which with the 8-pixel offset
    ''' set on load leaves an 8-pixel margin on each side. For example, the 208-pixel width set by
    ''' icoShowMenu gives a 192-pixel menu.
    ''' </summary>
    Private Sub PanelMenu_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanelMenuBorder.Resize
        PanelMenu.Width = PanelMenuBorder.Width - 16
    End Sub
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The layout name is cut after its last dash, so a name "A - B" shows " B" with the
        ' leading space kept. A name with no dash gives LastIndexOf -1, Remove(0, 0) removes
        ' nothing, and the whole name is shown.
        Dim langName As String = System.Windows.Forms.InputLanguage.CurrentInputLanguage.LayoutName
        langName = langName.Remove(0, langName.LastIndexOf("-") + 1)
        lbLanguage.Text = "輸入法：" & langName

        ' The menu panel sits 8 pixels inside its border and is 16 pixels smaller each way.
        ' PanelMenu_Resize keeps the width in step later, but not the height.
        PanelMenu.Location = New Point(8, 8)
        PanelMenu.Width = PanelMenuBorder.Width - 16
        PanelMenu.Height = PanelMenuBorder.Height - 16

        pbxBackground.Dock = DockStyle.Fill


        ' Images are set before InitApplication, which then makes the background picture visible.
        SetImagesResource()

        InitApplication()

    End Sub

    ''' <summary>
    ''' Reached through SelectedNode, so the sender must be a TreeView with a selected node, or the
    ''' cast or the .Text access fails. Node text shorter than five characters opens nothing. For
    ''' longer text only the first five characters count, so "TL301 xyz" selects "TL301".
    ''' </summary>
    Private Sub ProgramItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Stays Nothing when the code has no Case, when the text is too short, or when a form of
        ' that type is already open and has just been focused. In each of these cases nothing new
        ' is shown.
        Dim newChildForm As Form
        Dim selectedCode As String = CType(sender, TreeView).SelectedNode.Text

        If selectedCode.Length >= 5 Then
            selectedCode = selectedCode.Substring(0, 5)

            '----美化選單之代碼列(又称子功能)－(Maseter File,Daily Operation,Adjustment......)-----'

            Select Case selectedCode


                '----Base Data Maintance-----'
                Case "BA110"
                    ' Each Case follows this same pattern: an open form of the exact type is
                    ' focused, and otherwise a new instance is made and shown below. To add a menu
                    ' code, add a Case with its form type here.
                    If Not CheckChildFormExist(GetType(SBPWin.frmSalesMan)) Then

                        newChildForm = New SBPWin.frmSalesMan()
                    End If


                Case "BA120"
                    If Not CheckChildFormExist(GetType(SBPWin.frmCustomer)) Then
                        newChildForm = New SBPWin.frmCustomer()
                    End If
                Case "BA130"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSupplier)) Then
                        newChildForm = New SBPWin.frmSupplier()
                    End If
                Case "BA140"
                    If Not CheckChildFormExist(GetType(SBPWin.frmProduct)) Then
                        newChildForm = New SBPWin.frmProduct()
                    End If
                Case "BA150"
                    If Not CheckChildFormExist(GetType(SBPWin.frmBank)) Then
                        newChildForm = New SBPWin.frmBank()
                    End If

                    '----Base Data Reports-----'

                Case "BA210"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSalesManDlg)) Then
                        newChildForm = New SBPWin.frmSalesManDlg()
                    End If
                Case "BA220"
                    If Not CheckChildFormExist(GetType(SBPWin.frmCustomerDlg)) Then
                        newChildForm = New SBPWin.frmCustomerDlg()
                    End If
                Case "BA230"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSupplierDlg)) Then
                        newChildForm = New SBPWin.frmSupplierDlg()
                    End If
                Case "BA240"
                    If Not CheckChildFormExist(GetType(SBPWin.frmProductDlg)) Then
                        newChildForm = New SBPWin.frmProductDlg()
                    End If
                Case "BA250"
                    If Not CheckChildFormExist(GetType(SBPWin.frmBankDlg)) Then
                        newChildForm = New SBPWin.frmBankDlg()
                    End If

                    '----Purchase Daily Operation-----'
                Case "PR110"
                    If Not CheckChildFormExist(GetType(SBPWin.frmPurchaseOrder)) Then
                        newChildForm = New SBPWin.frmPurchaseOrder()
                    End If
                Case "PR200"
                    If Not CheckChildFormExist(GetType(SBPWin.frmPRDlg)) Then
                        newChildForm = New SBPWin.frmPRDlg()
                    End If
                Case "PR210"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmPBDlg)) Then
                        newChildForm = New GalbeFen.frmPBDlg
                    End If
                Case "PR220"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmPR220Dlg)) Then
                        newChildForm = New GalbeFen.frmPR220Dlg
                    End If
                Case "PR230"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmPR230Dlg)) Then
                        newChildForm = New GalbeFen.frmPR230Dlg
                    End If
                Case "PR240"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmPR240Dlg)) Then
                        newChildForm = New GalbeFen.frmPR240Dlg
                    End If
                Case "PR250"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmPR250Dlg)) Then
                        newChildForm = New GalbeFen.frmPR250Dlg
                    End If

                    '----Account Payable Daily Operation-----'
                Case "AP110"
                    If Not CheckChildFormExist(GetType(SBPWin.frmAccountPayable)) Then
                        newChildForm = New SBPWin.frmAccountPayable()
                    End If
                Case "AP210"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAP210Dlg)) Then
                        newChildForm = New GalbeFen.frmAP210Dlg
                    End If
                Case "AP220"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAP220Dlg)) Then
                        newChildForm = New GalbeFen.frmAP220Dlg
                    End If
                Case "AP230"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAP230Dlg)) Then
                        newChildForm = New GalbeFen.frmAP230Dlg
                    End If
                Case "AP240"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAP240Dlg)) Then
                        newChildForm = New GalbeFen.frmAP240Dlg
                    End If
                Case "AP280"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAP280Dlg)) Then
                        newChildForm = New GalbeFen.frmAP280Dlg
                    End If
                    '----Sales Daily Operation-----'
                Case "DL100"
                    If Not CheckChildFormExist(GetType(DorleBex.frmQuotation)) Then
                        newChildForm = New DorleBex.frmQuotation()
                    End If
                Case "DL110"
                    If Not CheckChildFormExist(GetType(SBPWin.frmDeliveryOrder)) Then
                        newChildForm = New SBPWin.frmDeliveryOrder()
                    End If
                Case "DL200"
                    If Not CheckChildFormExist(GetType(SBPWin.frmDRDlg)) Then
                        newChildForm = New SBPWin.frmDRDlg()
                    End If
                Case "DL210"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmDL210Dlg)) Then
                        newChildForm = New GalbeFen.frmDL210Dlg
                    End If
                Case "DL220"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmDL220Dlg)) Then
                        newChildForm = New GalbeFen.frmDL220Dlg
                    End If
                Case "DL230"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmDL230Dlg)) Then
                        newChildForm = New GalbeFen.frmDL230Dlg
                    End If
                Case "DL240"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmDL240Dlg)) Then
                        newChildForm = New GalbeFen.frmDL240Dlg
                    End If
                Case "DL250"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmDL250Dlg)) Then
                        newChildForm = New GalbeFen.frmDL250Dlg
                    End If
                    '----Account Receivable Daily Operation-----'
                Case "AR110"
                    If Not CheckChildFormExist(GetType(SBPWin.frmAccountReceivable)) Then
                        newChildForm = New SBPWin.frmAccountReceivable()
                    End If
                Case "AR210"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAR210Dlg)) Then
                        newChildForm = New GalbeFen.frmAR210Dlg
                    End If
                Case "AR220"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAR220Dlg)) Then
                        newChildForm = New GalbeFen.frmAR220Dlg
                    End If
                Case "AR230"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAR230Dlg)) Then
                        newChildForm = New GalbeFen.frmAR230Dlg
                    End If
                Case "AR240"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAR240Dlg)) Then
                        newChildForm = New GalbeFen.frmAR240Dlg
                    End If
                Case "AR250"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAR250Dlg)) Then
                        newChildForm = New GalbeFen.frmAR250Dlg
                    End If
                Case "AR280"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAR280Dlg)) Then
                        newChildForm = New GalbeFen.frmAR280Dlg
                    End If
                Case "AR290"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAR290Dlg)) Then
                        newChildForm = New GalbeFen.frmAR290Dlg
                    End If
                    '----Adjustment Daily Operation-----'
                Case "AD100"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmAD100Dlg)) Then
                        newChildForm = New GalbeFen.frmAD100Dlg
                    End If
                Case "AD101"
                    If Not CheckChildFormExist(GetType(SBPWin.frmAdjustProcess)) Then
                        newChildForm = New SBPWin.frmAdjustProcess()
                    End If
                Case "AD110"
                    If Not CheckChildFormExist(GetType(SBPWin.frmPurchaseAdjust)) Then
                        newChildForm = New SBPWin.frmPurchaseAdjust()
                    End If
                Case "AD210"
                    If Not CheckChildFormExist(GetType(SBPWin.frmAD210Dlg)) Then
                        newChildForm = New SBPWin.frmAD210Dlg() '存貨調整資料查詢
                    End If
                Case "SY110"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSY110)) Then
                        newChildForm = New SBPWin.frmSY110
                    End If
                Case "SY118"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSY118)) Then
                        newChildForm = New SBPWin.frmSY118
                    End If
                Case "SY130"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSY130)) Then
                        newChildForm = New SBPWin.frmSY130

                    End If
                Case "SY140"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSY140)) Then
                        newChildForm = New SBPWin.frmSY140
                    End If

                Case "SY150"
                    If Not CheckChildFormExist(GetType(SBPWin.frmSY150)) Then
                        newChildForm = New SBPWin.frmSY150
                    End If
                    '----Cost Daily Operation-----'
                Case "CS100"
                    If Not CheckChildFormExist(GetType(AvgCost.frmCostProcess)) Then
                        newChildForm = New AvgCost.frmCostProcess()
                    End If
                Case "CS210"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmCS210Dlg)) Then
                        newChildForm = New GalbeFen.frmCS210Dlg
                    End If
                Case "CS220"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmCS220Dlg)) Then
                        newChildForm = New GalbeFen.frmCS220Dlg
                    End If
                Case "CS230"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmCS230Dlg)) Then
                        newChildForm = New GalbeFen.frmCS230Dlg
                    End If
                Case "CS240"
                    If Not CheckChildFormExist(GetType(GalbeFen.frmCS240Dlg)) Then
                        newChildForm = New GalbeFen.frmCS240Dlg
                    End If
                Case "CS300"
                    If Not CheckChildFormExist(GetType(SBPWin.frmCS300Dlg)) Then
                        newChildForm = New SBPWin.frmCS300Dlg() '成本調整資料
                    End If
                Case "TL100"
                    If Not CheckChildFormExist(GetType(SBPWin.frmTL100)) Then
                        newChildForm = New SBPWin.frmTL100
                    End If
                Case "TL200"
                    If Not CheckChildFormExist(GetType(SBPWin.frmTL200)) Then
                        newChildForm = New SBPWin.frmTL200
                    End If
                Case "TL300"
                    If Not CheckChildFormExist(GetType(SBPWin.frmTL300)) Then
                        newChildForm = New SBPWin.frmTL300
                    End If
                Case "TL301"
                    If Not CheckChildFormExist(GetType(SBPWin.frmTL301)) Then
                        newChildForm = New SBPWin.frmTL301
                    End If
                Case "TL400"
                    If Not CheckChildFormExist(GetType(SBPWin.frmTL400)) Then
                        newChildForm = New SBPWin.frmTL400
                    End If
                Case "TL500"
                    If Not CheckChildFormExist(GetType(SBPWin.frmAutoVouc)) Then
                        newChildForm = New SBPWin.frmAutoVouc
                    End If
                Case Else

            End Select
        End If

        ' Setting MdiParent adds the form to MdiChildren, so the check below already counts it.
        If Not newChildForm Is Nothing Then
            newChildForm.MdiParent = Me
            newChildForm.Show()
        End If

        ' The background picture shows only while no MDI child is open. After any form is opened
        ' or focused, this hides it.
        pbxBackground.Visible = Me.MdiChildren.Length <= 0

    End Sub

    ''' <summary>
    ''' Builds a group label that copies its look and its two-image ImageList from the designer's
    ''' lbGroupSample. The name "lbGroup" &amp; code is what lbGroup_Click later reads back: code
    ''' "3" gives "lbGroup3", and its last character gives "3" again.
    ''' </summary>
    Private Function GenerateGroupLabel(ByVal code As String, ByVal name As String) As System.Windows.Forms.Label
        Dim newLabel As New Label
        newLabel.Dock = lbGroupSample.Dock
        newLabel.Font = lbGroupSample.Font
        newLabel.ForeColor = lbGroupSample.ForeColor
        newLabel.ImageIndex = lbGroupSample.ImageIndex
        newLabel.ImageList = lbGroupSample.ImageList
        newLabel.Name = "lbGroup" & code
        newLabel.Size = lbGroupSample.Size
        newLabel.Text = name
        newLabel.TextAlign = lbGroupSample.TextAlign
        newLabel.Visible = True

        ' Each generated label gets the same click and hover handlers. Hover swaps ImageIndex
        ' between 1 and 0 of the shared ImageList.
        AddHandler newLabel.Click, AddressOf lbGroup_Click
        AddHandler newLabel.MouseMove, AddressOf lbGroup_MouseMove
        AddHandler newLabel.MouseLeave, AddressOf lbGroup_MouseLeave

        Return newLabel

    End Function

    Private Sub InitApplication()

        ' Without a user number no group labels are built, isAuthenticated stays False and the
        ' menu stays empty.
        If currentUserNo Is Nothing Then
            MessageBox.Show("尚未登入系統", "Error", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        isAuthenticated = True

        Dim ua As New jalroNex.Common.UserAuth

        ' Each returned group becomes one label, in array order. Math.Max above keeps the width
        ' division from dividing by zero when the list is empty.
        Dim groups As jalroNex.Common.ModuleGroupInfo() = ua.GetAuthModuleList(currentUserNo)
        ' The labels copy the sample's size, narrowed so that all of them fit in PanelGroup.
        lbGroupSample.Width = Math.Min(lbGroupSample.Width, PanelGroup.Width \ Math.Max(groups.Length, 1))
        Dim i As Integer
        Dim groupLabel As Label
        For i = 0 To groups.Length - 1
            ' The label must be created and added to PanelGroup before lbGroup_Click is called on
            ' it below.
            groupLabel = GenerateGroupLabel(groups(i).Code, groups(i).Name)
            PanelGroup.Controls.Add(groupLabel)

            '顯示第一個開放的群組
            If CType(groups(i).Code, Double) = 1 Then
                ' A group whose code converts to the number 1, such as "1" or "01", is opened at
                ' once as if clicked, which fills the menu panel. A code that is not numeric makes
                ' CType throw here.
                lbGroup_Click(groupLabel, Nothing)
            End If
        Next i

        ' Shows the background picture after startup, since no child form is open yet.
        pbxBackground.Visible = True
    End Sub

    ''' <summary>
    ''' Public handler attached to each ucTreeView's NodeDoubleClick in lbGroup_Click. It forwards
    ''' the sender unchanged, so ProgramItem_Click receives the tree view.
    ''' </summary>
    Public Sub SelectedNode(ByVal sender As Object, ByVal e As EventArgs)
        ProgramItem_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Matches on exact runtime type with Is, so a subclass of formType is not treated as already
    ''' open. On a match the open form is focused and True is returned.
    ''' </summary>
    Private Function CheckChildFormExist(ByVal formType As Type) As Boolean
        Dim result As Boolean = False
        Dim child As Form
        For Each child In Me.MdiChildren
            If child.GetType() Is formType Then
                child.Focus()
                Return True
            End If
        Next child

        Return result
    End Function

    ''' <summary>
    ''' The suffix is the number of controls already in PanelMenu, so trees added after a clear are
    ''' numbered 0, 1, 2 and so on. lbGroup_Click clears the panel first, so numbering restarts for
    ''' each group.
    ''' </summary>
    Private Function GenerateUcTreeView(ByVal newItemText As String, ByVal newNode As TreeNode()) As WINBase.ucTreeView
        Dim suffix As String = PanelMenu.Controls.Count.ToString()
        Return New WINBase.ucTreeView(suffix, newItemText, newNode)
    End Function

    Private Sub UcTreeView1_NodeDoubleClick(ByVal sender As Object, ByVal e As EventArgs)

        MessageBox.Show(CType(sender, TreeView).SelectedNode.Text)

    End Sub

    ''' <summary>
    ''' Empties the menu panel and closes every open MDI child. Close runs each child's own closing
    ''' handlers.
    ''' </summary>
    Private Sub CloseMdiChild()
        PanelMenu.Controls.Clear()

        Dim tab As Form
        For Each tab In Me.MdiChildren
            tab.Close()
        Next tab

    End Sub

    ''' <summary>
    ''' Shows the background only when exactly one MDI child is open. With zero or several it leaves
    ''' the picture as it is.
    ''' </summary>
    Public Sub CloseChild()

        If Me.MdiChildren.Length = 1 Then
            Me.pbxBackground.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' This overload matches by form Name rather than type, so two form types that share a Name
    ''' count as the same. The match is brought forward with Activate.
    ''' </summary>
    Private Function CheckChildFormExist(ByVal newForm As WINBase.FormBase) As Boolean
        Dim child As Form
        For Each child In Me.MdiChildren
            If child.Name = newForm.Name Then                  '**增加檢查字串相符才集中的code
                child.Activate()
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Forgets the signed-in user. After this, a call to InitApplication would show the
    ''' not-logged-in error.
    ''' </summary>
    Private Sub ClearUserInfo()
        isAuthenticated = False
        currentUserNo = Nothing
    End Sub

#Region "系統Icon"
    Private Sub MyXPButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icoMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub lblLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLogin.Click
        ' When the form was opened with ShowDialog, setting DialogResult ends the modal loop and
        ' the caller receives Retry.
        Me.DialogResult = DialogResult.Retry
    End Sub
    
    Private Sub lblClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClose.Click, icoClose.Click
        ' "sysLastBackDB" holds the last backup time as text and "sysLastBackPath" holds the
        ' folder. Both are read and written through SetParameter's company data.
        Dim setPara As New SBPDAL.SetParameter
        Dim lastBackup As String = setPara.GetCompanyData("sysLastBackDB")
        Dim lastBackPath As String

        ' A value that is not a date, such as the empty value on a first run, is replaced by the
        ' current time below. The reminder then appears only after 24 hours more. Answering No
        ' leaves the old time stored, so the prompt returns on the next close.
        If IsDate(lastBackup) Then
            If DateDiff(DateInterval.Hour, CType(lastBackup, Date), Now()) >= 24 Then
                If MsgBox("您已經超過24小時沒有備份了，您要現在備份嗎", MsgBoxStyle.YesNo, "備份提醒") = MsgBoxResult.Yes Then
                    lastBackPath = setPara.GetCompanyData("sysLastBackPath")
                    ' Or evaluates both sides, which is harmless here because Directory.Exists
                    ' returns False for an empty path. Either an empty or a missing folder leads
                    ' to the folder dialog.
                    If lastBackPath = "" Or Not IO.Directory.Exists(lastBackPath) Then
                        Dim FolderBrowser1 As New FolderBrowserDialog
                        FolderBrowser1.ShowNewFolderButton = True
                        FolderBrowser1.Description = "請選擇資料備份的位置"
                        FolderBrowser1.ShowDialog()
                        ' If the dialog is cancelled, SelectedPath is empty. That empty path is
                        ' stored, and the check below then skips the backup.
                        lastBackPath = FolderBrowser1.SelectedPath
                        setPara.UpdateSingleParameter("sysLastBackPath", lastBackPath)
                    End If
                    If lastBackPath <> "" Then
                        ' The new time is saved before the backup form runs, so a backup that is
                        ' cancelled or fails inside that form still resets the 24-hour reminder.
                        setPara.UpdateSingleParameter("sysLastBackDB", Now.ToString)
                        ' {1} is the folder, {2} the system's path separator and {0} the time, and
                        ' "hh" is the 12-hour clock. A backup at 2:05:09 PM ends in "020509.HDB",
                        ' the same as one at 2:05:09 AM.
                        Dim backupFileName As String = String.Format("{1}{2}DorneVexSBP{0:yyMMddhhmmss}.HDB", Now, lastBackPath, IO.Path.DirectorySeparatorChar)
                        Dim backupForm As New SBPWin.frmTL300


                        ' The form is cast to WINBase.DBBase to reach its first file-path box,
                        ' which is prefilled with the generated name before the modal dialog
                        ' opens.
                        CType(backupForm, WINBase.DBBase).txtFilePath1.Text = backupFileName
                        backupForm.ShowDialog()
                    End If
                End If
            End If
        Else
            setPara.UpdateSingleParameter("sysLastBackDB", Now.ToString)
        End If


        ' Runs on every path, whether or not a backup was offered or made, so closing always
        ' reports Cancel to a caller that opened the form with ShowDialog.
        Me.DialogResult = DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Shared hover handler for the four text links: yellow while the pointer is over a link, white
    ''' after it leaves.
    ''' </summary>
    Private Sub lblLogin_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLogin.MouseMove, lblClose.MouseMove, lblHelp.MouseMove, lblAbout.MouseMove
        CType(sender, Label).ForeColor = Color.Yellow
    End Sub
    Private Sub lblLogin_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLogin.MouseLeave, lblClose.MouseLeave, lblHelp.MouseLeave, lblAbout.MouseLeave
        CType(sender, Label).ForeColor = Color.White
    End Sub


#End Region

#Region "主選單工作項目"

    Private Sub lbGroup_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        CType(sender, Label).ImageIndex = 1
    End Sub
    Private Sub lbGroup_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, Label).ImageIndex = 0
    End Sub

    Private Sub lbGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The sender is always one of the labels made by GenerateGroupLabel, because only they
        ' have this handler attached. The copied text drops every space, so "Daily Operation"
        ' shows as "DailyOperation".
        Dim sboxGroup As Windows.Forms.Label = sender
        Dim _char As Char() = sboxGroup.Text.ToCharArray()
        Dim i As Integer
        lbCurrentGroup.Text = ""
        For i = 0 To _char.Length - 1
            If _char(i) <> " "c Then
                lbCurrentGroup.Text &= _char(i)
            End If
        Next

        '由群組標籤名稱的最後一碼取出Group代號
        Dim selectedGroupCode As String = sboxGroup.Name.Substring(sboxGroup.Name.Length - 1)

        ' Old trees are disposed in reverse so that removing them does not shift the indexes still
        ' to be visited. Clear then empties the collection.
        For i = Me.PanelMenu.Controls.Count - 1 To 0 Step -1
            Me.PanelMenu.Controls(i).Dispose()
        Next
        Me.PanelMenu.Controls.Clear()

        Dim ua As New jalroNex.Common.UserAuth
        ' Two parallel lists come back: list1 holds "groupCode|title" strings, and list2 at the
        ' same index holds an ArrayList of TreeNodes. Every removal below is done on both lists so
        ' their indexes stay aligned.
        Dim result As ArrayList() = ua.GetAuthorization3(currentUserNo)
        Dim list1 As ArrayList = result(0)
        Dim list2 As ArrayList = result(1)

        Dim itemLength As Integer
        Dim itemCode As String
        Dim temp As String


        ' Walking backwards lets RemoveAt drop entries without skipping any. An entry with no "|"
        ' gives IndexOf -1 and makes Substring throw.
        For i = list1.Count - 1 To 0 Step -1

            temp = CType(list1.Item(i), String)
            itemLength = temp.IndexOf("|")
            itemCode = temp.Substring(0, itemLength)

            If itemCode <> selectedGroupCode Then
                list1.RemoveAt(i)
                list2.RemoveAt(i)
            Else
                ' A kept entry is cut down to its title. With group "3", the entry "3|Daily
                ' Operation" becomes "Daily Operation".
                list1(i) = temp.Substring(itemLength + 1)
            End If

        Next

        Dim tvList As ArrayList
        Dim newNode As System.Windows.Forms.TreeNode()
        Dim newUcTreeView As WINBase.ucTreeView
        Dim j As Integer

        ' One ucTreeView is built for each remaining title, last entry first. Its nodes are copied
        ' out of the matching ArrayList into a TreeNode array of the same length.
        For i = list1.Count - 1 To 0 Step -1
            tvList = list2(i)
            newNode = New System.Windows.Forms.TreeNode(tvList.Count - 1) {}

            For j = tvList.Count - 1 To 0 Step -1
                newNode(j) = tvList.Item(j)
            Next

            newUcTreeView = GenerateUcTreeView(CType(list1.Item(i), String), newNode)
            ' The double-click path to ProgramItem_Click is wired here, once for each tree.
            AddHandler newUcTreeView.NodeDoubleClick, AddressOf SelectedNode
            Me.PanelMenu.Controls.Add(newUcTreeView)
        Next

    End Sub
#End Region 'lbGroup Click

    ''' <summary>
    ''' The window icons use the same two-image hover swap as the group labels: index 1 while
    ''' hovered, index 0 after the pointer leaves.
    ''' </summary>
    Private Sub Icon_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles icoMin.MouseMove _
        , icoClose.MouseMove _
        , icoCloseMenu.MouseMove _
        , icoShowMenu.MouseMove
        CType(sender, Label).ImageIndex = 1
    End Sub
    Private Sub Icon_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icoMin.MouseLeave _
        , icoClose.MouseLeave _
        , icoCloseMenu.MouseLeave _
        , icoShowMenu.MouseLeave
        CType(sender, Label).ImageIndex = 0
    End Sub

    Private Sub icoCloseMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icoCloseMenu.Click
        ' Collapsing sets the border width to 0, which raises PanelMenu_Resize. Showing the menu
        ' again restores the fixed width of 208, not the width the panel had before.
        Me.PanelMenuBorder.Width = 0
        icoCloseMenu.Visible = False
        icoShowMenu.Visible = True
    End Sub

    Private Sub icoShowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icoShowMenu.Click
        Me.PanelMenuBorder.Width = 208
        icoCloseMenu.Visible = True
        icoShowMenu.Visible = False
    End Sub

    ''' <summary>
    ''' Repeats the load-time logic so the label follows each change of input language. It uses the
    ''' same last-dash cut of the layout name.
    ''' </summary>
    Private Sub Form1_InputLanguageChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.InputLanguageChangedEventArgs) Handles MyBase.InputLanguageChanged
        Dim langName As String = System.Windows.Forms.InputLanguage.CurrentInputLanguage.LayoutName
        langName = langName.Remove(0, langName.LastIndexOf("-") + 1)
        lbLanguage.Text = "輸入法：" & langName
    End Sub

    Private Sub lblHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHelp.Click
        ' The help file path is relative, not built from the application folder.
        Help.ShowHelp(Me, "Resources/help.chm")
    End Sub

    Private Sub lblAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAbout.Click
        ' Opens as an MDI child with no check for an open copy, so each click opens another About
        ' form. The background picture is hidden as it is for other children.
        Dim aboutForm As New frmAbout
        aboutForm.MdiParent = Me
        aboutForm.Show()
        pbxBackground.Visible = False
    End Sub

    '圖檔大小不一樣---(start)
    Private Sub SetImagesResource()
        ' The images from the file-based resources replace the designer ones only when the primary
        ' screen is exactly 1024 pixels wide. At any other width the designer images stay.
        If Windows.Forms.Screen.PrimaryScreen.Bounds.Width = 1024 Then
            '使用此種語法以IDE圖形化功能設定二進位檔。(圖檔資源)，以使用「性質視窗」之「圖片/圖像」來設定 
            Dim imageResource As Resources.ResourceManager = System.Resources.ResourceManager.CreateFileBasedResourceManager("Images", "Resources", Nothing)
            PanelTop.BackgroundImage = CType(imageResource.GetObject("ImageTop"), System.Drawing.Image)
            PanelLeft.BackgroundImage = CType(imageResource.GetObject("ImageLeft"), System.Drawing.Image)
            PanelSplit.BackgroundImage = CType(imageResource.GetObject("ImageMid"), System.Drawing.Image)
            PanelRight.BackgroundImage = CType(imageResource.GetObject("ImageRight"), System.Drawing.Image)
            PanelBottm.BackgroundImage = CType(imageResource.GetObject("ImageBottom"), System.Drawing.Image)
            pbxBackground.BackgroundImage = CType(imageResource.GetObject("pbxBackground"), System.Drawing.Image)
        End If
    End Sub

#Region "最新消息"
    ''' <summary>
    ''' Public so that code outside this form can also show the news dialog. It opens modally and
    ''' blocks until it is closed.
    ''' </summary>
    Public Sub ShowNewIcon()
        Dim newDlg As New frmProductNews
        newDlg.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' The news link uses the same modal dialog as ShowNewIcon.
    ''' </summary>
    Private Sub lblNews_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNews.Click
        ShowNewIcon()
    End Sub

    '圖檔大小不一樣---(end)

End Class
