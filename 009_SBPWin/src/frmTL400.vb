' Moves data between this program's records and a HyperWeb database, with all the work delegated
' to one MidaTo.TL400 object. The HyperWeb connection string is read from SBPDAL.SetParameter on
' load and again before every transfer. If it is empty, the user is sent through a connection-test
' dialog, and the result is saved and copied onto TL400. The OK button copies the active tab's
' range fields onto TL400 properties, calls the matching Shift method and reports the count it
' returns. Lookup combos, date pickers and list combos only fill the text boxes that the transfer
' reads.
Imports WINBase
Imports MidaTo

Partial Public Class frmTL400
    ''' <summary>
    ''' Holds the persisted HyperWebString; an empty value is what triggers the connection prompt in
    ''' CheckConnectionString.
    ''' </summary>
    Private objSetParameter As New SBPDAL.SetParameter
    ''' <summary>
    ''' Shared across every tab and every click, so properties set for one transfer stay on the
    ''' object until overwritten by the next one.
    ''' </summary>
    Private objTL400 As New MidaTo.TL400
    ''' <summary>
    ''' SetProductPage declares its own local with this name, so that method never fills this field.
    ''' </summary>
    Private dsModelList As New DataSet

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "顯示搜尋視窗"
    ''' <summary>
    ''' The sender is used late-bound (Location, Height, name), so any control passed in must expose
    ''' those members. The dialog is placed under the clicked control. Its lookup key is the control
    ''' name with the prefix cut off.
    ''' </summary>
    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim fmSD As frmSelectData
        Dim X As Integer
        Dim Y As Integer
        Dim Ctrlname As String

        ' X always uses txBegHProductID's column, whichever control was clicked, so every lookup
        ' opens at the same horizontal position.
        X = 7 + Me.Location.X + GroupBox1.Location.X + txBegHProductID.Location.X + TabControl1.Location.X
        Y = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height + 30
        Select Case sender.name
            Case "cboHItemSpec", "cboSupplierID"
                ' Mid from position 4 drops only "cbo", e.g. "cboSupplierID" gives "SupplierID".
                fmSD = New frmSelectData(X, Y, Mid(sender.name, 4))
            Case Else
                ' Mid from position 7 drops "cboBeg" or "cboEnd", so "cboBegHProductID" and
                ' "cboEndHProductID" both give "HProductID", and both purchase combos give
                ' "PurchaseID".
                fmSD = New frmSelectData(X, Y, Mid(sender.name, 7))
        End Select
        fmSD.SetParentForm = Me


        Ctrlname = sender.name
        Select Case Ctrlname
            Case "cboBegHProductID"
                ' The current text is passed as the starting selection; a blank DataID on return
                ' leaves the box unchanged.
                fmSD.OriDataID = txBegHProductID.Text
                If fmSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If fmSD.DataID <> "" Then
                        txBegHProductID.Text = fmSD.DataID
                        txBegHProductID.Focus()
                    End If
                End If
            Case "cboEndHProductID"
                fmSD.OriDataID = txEndHProductID.Text.Trim
                If fmSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If fmSD.DataID <> "" Then
                        txEndHProductID.Text = fmSD.DataID
                        txEndHProductID.Focus()
                    End If
                End If
            Case "cboHItemSpec"
                ' Item spec and supplier lookups always open without a preselected value.
                fmSD.OriDataID = ""
                If fmSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If fmSD.DataID <> "" Then
                        ' Emptiness is tested on DataID, but the box receives DataName.
                        txHItemSpec.Text = fmSD.DataName
                        txHItemSpec.Focus()
                    End If
                End If
            Case "cboBegPurchaseID"
                fmSD.OriDataID = txBegPurchaseID.Text
                If fmSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If fmSD.DataID <> "" Then
                        txBegPurchaseID.Text = fmSD.DataID
                        txBegPurchaseID.Focus()
                    End If
                End If
            Case "cboEndPurchaseID"
                fmSD.OriDataID = txEndPurchaseID.Text.Trim
                If fmSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If fmSD.DataID <> "" Then
                        txEndPurchaseID.Text = fmSD.DataID
                        txEndPurchaseID.Focus()
                    End If
                End If
            Case "cboSupplierID"
                fmSD.OriDataID = ""
                If fmSD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If fmSD.DataID <> "" Then
                        txSupplierID.Text = fmSD.DataID
                        txSupplierID.Focus()
                    End If
                End If

        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after the chosen case has read its results.
        fmSD.Dispose()

    End Sub
#End Region

    ''' <summary>
    ''' All three product-range lookup combos share one handler and differ only by sender name.
    ''' </summary>
    Private Sub cboBegHProductID_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegHProductID.MouseDown, cboEndHProductID.MouseDown, cboHItemSpec.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub cboBegPurchaseID_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegPurchaseID.MouseDown, cboEndPurchaseID.MouseDown, cboSupplierID.MouseDown
        ShowSelectForm(sender)
    End Sub

    ''' <summary>
    ''' Only an OK result changes anything. The new string is stored, persisted
    ''' (UpdateSingleParameter's returned text is shown as the message), pushed to TL400, and the
    ''' page list is reloaded with the new connection.
    ''' </summary>
    Private Sub ShowTestHyperWeb()
        Dim fmHyperWeb As New frmTestHyperWeb
        fmHyperWeb.DataBaseName = "HyperWebECDB"
        fmHyperWeb.ShowDialog()
        If fmHyperWeb.DialogResult = Windows.Forms.DialogResult.OK Then
            objSetParameter.HyperWebString = fmHyperWeb.DBConnectionString
            MessageBox.Show(objSetParameter.UpdateSingleParameter, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            objTL400.HyperWebString = fmHyperWeb.DBConnectionString
            SetProductPage()
        End If
        fmHyperWeb.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True only when a connection string exists after the check. When one is already
    ''' stored it is copied to TL400 and the page list is reloaded. Otherwise ShowTestHyperWeb is
    ''' run, and the value is re-read so that cancelling that dialog yields False.
    ''' </summary>
    Private Function CheckConnectionString() As Boolean
        Dim cResult As String
        cResult = objSetParameter.HyperWebString
        If cResult = "" Then
            MessageBox.Show("您必須先設定 HyperWeb 電子商務大師資料庫連線!! ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ShowTestHyperWeb()
            cResult = objSetParameter.HyperWebString
        Else
            objTL400.HyperWebString = cResult
            SetProductPage()
        End If
        Return cResult <> ""
    End Function

    ''' <summary>
    ''' Runs only while tab 0 is selected, since only that tab uses cboProductPage.
    ''' </summary>
    Private Sub SetProductPage()
        If TabControl1.SelectedIndex <> 0 Then Exit Sub
        Dim dsModelList As New DataSet

        dsModelList = objTL400.GetModelList()
        ' Clearing DataSource first drops the previous binding before the new table is attached.
        cboProductPage.DataSource = Nothing
        cboProductPage.DataSource = dsModelList.Tables("ModelList")
        cboProductPage.DisplayMember = "pageTitle"
        ' SelectedValue therefore yields modellistid, which bnOK_Click passes as SectionID.
        cboProductPage.ValueMember = "modellistid"

    End Sub

    Private Sub butTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTest.Click
        ShowTestHyperWeb()
    End Sub

    Private Sub frmTL400_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckConnectionString()
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        ' CheckConnectionString can rebind cboProductPage through SetProductPage and lose the
        ' user's choice, so the value is captured first and restored afterwards.
        Dim objPage As Object = cboProductPage.SelectedValue
        If CheckConnectionString() = False Then Exit Sub
        If objPage IsNot Nothing Then cboProductPage.SelectedValue = objPage

        Dim intResult() As Integer
        Dim intPurchase As Integer
        Dim intHProduct As Integer
        Dim intOrder As Integer

        ' Tab pages were added in the order 1, 2, 4, 3, so index 2 is the HyperWeb-to-DorneVex
        ' product page and index 3 is the sales page.
        Select Case TabControl1.SelectedIndex
            Case 0  '結轉品名
                With objTL400
                    .HProductBegID = txBegHProductID.Text.Trim
                    .HProductEndID = txEndHProductID.Text.Trim
                    .HItemSpec = txHItemSpec.Text.Trim
                    .SectionID = cboProductPage.SelectedValue
                    .IsShow = rIsShow.Checked
                End With
                ' Element 0 is the product count and element 1 the spec count.
                intResult = objTL400.ShiftProduct

                ' Failure only when the two counts sum to zero or less, e.g. 0 and 0; 3 products
                ' and 0 specs is reported as success.
                If intResult(0) + intResult(1) <= 0 Then
                    MessageBox.Show("轉檔失敗!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    MessageBox.Show("轉檔完成!!" & vbNewLine & "產品共 " & intResult(0).ToString & " 項；規格共 " & intResult(1).ToString & " 種 ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


            Case 1  '結轉進貨
                ' Any answer other than Yes aborts before any TL400 property is set.
                If MessageBox.Show("請先執行【結轉QBoss品名】，以避免造成轉檔不完全！！" & vbNewLine & vbNewLine & "是否要繼續轉檔？", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                With objTL400
                    .PurchaseBegID = txBegPurchaseID.Text.Trim
                    .PurchaseEndID = txEndPurchaseID.Text.Trim
                    .PurchaseBegDate = txBegDate.Text.Trim
                    .PurchaseEndDate = txEndDate.Text.Trim
                    .SupplierID = txSupplierID.Text.Trim
                End With
                intPurchase = objTL400.ShiftPurchase

                ' Zero receipts still counts as completed here; only a negative return is reported
                ' as failure.
                If intPurchase >= 0 Then
                    MessageBox.Show("轉檔完成!!" & vbNewLine & "共轉了 " & intPurchase.ToString & " 張產品入庫單至 HyperWeb ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("轉檔失敗!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If


            Case 2
                ' Requires explicit Yes, because the items created on the other side get generated
                ' IDs that the user must correct.
                If MessageBox.Show("從 HyperWeb 結轉至 DorneVex 之品項,品名編號會以 SYS 開頭,結轉後,請自行修改成正確的品名編號" & vbNewLine & vbNewLine & "請問是否確定要執行 HyperWeb 品名結轉至 DorneVex 品名檔?", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
                With objTL400
                    .HProductBegID2 = txBegHProductID2.Text.Trim
                    .HProductEndID2 = txEndHProductID2.Text.Trim
                    .HItemSpec2 = txHItemSpec2.Text.Trim
                End With
                intHProduct = objTL400.ShiftHyperWebItem

                ' Unlike the purchase and order tabs, a result of zero is treated as failure.
                If intHProduct <= 0 Then
                    MessageBox.Show("轉檔失敗!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("轉檔完成!!" & vbNewLine & "共轉了 " & intHProduct.ToString & " 項產品至 DorneVex 品名檔 ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Case 3 '結轉銷貨

                ' The order properties are set and ShiftOrder runs only inside this Yes branch;
                ' any other answer falls through and does nothing.
                If MessageBox.Show("請先執行【結轉HyperWeb品名】，以避免造成轉檔不完全！！" & vbNewLine & vbNewLine & "是否要繼續轉檔？", "訊息", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                    With objTL400
                        .OrderBegNo = txOrderBegNo.Text.Trim
                        .OrderEndNo = txOrderEndNo.Text.Trim
                        .OrderBegDate = txOrderBegDate.Text.Trim
                        .OrderEndDate = txOrderEndDate.Text.Trim
                    End With
                    intOrder = objTL400.ShiftOrder
                    ' Zero orders counts as completed; only a negative return is failure.
                    If intOrder >= 0 Then
                        MessageBox.Show("轉檔完成!!" & vbNewLine & "共轉了 " & intOrder.ToString & " 張訂單至 DorneVex 銷貨檔 ", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("轉檔失敗!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                End If

            ' Any other tab index does nothing.
            Case Else
                Exit Sub
        End Select

    End Sub

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The transfers read the text boxes, not the pickers, so each picker change is copied into its
    ''' paired text box.
    ''' </summary>
    Private Sub dtBegDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles dtBegDate.ValueChanged, dtEndDate.ValueChanged, dtOrderBegDate.ValueChanged, dtOrderEndDate.ValueChanged
        ' The sender's Name picks the target box, so renaming a picker silently stops its text box
        ' from updating.
        Select Case CType(sender, DateTimePicker).Name
            Case "dtBegDate"
                txBegDate.Text = Format(dtBegDate.Text, "Short Date")
            Case "dtEndDate"
                txEndDate.Text = Format(dtEndDate.Text, "Short Date")
            Case "dtOrderBegDate"
                txOrderBegDate.Text = Format(dtOrderBegDate.Text, "Short Date")
            Case "dtOrderEndDate"
                txOrderEndDate.Text = Format(dtOrderEndDate.Text, "Short Date")
        End Select
    End Sub

    ''' <summary>
    ''' Lists are loaded from HyperWeb each time tab 2 is entered, which needs TL400.HyperWebString
    ''' already set.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 2
                Dim dsProductID As New DataSet

                dsProductID = objTL400.GetProductID
                ' Both product combos are bound to the same DataTable, showing dbcFile and
                ' carrying ProductID.
                cboBegHProductID2.DataSource = Nothing
                cboBegHProductID2.DataSource = dsProductID.Tables("HyperWebProduct")
                cboBegHProductID2.DisplayMember = "dbcFile"
                cboBegHProductID2.ValueMember = "ProductID"
                cboEndHProductID2.DataSource = Nothing
                cboEndHProductID2.DataSource = dsProductID.Tables("HyperWebProduct")
                cboEndHProductID2.DisplayMember = "dbcFile"
                cboEndHProductID2.ValueMember = "ProductID"

                ' The same variable is reused for the item-spec query.
                dsProductID = objTL400.GetItemSpec
                cboHItemSpec2.DataSource = Nothing
                cboHItemSpec2.DataSource = dsProductID.Tables("HyperWebItemSpec")
                cboHItemSpec2.DisplayMember = "dbcFile"
                cboHItemSpec2.ValueMember = "ItemSpec"
        End Select
    End Sub

    ''' <summary>
    ''' The ID is taken as the first 20 characters of the displayed dbcFile text, trimmed. Display
    ''' text shorter than 20 characters makes Substring throw.
    ''' </summary>
    Private Sub cboEndHProductID2_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEndHProductID2.SelectionChangeCommitted, cboBegHProductID2.SelectionChangeCommitted

        Dim cboProductID As ComboBox
        cboProductID = sender
        Select Case cboProductID.Name
            Case "cboBegHProductID2"
                ' The text box is aligned with the combo and shown over it, so the chosen ID is
                ' what the user sees and what bnOK_Click reads.
                cboProductID.Left = txBegHProductID2.Left
                txBegHProductID2.Text = cboProductID.Text.Substring(0, 20).Trim
                txBegHProductID2.Visible = True
            Case "cboEndHProductID2"
                cboProductID.Left = txEndHProductID2.Left
                txEndHProductID2.Text = cboProductID.Text.Substring(0, 20).Trim
                txEndHProductID2.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Hides the overlaid text box on mouse down so the combo underneath can be used again;
    ''' SelectionChangeCommitted shows it again.
    ''' </summary>
    Private Sub cboBegHProductID2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegHProductID2.MouseDown, cboEndHProductID2.MouseDown
        Dim cboProductID As ComboBox
        cboProductID = sender
        Select Case cboProductID.Name
            Case "cboBegHProductID2"
                txBegHProductID2.Visible = False
            Case "cboEndHProductID2"
                txEndHProductID2.Visible = False
        End Select

    End Sub

    Private Sub cboHItemSpec2_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboHItemSpec2.SelectionChangeCommitted
        ' The full trimmed display text is used, not a 20-character prefix as for product IDs.
        txHItemSpec2.Text = cboHItemSpec2.Text.Trim
    End Sub

End Class
