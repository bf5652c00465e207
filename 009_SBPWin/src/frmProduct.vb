' Maintains product (stock item) records on a form bound to a DataSet built by
' objProduct.CreateDataSet. RunLoadData binds each TextBox in GroupBox1 and the ID combo box to
' the Product table, and bmMaster tracks the current row that combo navigation and ID validation
' share. Base-class overrides adjust the controls for the current CurrActionMode. Lookup and stock
' refresh both end in RunLoadData, which rebuilds dsProducts and bmMaster. ID validation rejects
' duplicates through CheckProductID and copies the ID and name into the blank H fields.
Imports MidaTo
Imports SBPDAL
Imports MidaTo.Product
Imports WINBase
Imports System.Security.Permissions
Imports System.ComponentModel

''' <summary>
''' 品名資料(StockItem) 維護模組
''' </summary>
Public Class frmProduct
    Inherits SingleFormBase

    ''' <summary>
    ''' Holds the BegID, EndID and ProductName criteria set by RunLookupData, so every later
    ''' CreateDataSet call uses the last criteria chosen.
    ''' </summary>
    Private objProduct As New MidaTo.Product
    Private objUti As New SBPDAL.Utility

    Private dsProducts As DataSet
    ''' <summary>
    ''' Taken from the BindingContext of the current dsProducts, so it is reassigned whenever
    ''' RunLoadData replaces the dataset.
    ''' </summary>
    Private bmMaster As BindingManagerBase

    Private Sub frmProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetTextBoxSelectionLength(Me.GroupBox1)
        Dim st As New SetParameter

        ' The H ID and H spec boxes and their labels are shown only when the UseHyperWeb parameter
        ' converts to True.
        Dim bVisible As Boolean = CBool(st.UseHyperWeb)

        txHProductID.Visible = bVisible
        txHItemSpec.Visible = bVisible
        lbHProductID.Visible = bVisible
        lbHItemSpec.Visible = bVisible

    End Sub

    Private Sub txProductID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txProductID.Validating

        '空白不檢查
        Dim strField As String
        Dim currentPos As Integer
        Dim strOldField As String

        ' None, View and Delete never validate, and Edit skips the check when neither the dataset
        ' nor the box has changed.
        Select Case Me.CurrActionMode
            Case FormActionMode.None, FormActionMode.View, FormActionMode.Delete
                '不處理
                Exit Sub
            Case FormActionMode.Edit
                '資料是否已變更
                If dsProducts.HasChanges = False AndAlso txProductID.Modified = False Then
                    Exit Sub
                End If
        End Select

        ' Upper-cased and trimmed, so "ab1 " and "AB1" count as the same ID.
        strField = UCase(txProductID.Text.Trim)

        ' A blank ID is not rejected; the Else branch opens the lookup with empty criteria, which
        ' fills the ID, name and unit.
        If strField <> "" Then
            If Me.CurrActionMode <> FormActionMode.Add Then
                '修改時，若值未變更不檢查
                currentPos = bmMaster.Position
                ' If the stored ID is DBNull, strOldField stays Nothing, so a non-blank entry
                ' never matches it and the duplicate check runs.
                If TypeOf dsProducts.Tables("Product").Rows(currentPos)("ProductID") Is System.DBNull = False Then
                    strOldField = UCase(dsProducts.Tables("Product").Rows(currentPos)("ProductID")).ToString.Trim
                End If
                If strField = strOldField Then
                    Exit Sub
                End If
            End If

            ' On a duplicate, Edit mode cancels the row edit to restore the bound values, Add mode
            ' clears the box, and e.Cancel keeps focus here.
            If objProduct.CheckProductID(strField) = False Then
                Me.ShowErrorMessage("品名編號輸入重覆")
                '回復原來地值
                If Me.CurrActionMode <> FormActionMode.Add Then
                    bmMaster.CancelCurrentEdit()
                Else
                    txProductID.Text = ""
                End If
                e.Cancel = True
            Else
                ' Filled only when blank, so a value the user already typed into the H ID box is
                ' kept.
                If txHProductID.Text.Trim = "" Then txHProductID.Text = txProductID.Text.Trim
            End If
        Else
            '直接呼叫查詢畫面
            CallAddProductID("")

        End If

    End Sub

    Private Sub txProductName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txProductName.Validating

        '空白不檢查
        Select Case Me.CurrActionMode
            Case FormActionMode.None, FormActionMode.View, FormActionMode.Delete
                '不處理
                Exit Sub
            Case Else
        End Select

        ' Same rule as the H ID: the spec takes the product name only when it is empty.
        If txHItemSpec.Text.Trim = "" Then txHItemSpec.Text = txProductName.Text.Trim

    End Sub

    Private Sub cboID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboID.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ' Setting SelectedValue to the typed text moves the combo to the matching ID, and
                ' the ID box hidden by DropDown is shown again.
                cboID.SelectedValue = cboID.Text
                txProductID.Visible = True
                txProductID.Focus()
        End Select

    End Sub

    Private Sub cboID_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.DropDown

        txProductID.Visible = False

    End Sub

    Private Sub cboID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.SelectionChangeCommitted

        txProductID.Visible = True
        txProductID.Focus()
        ' The combo and bmMaster use the same dataset and Product table, so the list index equals
        ' the row position.
        bmMaster.Position = CType(sender, ComboBox).SelectedIndex
        SetToolbarState()

    End Sub

    Private Sub butFindNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFindNo.Click

        CallAddProductID(txProductID.Text)

    End Sub

    Private Sub txProductID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txProductID.KeyDown

        Select Case e.KeyCode
            Case Keys.NumPad1 And e.Control
                If Me.CurrActionMode = FormActionMode.Add Then
                    CallAddProductID(txProductID.Text)
                End If
        End Select

    End Sub

    Private Sub CallAddProductID(ByVal strCrierial As String)

        '開啟查詢視窗
        Dim strData(2) As String

        ' Element 0 holds the ID, element 1 the name and element 2 the unit, and they are written
        ' straight into the bound boxes.
        strData = objProduct.AddProductID(strCrierial)

        txProductID.Text = strData(0)
        txProductName.Text = strData(1)
        txUnit.Text = strData(2)

    End Sub

    Protected Overrides Sub RunLoadData()

        dsProducts = objProduct.CreateDataSet

        '資料繫結
        Dim currControl As Object
        Dim currText As TextBox

        For Each currControl In Me.GroupBox1.Controls
            If UCase(currControl.GetType.Name) = "TEXTBOX" Then
                currText = currControl
                currText.DataBindings.Clear()
                ' The column name is the control name minus its first two characters; for example,
                ' txUnit binds to Product.Unit.
                currText.DataBindings.Add(New Binding("Text", dsProducts, "Product." & Mid(currText.Name, 3)))
            End If
        Next

        '下拉品名
        cboID.DataSource = dsProducts
        cboID.DisplayMember = "Product.ProductID"
        cboID.ValueMember = "Product.ProductID"

        ' Defaults let a row added in Add mode start with a blank ID, the unit "個" and zero
        ' quantity, safe stock and price.
        With dsProducts.Tables("Product")
            .Columns("ProductID").DefaultValue = ""
            .Columns("Unit").DefaultValue = "個"
            .Columns("Quantity").DefaultValue = 0
            .Columns("SafeStock").DefaultValue = 0
            .Columns("Price").DefaultValue = 0
            .Columns("HProductID").DefaultValue = ""
            .Columns("HItemSpec").DefaultValue = ""
        End With

        ' Fetched with the same source and member as the bindings, so moving Position moves every
        ' bound box.
        bmMaster = Me.BindingContext(dsProducts, "Product")

        InitDataAccessObject(dsProducts, "Product", objProduct)

        txProductID.Focus()

    End Sub

    Protected Overrides Sub ShowMessageNoNullAllowed(ByVal ColumnID As String)

        Dim strFieldName As String
        Dim err As New ErrorCatch

        ' Maps the column ID to its Chinese field name before the base class shows the message.
        strFieldName = err.GetCHFieldName(ColumnID)
        MyBase.ShowMessageNoNullAllowed(strFieldName)

    End Sub

    Protected Overrides Sub RunLookupData()

        Dim dlgRes As DialogResult

        Dim frm As New frmProductQuery '進銷存資訊查詢

        dlgRes = frm.ShowDialog
        ' On Cancel the previous criteria stay in place, and the data is reloaded either way.
        If dlgRes = DialogResult.OK Then
            With Me.objProduct

                .BegID = frm.BegID
                .EndID = frm.EndID
                .ProductName = frm.PurchaeName

            End With
        End If
        frm.Dispose()

        RunLoadData()

    End Sub

    Protected Overrides Sub RunPrintReport()

        Dim dlgRes As DialogResult
        Dim frm As New frmProductDlg

        dlgRes = frm.ShowDialog
        frm.Dispose()

    End Sub

    Protected Overrides Sub RunControlEnabled()

        SetControlEnabled(Me.GroupBox1)

        ' Set after SetControlEnabled so that the call does not make the two date boxes editable
        ' again.
        txLastDeliveryDate.ReadOnly = True
        txLastPurchaseDate.ReadOnly = True

        ' The combo is disabled in Add mode so navigation cannot move off the new row, and Find
        ' shows only in Add while Refresh is enabled only in Edit.
        cboID.Enabled = CurrActionMode <> FormActionMode.Add

        butFindNo.Visible = (CurrActionMode = FormActionMode.Add)
        butRefresh.Enabled = CurrActionMode = FormActionMode.Edit
    End Sub

    Protected Overrides Sub RunAfterAdd()

        ' A new record starts with the lookup dialog, which fills the ID, name and unit.
        CallAddProductID("")
        txProductID.Focus()

    End Sub

    Private Sub butRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRefresh.Click

        If objProduct.UpdateLastQTY Then
            MessageBox.Show("現有庫存量重整成功!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("現有庫存量重整失敗!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Reloads after success or failure, so the shown quantity reflects the stored data.
        RunLoadData()

    End Sub
End Class
