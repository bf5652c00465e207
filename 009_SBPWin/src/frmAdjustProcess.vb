' Maintains adjustment orders, held as AdjustMaster rows with AdjustOrder detail rows reached
' through a relation. RunLoadData fetches a typed dataset from objAdjustOrder and binds the text
' boxes, combo, date picker and grid to it. The button handlers act on the master row at
' bmMaster's position, so they depend on RunLoadData having run, since only it assigns bmMaster
' and dsAdjustOrder. Filter properties set on objAdjustOrder stay set between calls, so later
' reloads reuse them. A newly added order gets its number and is saved at once.
Option Strict Off
Option Explicit On 
Imports WINBase
Imports MidaTo
Imports SBPDAL
Imports System.ComponentModel
Public Class frmAdjustProcess

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()
        Me.InitButtonHide(WINBase.ButtonType.btnCRE)
        '在 InitializeComponent() 呼叫之後加入任何初始設定
    End Sub

    ''' <summary>
    ''' Currency manager of the AdjustMaster list; its Position picks the master row that every
    ''' button handler reads.
    ''' </summary>
    Private WithEvents bmMaster As System.Windows.Forms.BindingManagerBase

    ''' <summary>
    ''' The only data object: RunLookupData and bnUpdateFinalQTY both write its EndDate, so it holds
    ''' whichever value was written last.
    ''' </summary>
    Dim objAdjustOrder As New AdjustOrder
    Dim objUti As New SBPDAL.Utility
    ''' <summary>
    ''' Replaced on each RunLoadData, which is why every binding is cleared and rebuilt there.
    ''' </summary>
    Dim dsAdjustOrder As DataSet

#Region "自己宣告的函式"

    ''' <summary>
    ''' txAdjustNo is bound to AdjustNo, so the generated number goes into the current row before
    ''' the save persists it.
    ''' </summary>
    Private Sub CallAddAdjustNo(ByVal strCrierial As String)
        Me.txAdjustNo.Text = objAdjustOrder.AddAdjustNo(strCrierial)
        Me.SaveMasterData()
    End Sub

    Private Sub SaveMasterData()
        ' Pending text box edits are pushed into the row before saving. Changes are accepted only
        ' when UpdateMaster succeeds, so a failed save keeps them.
        ' Mono's EndCurrentEdit does not take the boxes' text into the row, so it is written first.
        WriteBoundText()
        Me.bmMaster.EndCurrentEdit()
        If objAdjustOrder.UpdateMaster(dsAdjustOrder) Then
            dsAdjustOrder.AcceptChanges()
            ' Mode and grid change only after a successful save; on failure the form stays in its
            ' current mode with the row still pending.
            Me.ChangeActionMode()
            Me.SetControlEnabled(Me.DataGrid1)
            Me.txAdjustNo.Focus()
        End If
    End Sub

#End Region

    Private Sub frmAdjustProcess_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetGridUIFormat(Me.DataGrid1)
        Me.SetTextBoxSelectionLength(Me.GroupBox1)
        Me.ControlDataCount()
    End Sub

    ''' <summary>
    ''' Only dtAdjustDate is wired here, and it is matched through a late-bound Name. The text uses
    ''' yyyy/MM/dd, the format of the stored dates and of the AdjustDate default.
    ''' </summary>
    Private Sub dtDeliveryDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtAdjustDate.ValueChanged
        Select Case sender.name
            Case "dtAdjustDate"
                Me.txAdjustDate.Text = Format(Me.dtAdjustDate.Value, "yyyy/MM/dd")
                Me.txAdjustDate.Focus()
        End Select
    End Sub

    Private Sub txAdjustNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txAdjustNo.Validating
        Select Case Me.CurrActionMode
            Case ActionModeUndefined, ActionModeDisplay

            Case Else

        End Select
    End Sub


    Private Sub bnUpdateFinalQTY_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnUpdateFinalQTY.Click
        If MessageBox.Show("是否確定要更新期末數量?", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            ' RunLoadData below rebuilds the dataset and bmMaster, which loses the position, so it
            ' is saved here and restored afterwards.
            Dim Index As Integer = Me.bmMaster.Position
            Dim drMaster As DataRow = dsAdjustOrder.Tables("AdjustMaster").Rows(bmMaster.Position)
            ' Checked before reading grid cells, because with no detail rows DataGrid1(0, 0) has
            ' no row to read.
            If drMaster.GetChildRows("AdjustOrder").Length = 0 Then
                MessageBox.Show("無明細資料，無法更新!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            With objAdjustOrder
                ' Bounds come from column 0 of the first and last grid rows as displayed; with 3
                ' detail rows the end bound is read from row 2.
                .BegProductID = DataGrid1(0, 0)
                .EndProductID = DataGrid1(dsAdjustOrder.Tables("AdjustMaster").Rows(bmMaster.Position).GetChildRows("AdjustOrder").Length - 1, 0)
                .EndDate = Me.txAdjustDate.Text
            End With
            If objAdjustOrder.InsertAdjustData(Me.txAdjustNo.Text.Trim()) = False Then
                MessageBox.Show("更新失敗!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Reloads whether or not the insert succeeded, so the form shows what the data object
            ' now holds.
            Me.RunLoadData()
            Me.DataEditing()
            Me.bmMaster.Position = Index
        End If
    End Sub

    Private Sub butSetAdjustQTY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSetAdjustQTY.Click
        If MessageBox.Show("是否確定要讓盤點數量=期末數量?", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Dim drMaster As DataRow = dsAdjustOrder.Tables("AdjustMaster").Rows(bmMaster.Position)
            Dim drChild As DataRow
            For Each drChild In drMaster.GetChildRows("AdjustOrder")
                ' Changes only the in-memory detail rows; nothing is saved here, so the new values
                ' stay pending until a later save.
                drChild("AdjustQTY") = drChild("FinalQTY")
            Next

        End If
    End Sub

#Region "必須自行撰寫的虛擬函式"

    Protected Overrides Sub RunLoadData()
        dsAdjustOrder = CType(objAdjustOrder.CreateDataSet(), MidaTo.dsAdjustOrder)
        ' Mono cannot bind the grid through the relation while AdjustMaster is empty, so an empty
        ' list gets a passing row, with the date the date picker needs, until the bindings exist.
        Dim drPass As DataRow = Nothing
        If dsAdjustOrder.Tables("AdjustMaster").Rows.Count = 0 Then drPass = dsAdjustOrder.Tables("AdjustMaster").Rows.Add(New Object() {"", Format(Date.Today, "yyyy/MM/dd")})

        Dim box As TextBox
        Dim ctl As Object

        ' Each text box binds to the column named by its name minus the first two characters, e.g.
        ' txAdjustNo to AdjustNo and txNotes to Notes.
        For Each ctl In GroupBox1.Controls
            If UCase(ctl.GetType.Name) = "TEXTBOX" Then
                box = CType(ctl, TextBox)
                ' Clearing first is required because this runs again on every reload, and adding a
                ' second Text binding would throw.
                box.DataBindings.Clear()
                box.DataBindings.Add(New Binding("Text", dsAdjustOrder, "AdjustMaster." & Mid(box.Name, 3)))

            End If
        Next

        ' Binding the combo to the same dataset and AdjustMaster list makes choosing an entry move
        ' the shared master position.
        Me.cboID.DataSource = dsAdjustOrder
        Me.cboID.DisplayMember = "AdjustMaster.AdjustNo"
        Me.cboID.ValueMember = "AdjustMaster.AdjustNo"
        ' Mono's picker reads its Text in its own display format, so it shows the dates as stored.
        dtAdjustDate.Format = DateTimePickerFormat.Custom : dtAdjustDate.CustomFormat = "yyyy/MM/dd"
        dtAdjustDate.DataBindings.Clear()
        dtAdjustDate.DataBindings.Add(New Binding("Text", dsAdjustOrder, "AdjustMaster.AdjustDate"))

        ' The relation path makes the grid show only the detail rows of the current master row. One
        ' call sets both: Mono's grid given a new source alone clears the column styles.
        DataGrid1.SetDataBinding(dsAdjustOrder, "AdjustMaster.AdjustOrder")

        ' Defaults ensure that rows added later start with an empty number and notes and today's
        ' date instead of nulls.
        With dsAdjustOrder.Tables("AdjustMaster")
            .Columns("AdjustNo").DefaultValue = ""
            .Columns("AdjustDate").DefaultValue = Format(Date.Today.Date, "yyyy/MM/dd")
            .Columns("Notes").DefaultValue = ""
        End With

        Me.bmMaster = Me.BindingContext(dsAdjustOrder, "AdjustMaster")
        ' The pass row has only been added, so Delete removes it outright rather than leaving it
        ' marked deleted.
        If drPass IsNot Nothing Then drPass.Delete()
        ' Runs after the pass row is gone, so the dataset passed in holds only loaded rows.
        Me.InitDataAccessObject(dsAdjustOrder, "AdjustMaster", objAdjustOrder)

        Me.txAdjustNo.Focus()

    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)
        Dim objError As New ErrorCatch
        ' Swaps the column ID for the field name ErrorCatch returns, so the base message shows
        ' that name.
        Dim strCHName As String = objError.GetCHFieldName(ColumnID)

        MyBase.ShowMessageNoNullAllowed(strCHName)

    End Sub

    Protected Overrides Sub RunAfterAdd()
        Me.CallAddAdjustNo("")
        Me.txAdjustNo.Focus()
    End Sub

    Protected Overrides Sub RunLookupData()
        Dim frm As New frmAdjustQuery
        Dim result As DialogResult = frm.ShowDialog()
        If result = DialogResult.OK Then
            With objAdjustOrder

                .BegID = frm.BegID
                .EndID = frm.EndID
                .BegDate = frm.BegDate
                .EndDate = frm.EndDate
            End With
        End If
        ' Reloads even when the query dialog is cancelled, in which case the filters already on
        ' objAdjustOrder apply.
        RunLoadData()

    End Sub

    Protected Overrides Sub RunPrintReport()
        Dim frm As New ReportForm(Me)
        frm.ShowDialog()

    End Sub

#End Region

#Region "客制化函數/property"

    ''' <summary>
    ''' Untyped, so it returns Object; the value is the trimmed order number from the bound text
    ''' box.
    ''' </summary>
    Public ReadOnly Property AdjustNo()
        Get
            Return txAdjustNo.Text.Trim
        End Get
    End Property

    Protected Overrides Sub RunControlEnabled()
        ' Detail columns and the three action buttons are usable only in update mode. The combo is
        ' locked during insert so it cannot move away from the new row.
        dAdjustQTY.ReadOnly = (Me.CurrActionMode <> ActionModeUpdate)
        dNotes.ReadOnly = (Me.CurrActionMode <> ActionModeUpdate)
        DataGrid1.ReadOnly = (Me.CurrActionMode <> ActionModeUpdate) 
        Me.cboID.Enabled = (Me.CurrActionMode <> ActionModeInsert)
        Me.butSetAdjustQTY.Enabled = (Me.CurrActionMode = ActionModeUpdate)
        Me.bnUpdateFinalQTY.Enabled = (Me.CurrActionMode = ActionModeUpdate)
        Me.butShift.Enabled = (Me.CurrActionMode = ActionModeUpdate)
    End Sub

#End Region


    Private Sub butShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butShift.Click

        If MessageBox.Show("是否確定要結轉盤盈盤虧單至盤點單檔?", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim IssueNo As String = ""
            ' An empty return string is treated as success; IssueNo comes back by reference, and
            ' an empty one means every product's ending quantity matched its counted quantity.
            If objAdjustOrder.InsertInventory(Me.txAdjustNo.Text.Trim(), IssueNo) = "" Then
                If IssueNo <> "" Then
                    MessageBox.Show("結轉成功!!" & vbCrLf & "盤點表編號：" & Me.txAdjustNo.Text.Trim & _
                               " 結轉至盤點單：" & IssueNo, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("盤點表編號：" & Me.txAdjustNo.Text.Trim & vbCrLf & "所有商品期末數量等於盤點數量，無盤盈盤虧。", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("結轉失敗!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
End Class
