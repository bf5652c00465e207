' Drives a single-record editing screen over a DataSet: toolbar buttons and their menu shortcuts
' move through, look up, load, add, edit, delete, save, cancel and print rows of a master table
' bound through BMaster, and changes are written back through an SBPIDAL.IDAL object. The
' protected InitDataAccessObject supplies the DataSet, master table name and data object, and the
' overridable Run* hooks at the end do the screen-specific loading, lookup, printing and control
' enabling. The actionMode field is the shared state: each handler changes it, then calls
' SetToolbarState, SetStatusBarText and SetControlState so the toolbar, status bar and subclass
' follow it, while controlMode decides whether editable controls are open. Helpers such as
' ConnectCombos, Binding_Parse, WriteBoundText, ResetGrids, DisableGrids, Grid_Enter and
' GridEditor_KeyPress adjust binding and DataGrid behavior under Mono so the same flow works
' there.
Partial Public Class SingleFormBase

    ''' <summary>
    ''' Master table's binding manager, taken from BindingContext in InitDataAccessObject and
    ''' Nothing before that, which the Brows branch of SetToolbarState and SetStatusBarText guard
    ''' against; its PositionChanged is forwarded to BindingManager_PositionChanged.
    ''' </summary>
    Protected WithEvents BMaster As System.Windows.Forms.BindingManagerBase
    ''' <summary>
    ''' Set by InitDataAccessObject; used for UpdateData and for GetMessage after a failed save or
    ''' load.
    ''' </summary>
    Private DataObject As SBPIDAL.IDAL
    ''' <summary>
    ''' Replaced by the caller's DataSet in InitDataAccessObject; cleared before lookup and load,
    ''' checked with HasChanges before saves, and rolled back with RejectChanges on cancel.
    ''' </summary>
    Private CurrDataSet As New DataSet
    ''' <summary>
    ''' None until InitDataAccessObject sets Brows; every button handler moves it and
    ''' SetToolbarState reads it.
    ''' </summary>
    Private actionMode As FormActionMode = FormActionMode.None
    ''' <summary>
    ''' Open or Close; read by both SetControlEnabled overloads, so it must be set before
    ''' RunControlEnabled is called.
    ''' </summary>
    Private controlMode As FormControlMode = FormControlMode.Open
    ''' <summary>
    ''' Whether Add may be enabled in Brows mode; only ControlDataCount changes it.
    ''' </summary>
    Private addBool As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " Property "
    ''' <summary>
    ''' Read-only to subclasses; they change the mode only through DataEditing, ChangeActionMode and
    ''' the button handlers.
    ''' </summary>
    Protected ReadOnly Property CurrActionMode() As FormActionMode
        Get
            Return actionMode
        End Get
    End Property
#End Region
#Region " * Button Location"
    ''' <summary>
    ''' The enum value is used as an index into PanelBar.Controls, so ButtonType values must follow
    ''' the designer's Add order. Call this before Load, because InitToolBar places only the buttons
    ''' that are still visible then. A value past the toolbar names no button here and is ignored.
    ''' </summary>
    Protected Sub InitButtonHide(ByVal type As ButtonType)
        If type < PanelBar.Controls.Count Then PanelBar.Controls.Item(type).Visible = False
    End Sub

    ''' <summary>
    ''' barCount counts only visible buttons, so a hidden button leaves no gap. With every button
    ''' visible: bnLookup 8, bnLoad 56, bnFirst 112, bnPrior 144, bnNext 176, bnLast 208, then
    ''' 56-wide buttons from 248 (128 + 96 + 0 + 24). Every control in PanelBar must be a Button or
    ''' the cast throws.
    ''' </summary>
    Private Sub InitToolBar()
        Dim barCount As Integer = 0, I As Integer
        For I = 0 To PanelBar.Controls.Count - 1
            With CType(PanelBar.Controls.Item(I), Button)
                If .Visible = True Then
                    Select Case .Name
                        Case "bnLookup", "bnLoad"               ' LookUp & Load BarButton(48)
                            .Left = barCount * 48 + 8
                        Case "bnFirst"                          ' BindingManager Move BarButton(32)
                            .Left = barCount * 48 + 16
                        Case "bnPrior", "bnNext", "bnLast"
                            ' These offsets assume the three 48/32-wide buttons before them are
                            ' visible, so barCount is 3 to 5 here.
                            .Left = (8 * 4) * 4 + (barCount - 3) * 32 + 16
                        Case Else                               ' Normal BarButton(56)
                            .Left = (8 * 4) * 4 + (8 * 4) * 3 + (barCount - 6) * 56 + 24
                    End Select
                    ' Tag records the ButtonType taken from TabIndex, so the designer's tab order
                    ' must match the enum.
                    .Tag = CType(.TabIndex, ButtonType)
                    barCount += 1
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Only None, Adding/Editing and Brows are handled; in any other mode (Cancel, AddingDetail)
    ''' the buttons keep their current state.
    ''' </summary>
    Protected Sub SetToolbarState()
        Select Case actionMode
            Case FormActionMode.None
                bnLookup.Enabled = False
                bnLoad.Enabled = False
                bnFirst.Enabled = False
                bnPrior.Enabled = False
                bnNext.Enabled = False
                bnLast.Enabled = False
                bnAdd.Enabled = False
                bnDelete.Enabled = False
                bnCancel.Enabled = False
                bnUpdate.Enabled = False
                bnPrint.Enabled = False
                bnEdit.Enabled = False
            Case FormActionMode.Adding, FormActionMode.Editing
                bnLookup.Enabled = False
                bnLoad.Enabled = False
                ' 新增、修改模式時不允許移動資料筆數
                If actionMode = FormActionMode.Adding Then
                    bnFirst.Enabled = False
                    bnPrior.Enabled = False
                    bnNext.Enabled = False
                    bnLast.Enabled = False
                Else
                    ' Editing keeps navigation open (each move goes through ChangeConfirm): with
                    ' Count 5 and Position 4, First and Prior are on and Next and Last off. This
                    ' branch reads BMaster without a Nothing check.
                    bnFirst.Enabled = BMaster.Position <> 0
                    bnPrior.Enabled = BMaster.Position <> 0
                    bnNext.Enabled = BMaster.Position < BMaster.Count - 1
                    bnLast.Enabled = BMaster.Position < BMaster.Count - 1
                End If
                bnAdd.Enabled = False
                bnDelete.Enabled = False
                bnCancel.Enabled = True
                bnUpdate.Enabled = True
                bnPrint.Enabled = False
                bnEdit.Enabled = False

            Case FormActionMode.Brows
                bnLookup.Enabled = True
                bnLoad.Enabled = True
                bnAdd.Enabled = addBool
                ' Position -1 means no current row, as in an empty list, so moving, Delete and
                ' Edit have nothing to act on.
                If BMaster Is Nothing OrElse BMaster.Position = -1 Then
                    bnFirst.Enabled = False
                    bnPrior.Enabled = False
                    bnNext.Enabled = False
                    bnLast.Enabled = False

                    bnDelete.Enabled = False
                    bnEdit.Enabled = False

                Else
                    bnFirst.Enabled = BMaster.Position <> 0
                    bnPrior.Enabled = BMaster.Position <> 0
                    bnNext.Enabled = BMaster.Position < BMaster.Count - 1
                    bnLast.Enabled = BMaster.Position < BMaster.Count - 1

                    bnDelete.Enabled = True
                    bnEdit.Enabled = True
                End If
                bnCancel.Enabled = False
                bnUpdate.Enabled = False
                bnPrint.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' The shortcuts fire mAdd_Click, so each one obeys the visibility and enabled state of its
    ''' button.
    ''' </summary>
    Private Sub SetupMyItem()
        mAdd.Shortcut = Shortcut.CtrlA
        mAdd.ShowShortcut = True
        mEdit.Shortcut = Shortcut.CtrlE
        mEdit.ShowShortcut = True
        mDelete.Shortcut = Shortcut.CtrlD
        mDelete.ShowShortcut = True
        mCancel.Shortcut = Shortcut.CtrlZ
        mCancel.ShowShortcut = True
        mUpdate.Shortcut = Shortcut.CtrlS
        mUpdate.ShowShortcut = True
        mPrint.Shortcut = Shortcut.CtrlP
        mPrint.ShowShortcut = True
    End Sub
#End Region

#Region " * Load"
    ''' <summary>
    ''' InitToolBar runs before data loads, so buttons hidden earlier by InitButtonHide are left out
    ''' of the layout.
    ''' </summary>
    Private Sub SingleFormBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitToolBar()
        ' A socket or remoting failure closes the form; any other SystemException shows the data
        ' object's message and returns before the toolbar, status bar and shortcuts are set up.
        Try
            RunLoadData()
        Catch eSocket As System.Net.Sockets.SocketException
            FormAutoClose("無法與伺服器主機電腦連線，請確認主機電腦服務正常啟用。")
            Exit Sub
        Catch eRemote As System.Runtime.Remoting.RemotingException
            FormAutoClose("無法取得伺服器主機電腦的服務")
            Exit Sub
        Catch eSystem As SystemException
            Dim ErrMessage As String = DataObject.GetMessage(True)
            MessageBox.Show(ErrMessage, "存檔錯誤", MessageBoxButtons.OK, MessageBoxIcon.Information)
            System.Windows.Forms.MessageBox.Show(eSystem.Message, "訊息Base")
            Exit Sub
        End Try
        ' The toolbar follows whatever mode RunLoadData left (Brows once InitDataAccessObject has
        ' run), and controls stay closed until Add or Edit.
        SetToolbarState()
        SetStatusBarText()
        controlMode = FormControlMode.Close
        RunControlEnabled()
        SetupMyItem()
        Me.Location = New Point(0, 0)
    End Sub
#End Region

#Region " * 系統中斷"
    ''' <summary>
    ''' The form is disabled so nothing more can be entered, and closing is left to Timer1's first
    ''' tick, after the calling handler has returned.
    ''' </summary>
    Private Sub FormAutoClose(ByVal messageText As String)
        Me.Enabled = False
        MessageBox.Show(messageText + vbCrLf + "程式即將自動關閉 !!", "系統中斷", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub
#End Region

#Region " * BindingManagerBase -> BMaster"
    Private Sub BMaster_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BMaster.PositionChanged
        BindingManager_PositionChanged()
    End Sub
#End Region

#Region " * MenuItem"
    Private Sub mAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAdd.Click, mCancel.Click, mDelete.Click, mEdit.Click, mPrint.Click, mUpdate.Click
        ' Dispatch is by MenuItem.Index, 0 to 5 in designer order (Add, Edit, Delete, Cancel,
        ' Update, Print). Reordering the menu changes which handler runs. A shortcut acts only
        ' where its button may be pressed: not hidden (SY130's Add) nor disabled (the add limit).
        Dim bn As Button = CType(Choose(CType(sender, MenuItem).Index + 1, bnAdd, bnEdit, bnDelete, bnCancel, bnUpdate, bnPrint), Button)
        If Not (bn.Visible AndAlso bn.Enabled) Then Exit Sub
        Select Case CType(sender, MenuItem).Index
            ' Focusing the button first takes focus from the edited control, so its validation
            ' writes the value before the button's handler runs.
            Case 0 : bnAdd.Focus() : bnAdd_Click(sender, e)
            Case 1 : bnEdit.Focus() : bnEdit_Click(sender, e)
            Case 2 : bnDelete.Focus() : bnDelete_Click(sender, e)
            Case 3 : bnCancel.Focus() : bnCancel_Click(sender, e)
            Case 4 : bnUpdate.Focus() : bnUpdate_Click(sender, e)
            Case 5 : bnPrint.Focus() : bnPrint_Click(sender, e)
        End Select
    End Sub
#End Region

#Region " * Form Event"
    Private Sub fmSingle_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

    End Sub
#End Region

#Region " * Button Event"
    ''' <summary>
    ''' Unlike bnLoad_Click this keeps the current actionMode; EndCurrentEdit settles the new
    ''' position before Count is tested for the empty-result message.
    ''' </summary>
    Private Sub bnLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLookup.Click
        CurrDataSet.Clear()
        RunLookupData()
        BMaster.EndCurrentEdit()
        If BMaster.Count = 0 Then MessageBox.Show("目前無符合條件的資料", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        SetStatusBarText()
        SetToolbarState()
        SetControlState(sender)
    End Sub

    ''' <summary>
    ''' Reloads through the subclass hook and always returns the form to Brows.
    ''' </summary>
    Private Sub bnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLoad.Click
        CurrDataSet.Clear()
        RunLoadData()
        BMaster.EndCurrentEdit()
        If BMaster.Count = 0 Then
            MessageBox.Show("目前無符合條件的資料", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        SetStatusBarText()
        actionMode = FormActionMode.Brows
        SetToolbarState()
        SetControlState(sender)
    End Sub

    ''' <summary>
    ''' ChangeConfirm returns False on Cancel or a failed save, which leaves the position where it
    ''' was.
    ''' </summary>
    Private Sub bnFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnFirst.Click
        If Not ChangeConfirm() Then Exit Sub
        BMaster.Position = 0
        SetStatusBarText()
        SetToolbarState()
        SetControlState(sender)
    End Sub

    Private Sub bnPrior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnPrior.Click
        If Not ChangeConfirm() Then Exit Sub
        ' At row 0 nothing moves and nothing is refreshed.
        If BMaster.Position <> 0 Then
            BMaster.Position -= 1
            SetStatusBarText()
            SetToolbarState()
            SetControlState(sender)
        End If
    End Sub

    Private Sub bnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnNext.Click
        If Not ChangeConfirm() Then Exit Sub
        If BMaster.Position <> BMaster.Count Then
            BMaster.Position += 1
            SetStatusBarText()
            SetToolbarState()
            SetControlState(sender)
        End If
    End Sub

    Private Sub bnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnLast.Click
        If Not ChangeConfirm() Then Exit Sub
        BMaster.Position = BMaster.Count
        SetStatusBarText()
        SetToolbarState()
        SetControlState(sender)
    End Sub

    ''' <summary>
    ''' EndCurrentEdit commits edits to the current row before AddNew moves away from it.
    ''' </summary>
    Private Sub bnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnAdd.Click
        Try
            BMaster.EndCurrentEdit()
            ' Mono's DataGrid focuses its cell editor when the position moves and commits the
            ' half-filled new row when the focus leaves it, so grids are off while it is added.
            Dim grids As List(Of Control) = DisableGrids(Me, New List(Of Control))
            ' AddNew appends a row and makes it current; RunAfterAdd then fills it while the grids
            ' are still off.
            BMaster.AddNew()
            RunAfterAdd()
            ' Only the grids DisableGrids switched off are turned back on, so grids already
            ' disabled stay disabled.
            For Each grid As Control In grids
                grid.Enabled = True
            Next
            SetStatusBarText("資料新增中...")
            actionMode = FormActionMode.Adding
            controlMode = FormControlMode.Open
            RunControlEnabled()
            SetToolbarState()
            SetControlState(sender)
        Catch eSystem As SystemException
            MessageBox.Show(eSystem.ToString, "新增記錄發生錯誤", MessageBoxButtons.OK, MessageBoxIcon.Error)
            actionMode = FormActionMode.Brows
        End Try
    End Sub

    ''' <summary>
    ''' Only switches to Editing; rows change through the bound controls and are written on Update.
    ''' </summary>
    Private Sub bnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEdit.Click
        DataEditing()
    End Sub

    ''' <summary>
    ''' Empty lists are ignored; after confirmation RunBeforeDelete may still veto, in which case
    ''' only the toolbar is refreshed.
    ''' </summary>
    Private Sub bnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnDelete.Click
        If BMaster.Count <= 0 Then Exit Sub
        If MessageBox.Show("確定刪除本筆記錄嗎?", "刪除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If RunBeforeDelete() Then
                ' Kept so the same position can be restored if the database write fails.
                Dim PositionNumber As Integer = BMaster.Position
                ResetGrids(Me, True)
                BMaster.RemoveAt(BMaster.Position)
                ResetGrids(Me, False)
                ' The deletion is written at once, not held until Update.
                If UpdateToDataBase() Then
                    SetStatusBarText("刪除資料完成")
                    actionMode = FormActionMode.Brows
                Else
                    ' CancelCurrentEdit and RejectChanges bring the removed row back; exceptions
                    ' from RejectChanges are swallowed so the position is still restored.
                    BMaster.CancelCurrentEdit()
                    Try
                        CurrDataSet.RejectChanges()
                    Catch SqlExp As Data.SqlClient.SqlException
                    Catch ex As System.Exception
                    End Try
                    BMaster.Position = PositionNumber
                End If
                SetControlState(sender)
            End If
            SetToolbarState()
        End If
    End Sub

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        ' In AddingDetail the current master row is removed and the DataSet is written through
        ' DataObject right away.
        If actionMode = FormActionMode.AddingDetail Then
            BMaster.RemoveAt(BMaster.Position)
            DataObject.UpdateData(CurrDataSet)
        Else
            ' Mode is Cancel while grids are rebound; CancelCurrentEdit drops a row still being
            ' added and RejectChanges undoes changes in every table.
            actionMode = FormActionMode.Cancel
            ResetGrids(Me, True)
            BMaster.CancelCurrentEdit()
            CurrDataSet.RejectChanges()
            ResetGrids(Me, False)
        End If
        controlMode = FormControlMode.Close
        RunControlEnabled()
        If BMaster.Count > 0 Then            ' * 防止Add+Escape
            actionMode = FormActionMode.Brows
        Else
            actionMode = FormActionMode.None
            ' With no rows left the mode becomes None and the subclass reloads the data.
            RunLoadData()
        End If
        SetStatusBarText()
        SetToolbarState()
        SetControlState(sender)
        ' RunAfterUpdate is called only from here in this class.
        RunAfterUpdate()
    End Sub

    Private Sub bnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnUpdate.Click
        ' The check runs only when the DataSet has a relation and a table named like that
        ' relation; it reads Tables(0) at BMaster.Position, so Tables(0) must be the master and
        ' its row order must match the manager's.
        If CurrDataSet.Relations.Count >= 1 Then
            Dim cRelationsName As String = CurrDataSet.Relations(0).RelationName
            If CurrDataSet.Tables(cRelationsName) IsNot Nothing Then
                If CurrDataSet.Tables(0).Rows(BMaster.Position).GetChildRows(cRelationsName).Length <= 0 Then
                    ' Cancel stays on the screen, No discards the whole entry through
                    ' bnCancel_Click, Yes saves without detail.
                    Select Case MessageBox.Show("明細資料尚未輸入，是否確定要儲存？" & vbCrLf + "要儲存請按【是】；不儲存請按【否】；取消再輸入請按【取消】", "訊息", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        Case DialogResult.Cancel
                            Exit Sub
                        Case DialogResult.No
                            bnCancel_Click(sender, e)
                            Exit Sub
                    End Select
                End If
            End If
        End If
        ' RunBeforeModify always runs first; BeforeUpdateToDataBase returning False stops the save
        ' without a message from this class.
        RunBeforeModify() : If Not BeforeUpdateToDataBase() Then Exit Sub
        If UpdateToDataBase() Then
            Select Case actionMode
                Case FormActionMode.Adding, FormActionMode.AddingDetail
                    If MessageBox.Show("是否繼續新增資料？", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        ' Continuing goes straight into a new Add, skipping the switch to Brows
                        ' below.
                        bnAdd_Click(sender, e)
                        Exit Sub
                    End If
            End Select
            SetStatusBarText("更新資料完成")
            actionMode = FormActionMode.Brows
            SetControlState(sender)
            controlMode = FormControlMode.Close
            RunControlEnabled()
        End If
        ' On a failed save the mode is unchanged, so Cancel and Update stay available.
        SetToolbarState()
    End Sub

    Private Sub bnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnPrint.Click
        RunPrintReport()
    End Sub
#End Region

#Region " * SetStatusBar"
    Private Sub SetStatusBarText()
        SetStatusBarText(Nothing)
    End Sub

    ''' <summary>
    ''' Nothing becomes "Ready". Position is shown 1-based: Position 0 of 3 rows shows 1 and 3, and
    ''' Position -1 shows 0. With no BMaster only the status text changes.
    ''' </summary>
    Private Sub SetStatusBarText(ByVal Ststus As String)
        If Ststus Is Nothing Then Ststus = "Ready"
        StatusBarPanelStstus.Text = Ststus
        If BMaster Is Nothing Then Exit Sub
        StatusBarPanelPosition.Text = (BMaster.Position + 1).ToString
        StatusBarPanelTotalRow.Text = BMaster.Count.ToString
    End Sub
#End Region

#Region " * Control Enabled"
    ''' <summary>
    ''' Only direct children are visited, and exact type names are matched, so controls in nested
    ''' containers or subclassed types are left alone. Text boxes become read-only rather than
    ''' disabled; the members are reached late-bound.
    ''' </summary>
    Protected Sub SetControlEnabled(ByRef sender As System.Windows.Forms.Control)
        For Each ctl As Object In sender.Controls
            Select Case CType(ctl, Object).GetType.Name
                Case "ComboBox", "DateTimePicker"
                    ctl.enabled = (controlMode = FormControlMode.Open)
                Case "TextBox"
                    ctl.readonly = (controlMode <> FormControlMode.Open)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' The grid must have at least one table style. While adding a master row the grid is fully
    ''' read-only and disabled; otherwise it follows controlMode, except productname and unit, which
    ''' stay read-only while editing or adding detail.
    ''' </summary>
    Protected Sub SetControlEnabled(ByRef sender As System.Windows.Forms.DataGrid)
        With sender
            If actionMode = FormActionMode.Adding Then
                .TableStyles(0).ReadOnly = True
                .Enabled = False
            Else
                .TableStyles(0).ReadOnly = Not (controlMode = FormControlMode.Open)
                .Enabled = (controlMode = FormControlMode.Open)
                For Each Column As DataGridColumnStyle In .TableStyles(0).GridColumnStyles
                    Select Case Column.MappingName.ToLower
                        Case "productname", "unit"
                            Column.ReadOnly = (actionMode = FormActionMode.Editing) Or (actionMode = FormActionMode.Adding) Or (actionMode = FormActionMode.AddingDetail)
                        Case Else : Column.ReadOnly = Not (controlMode = FormControlMode.Open)
                    End Select
                Next
            End If
            ' Header text is redrawn in the color matching the grid's new enabled state.
            SetGridHeaderForeColor(sender)
        End With
    End Sub

    Private Sub SetGridHeaderForeColor(ByRef grid As System.Windows.Forms.DataGrid)
        Dim headerForeColor As Color = IIf(grid.Enabled, System.Drawing.SystemColors.ControlText, Color.DimGray)
        For Each currTableStyle As DataGridTableStyle In grid.TableStyles
            currTableStyle.HeaderForeColor = headerForeColor
        Next
    End Sub
#End Region

#Region " * Action Mode "
    ''' <summary>
    ''' Only Adding moves on; in AddingDetail SetToolbarState keeps the current buttons and Cancel
    ''' removes the master row and writes the DataSet.
    ''' </summary>
    Protected Sub ChangeActionMode()
        If actionMode = FormActionMode.Adding Then
            actionMode = FormActionMode.AddingDetail
        End If
    End Sub
#End Region

#Region " * Init Data Access Object "
    Protected Sub InitDataAccessObject(ByRef DataSet As DataSet, _
                              ByVal TableNo As String, _
                              ByRef DALObject As SBPIDAL.IDAL)
        ' Nothing is passed for the detail table.
        InitDataAccessObject(DataSet, TableNo, Nothing, DALObject)
    End Sub

    Protected Sub InitDataAccessObject(ByRef DataSet As DataSet, _
                              ByVal MasterTable As String, _
                              ByVal DetailTable As String, _
                              ByRef DALObject As SBPIDAL.IDAL)

        CurrDataSet = DataSet
        DataObject = DALObject
        ' Controls bound to the same DataSet and table name share this manager, so moving it moves
        ' them.
        BMaster = Me.BindingContext.Item(CurrDataSet, MasterTable)
        ' Removing before adding keeps one Parse handler per binding even if this is called more
        ' than once.
        For Each b As Binding In MasterBindings(Me, New List(Of Binding))
            RemoveHandler b.Parse, AddressOf Binding_Parse
            AddHandler b.Parse, AddressOf Binding_Parse
        Next
        ConnectCombos(Me)
        actionMode = FormActionMode.Brows
    End Sub

    ''' <summary>
    ''' Mono's ComboBox takes BindingContext(DataSource) as its list and looks its members up whole,
    ''' where .NET takes "Table.Column" as the table's list, shared with the screen, and its column;
    ''' a combo on a DataSet is given that table's list, registered as the shared manager's, and the
    ''' column, so that picking a number moves the screen.
    ''' </summary>
    Private Sub ConnectCombos(ByVal parent As Control)
        For Each ctl As Control In parent.Controls
            ' Children are handled first, so combos inside containers are converted too.
            ConnectCombos(ctl)
            ' Once converted, a combo's DataSource is a list and no longer a DataSet, so a
            ' repeated call skips it.
            If Not TypeOf ctl Is ComboBox OrElse Not TypeOf CType(ctl, ComboBox).DataSource Is DataSet Then Continue For
            With CType(ctl, ComboBox)
                ' BindingMemberInfo splits "Customers.Name" into BindingPath "Customers" and
                ' BindingField "Name".
                Dim display As New BindingMemberInfo(.DisplayMember), value As New BindingMemberInfo(.ValueMember)
                Dim cm As CurrencyManager = CType(BindingContext(.DataSource, display.BindingPath), CurrencyManager)
                ' Invokes BindingContext's non-public Add to register the table's manager under
                ' its list, so a later lookup by that list returns this same manager.
                GetType(BindingContext).GetMethod("Add", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(BindingContext, New Object() {cm.List, cm})
                .DataSource = cm.List
                .DisplayMember = display.BindingField
                .ValueMember = value.BindingField
            End With
        Next
    End Sub
#End Region

#Region " * TextBoxSelection "
    ''' <summary>
    ''' Only direct children whose type name is exactly TextBox get the handler, and each call adds
    ''' another handler.
    ''' </summary>
    Protected Sub SetTextBoxSelectionLength(ByRef sender As System.Windows.Forms.Control)
        Dim ctl As Control
        For Each ctl In sender.Controls
            If CType(ctl, Object).GetType.Name = "TextBox" Then
                AddControlGotFocusEvent(ctl)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A name without "Date" (case-sensitive) selects the whole text; otherwise two characters from
    ''' offset 8 are selected, the last two of a ten-character text.
    ''' </summary>
    Private Sub Control_TextBoxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If InStr(sender.name, "Date") = 0 Then
            sender.SelectionStart = 0
            sender.SelectionLength = sender.Text.Length
        Else
            sender.SelectionStart = 8
            sender.SelectionLength = 2
        End If
    End Sub

    Private Sub AddControlGotFocusEvent(ByRef sender As System.Windows.Forms.Control)
        AddHandler sender.GotFocus, AddressOf Control_TextBoxGotFocus
    End Sub
#End Region

#Region " * Grid Format "
    ''' <summary>Disables the enabled DataGrids under parent and adds them to changed.</summary>
    Private Function DisableGrids(ByVal parent As Control, ByVal changed As List(Of Control)) As List(Of Control)
        ' Recursion goes only into non-grid controls; the same list is filled and returned.
        For Each ctl As Control In parent.Controls
            If Not TypeOf ctl Is DataGrid Then
                DisableGrids(ctl, changed)
            ElseIf ctl.Enabled Then
                ctl.Enabled = False
                changed.Add(ctl)
            End If
        Next
        Return changed
    End Function

    ''' <summary>
    ''' Mono's DataGrid fails on (and then stops following the position) when the row of its
    ''' current cell goes, so its binding is renewed before a row is removed (rebind) and its
    ''' current row set from the position afterwards.
    ''' </summary>
    Private Sub ResetGrids(ByVal parent As Control, ByVal rebind As Boolean)
        ' Grids without a DataSource are skipped.
        For Each ctl As Control In parent.Controls
            If Not TypeOf ctl Is DataGrid Then
                ResetGrids(ctl, rebind)
            ElseIf CType(ctl, DataGrid).DataSource IsNot Nothing Then
                With CType(ctl, DataGrid)
                    If rebind Then
                        ' Binding again to the same source and member renews the grid's binding.
                        .SetDataBinding(.DataSource, .DataMember)
                    ' With no rows (Position -1) the grid's current row is left as it is.
                    ElseIf .BindingContext(.DataSource, .DataMember).Position >= 0 Then
                        .CurrentRowIndex = .BindingContext(.DataSource, .DataMember).Position
                    End If
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only table styles present now get the colors and the editor handler; each call attaches the
    ''' KeyPress and Enter handlers again.
    ''' </summary>
    Protected Sub SetGridUIFormat(ByRef grid As System.Windows.Forms.DataGrid)
        grid.AlternatingBackColor = Color.Lavender
        grid.BackColor = Color.WhiteSmoke
        grid.BackgroundColor = Color.WhiteSmoke
        grid.CaptionBackColor = Color.AliceBlue
        grid.CaptionFont = New System.Drawing.Font("Tahoma", 8.0!)
        grid.CaptionForeColor = Color.Brown
        grid.Font = New System.Drawing.Font("Tahoma", 8.0!)
        grid.ForeColor = Color.MidnightBlue
        grid.GridLineColor = Color.Gainsboro
        grid.GridLineStyle = DataGridLineStyle.None
        grid.HeaderBackColor = Color.LightSteelBlue
        grid.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, FontStyle.Bold)
        grid.HeaderForeColor = Color.DimGray
        grid.LinkColor = Color.Teal
        grid.ParentRowsBackColor = Color.Gainsboro
        grid.ParentRowsForeColor = Color.MidnightBlue
        grid.SelectionBackColor = Color.CadetBlue
        grid.SelectionForeColor = Color.WhiteSmoke
        ' tablestyle
        For Each TS As DataGridTableStyle In grid.TableStyles
            TS.AlternatingBackColor = Color.Lavender
            TS.GridLineColor = Color.Lavender
            TS.HeaderBackColor = Color.LightSteelBlue
            TS.HeaderForeColor = Color.DimGray
            TS.SelectionBackColor = Color.CadetBlue
            For Each col As DataGridColumnStyle In TS.GridColumnStyles
                If TypeOf col Is DataGridTextBoxColumn Then AddHandler CType(col, DataGridTextBoxColumn).TextBox.KeyPress, AddressOf GridEditor_KeyPress
            Next
        Next
        AddHandler grid.Enter, AddressOf Grid_Enter
    End Sub

    ''' <summary>
    ''' Mono's grid entered on its new-row line opens its cell editor there without adding the
    ''' row, so the first value typed has no row to go to and is lost; the row is added here, as a
    ''' click on that line adds it (and is dropped again if nothing is typed).
    ''' </summary>
    Private Sub Grid_Enter(ByVal sender As Object, ByVal e As EventArgs)
        With CType(sender, DataGrid)
            ' Rows 0 to Count-1 hold data, so CurrentRowIndex equal to Count is the new-row line;
            ' setting CurrentCell to itself has the grid add the row. Read-only grids are skipped.
            If Not .ReadOnly AndAlso .CurrentRowIndex = .BindingContext(.DataSource, .DataMember).Count Then .CurrentCell = .CurrentCell
        End With
    End Sub

    ''' <summary>
    ''' Mono hands the Tab that leaves a cell to that cell's editor once it is hidden, which marks
    ''' the editor as typed in again; its text would then be written into the row the grid moves to
    ''' next, such as the first line copied into another document. A hidden editor is left untyped.
    ''' </summary>
    Private Sub GridEditor_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Setting IsInEditOrNavigateMode to True marks the hidden editor as not typed in.
        If Not CType(sender, Control).Visible Then CType(sender, DataGridTextBox).IsInEditOrNavigateMode = True
    End Sub
#End Region

#Region " * DataEditing "

    ''' <summary>
    ''' Unlike the button handlers this does not call SetControlState.
    ''' </summary>
    Protected Sub DataEditing()
        actionMode = FormActionMode.Editing
        SetToolbarState()
        SetStatusBarText("資料修改中...")
        controlMode = FormControlMode.Open
        RunControlEnabled()
    End Sub

#End Region

#Region " * Column Changed"

    ''' <summary>
    ''' Any mode other than Editing, Adding included, is switched to Editing.
    ''' </summary>
    Private Sub Column_Changed(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
        If actionMode <> FormActionMode.Editing Then
            DataEditing()
        End If
    End Sub

#End Region

#Region " * DBAction"

    ''' <summary>
    ''' Returns True when there is nothing to save or the data object saved it; False after any
    ''' message is shown. Unsaved changes stay in the DataSet either way.
    ''' </summary>
    Private Function UpdateToDataBase() As Boolean
        Dim ErrMessage As String
        Try
            ' Pending box text is written and the current edit ended first, so HasChanges sees
            ' them.
            WriteBoundText()
            BMaster.EndCurrentEdit()
            If Not CurrDataSet.HasChanges() Then Return True
        Catch Except As Data.NoNullAllowedException
            ' The column name is the text between the first two single quotes: "Column 'Code' does
            ' not allow nulls." gives "Code".
            Dim BeginIndex As Integer = Except.Message.IndexOf("'"c) + 1
            Dim EndIndex As Integer = Except.Message.IndexOf("'"c, BeginIndex)
            ErrMessage = Except.Message.Substring(BeginIndex, EndIndex - BeginIndex)
            ShowMessageNoNullAllowed(ErrMessage)
            Return False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "編輯錯誤", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        If DataObject.UpdateData(CurrDataSet) Then
            MessageBox.Show("資料更新完成!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        Else
            ErrMessage = DataObject.GetMessage(True)
            MessageBox.Show(ErrMessage, "存檔錯誤", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Mono's Binding writes a box's text to the row only when the box is validated, not on
    ''' EndCurrentEdit as .NET does, so text the code put into a box would be lost; the master's
    ''' boxes whose text differs from their row are written here.
    ''' </summary>
    Protected Sub WriteBoundText()
        ' Stops when there is no current row or it is not a DataRowView; DBNull counts as "" so an
        ' empty box on a null column is not written.
        For Each b As Binding In MasterBindings(Me, New List(Of Binding))
            If BMaster.Position < 0 OrElse Not TypeOf BMaster.Current Is DataRowView Then Exit Sub
            Dim v As Object = CType(BMaster.Current, DataRowView)(b.BindingMemberInfo.BindingField)
            If b.Control.Text <> IIf(IsDBNull(v), "", v.ToString) Then b.WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Depth-first; only text-box bindings on BMaster are collected, so other controls and detail
    ''' bindings are left to normal validation.
    ''' </summary>
    Private Function MasterBindings(ByVal parent As Control, ByVal found As List(Of Binding)) As List(Of Binding)
        For Each ctl As Control In parent.Controls
            MasterBindings(ctl, found)
            For Each b As Binding In ctl.DataBindings
                If b.BindingManagerBase Is BMaster AndAlso TypeOf ctl Is TextBoxBase Then found.Add(b)
            Next
        Next
        Return found
    End Function

    ''' <summary>
    ''' Mono's Binding writes an empty box back as "" where .NET leaves an untouched DBNull, so an
    ''' empty required column would pass; "" over DBNull stays DBNull.
    ''' </summary>
    Private Sub Binding_Parse(ByVal sender As Object, ByVal e As ConvertEventArgs)
        Dim b As Binding = CType(sender, Binding)
        ' Only a null value in the current row is kept: clearing a box over DBNull leaves DBNull,
        ' so a required column still raises NoNullAllowedException, while clearing "A" writes "".
        If "".Equals(e.Value) AndAlso b.BindingManagerBase.Position >= 0 AndAlso TypeOf b.BindingManagerBase.Current Is DataRowView Then
            If IsDBNull(CType(b.BindingManagerBase.Current, DataRowView)(b.BindingMemberInfo.BindingField)) Then e.Value = DBNull.Value
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on moving, after saving, discarding, or finding nothing
    ''' to save.
    ''' </summary>
    Private Function ChangeConfirm() As Boolean
        BMaster.EndCurrentEdit()
        ' Mono's Binding writes a control's value back when it loses focus even if unchanged, which
        ' marks its row Modified; rows equal to their original values are taken as unchanged.
        For Each dt As DataTable In CurrDataSet.Tables
            For Each dr As DataRow In dt.Rows
                If dr.RowState <> DataRowState.Modified Then Continue For
                Dim blnSame As Boolean = True
                For Each dc As DataColumn In dt.Columns
                    ' Each column's current value is compared with its original; DBNull equals
                    ' DBNull, and AndAlso stops comparing after the first difference.
                    blnSame = blnSame AndAlso dr(dc).Equals(dr(dc, DataRowVersion.Original))
                Next
                ' AcceptChanges marks the row Unchanged so HasChanges below ignores it.
                If blnSame Then dr.AcceptChanges()
            Next
        Next
        If Not CurrDataSet.HasChanges() Then Return True
        Select Case MessageBox.Show("目前資料已經改變, 是否先儲存異動資料?", "訊息", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Case DialogResult.Yes
                ' Same save path as bnUpdate_Click, without the missing-detail check or the
                ' continue-adding prompt.
                RunBeforeModify()
                If Not BeforeUpdateToDataBase() Then Return False
                If UpdateToDataBase() Then
                    BMaster.EndCurrentEdit()
                    Return True
                End If
                Return False
            Case DialogResult.No
                ' RejectChanges discards changes in every table, including rows being added.
                CurrDataSet.RejectChanges()
                Return True
            Case DialogResult.Cancel
                Return False
        End Select
    End Function

#End Region

#Region " * DemoVersion"
    ''' <summary>
    ''' While SY150's CheckRegisterCode is False, Add stays allowed only up to a DataCount of 1000:
    ''' 1000 enables it, 1001 disables it; addBool then governs Add in every later Brows refresh.
    ''' </summary>
    Protected Sub ControlDataCount()
        Dim oBaseClass As New SBPDAL.DataObject
        Dim sy150 As New SBPDAL.SY150

        If Not sy150.CheckRegisterCode Then
            addBool = (sy150.DataCount <= 1000)
        Else
            addBool = True
        End If
        bnAdd.Enabled = addBool
    End Sub
#End Region

#Region " * Virtual"

    ''' <summary>
    ''' Called after most button actions with the clicked button or the menu item that relayed it.
    ''' </summary>
    Protected Overridable Sub SetControlState(ByVal sender As Object)

    End Sub

    ''' <summary>
    ''' Runs right after AddNew, with the new row current and the grids still disabled.
    ''' </summary>
    Protected Overridable Sub RunAfterAdd()

    End Sub

    ''' <summary>
    ''' Called at Load, by the Load button, and by Cancel when no rows are left; exceptions at Load
    ''' are handled there.
    ''' </summary>
    Protected Overridable Sub RunLoadData()

    End Sub

    Protected Overridable Sub RunLookupData()

    End Sub

    Protected Overridable Sub RunPrintReport()

    End Sub

    ''' <summary>
    ''' Runs before BeforeUpdateToDataBase in both bnUpdate_Click and ChangeConfirm.
    ''' </summary>
    Protected Overridable Sub RunBeforeModify()

    End Sub

    Protected Overridable Sub RunAfterUpdate()
    End Sub

    ''' <summary>
    ''' Returning False cancels a confirmed delete.
    ''' </summary>
    Protected Overridable Function RunBeforeDelete() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Called whenever controlMode changes; overrides can use SetControlEnabled, which reads it.
    ''' </summary>
    Protected Overridable Sub RunControlEnabled()

    End Sub


    ''' <summary>
    ''' Returning False stops a save before UpdateToDataBase runs.
    ''' </summary>
    Protected Overridable Function BeforeUpdateToDataBase() As Boolean
        Return True
    End Function

    Protected Overridable Sub BindingManager_PositionChanged()
    End Sub

    ''' <summary>
    ''' Receives the column name parsed in UpdateToDataBase.
    ''' </summary>
    Protected Overridable Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        MessageBox.Show(ColumnID + " 尚未輸入", "編輯錯誤", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Protected Overridable Sub ShowErrorMessage(ByVal errMessage As String)
        MessageBox.Show(errMessage, "編輯錯誤", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

End Class
