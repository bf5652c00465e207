' Windows form for editing company parameters through a single SetParameter object. On load it
' binds each textbox in GroupBox1 to the matching CompanyData column of the dataset that object
' returns, and sets the checkbox from the first row. OK copies the trimmed field values back into
' the same object, runs its update and shows the message it returns. Mouse-down on the industry
' combo opens a selection dialog that fills the industry ID and name.
Imports WINBase

Public Class frmTL100
    Inherits PrintFormBase

    ' 這項呼叫是 Windows Form 設計工具所需的。
    Public Sub New()
        MyBase.New()

        ' 這個呼叫是 Windows Form 設計工具所需的。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加上任何建構函式程式碼。

    End Sub

    ''' <summary>
    ''' Shared by loading and saving: it supplies the dataset and receives the edited values.
    ''' </summary>
    Dim objSetParameter As New SBPDAL.SetParameter

    Private Sub frmTL100_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 設定 立即鈕的 ShortCut
        ' 讓上面可用
        Call SetupMyItem()
        ' 載入資料
        Call ReloadData()
    End Sub

    Private Sub SetupMyItem()
        Me.mOK.Shortcut = Shortcut.CtrlY
        Me.mOK.ShowShortcut = True
        Me.mCancel.Shortcut = Shortcut.CtrlZ
        Me.mCancel.ShowShortcut = True
    End Sub

    Private Sub mOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mOK.Click, mCancel.Click
        ' Index is the item's position in its parent menu, so this relies on mOK being first and
        ' mCancel second.
        Select Case CType(sender, MenuItem).Index
            Case 0
                Call bnOK_Click(sender, e)
            Case 1
                Call bnCancel_Click(sender, e)
        End Select
    End Sub

    Private Sub ReloadData()
        ' 載入上一筆參數
        Dim ds As New DataSet
        ds = objSetParameter.CreateDataset()
        Dim objTB As TextBox
        Dim obj As Object
        For Each obj In Me.GroupBox1.Controls
            If UCase(obj.GetType.Name) = "TEXTBOX" Then
                objTB = CType(obj, TextBox)
                ' Clearing first lets Refresh rebind without adding a second binding to Text,
                ' which would fail.
                objTB.DataBindings.Clear()
                ' The column is the control name minus its two-letter prefix, e.g. "txTel" binds
                ' to CompanyData.Tel.
                objTB.DataBindings.Add(New Binding("Text", ds, "CompanyData." & Mid(objTB.Name, 3)))
            End If
        Next
        ' Only row 0 is read. DBNull cannot be assigned to Checked, so a null value becomes
        ' unchecked.
        If Not (TypeOf ds.Tables("CompanyData").Rows(0)("UseHyperWeb") Is System.DBNull) Then
            Me.chUseHyperWeb.Checked = ds.Tables("CompanyData").Rows(0)("UseHyperWeb")
        Else
            Me.chUseHyperWeb.Checked = False
        End If

    End Sub

    ' 當使用者按下「確定」
    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click

        With objSetParameter
            .UnifyNo = txUnifyNo.Text.Trim
            .AttribName = txAttribName.Text.Trim
            .Address = txAddress.Text.Trim
            .TaxNo = txTaxNo.Text.Trim
            .Tel = txTel.Text.Trim
            .Fax = txFax.Text.Trim
            .IndustryID = txIndustryID.Text.Trim
            .Boss = txBoss.Text.Trim
            .Email = txEmail.Text.Trim
            .Site = txSite.Text.Trim
            ' The flag is stored as 1 or 0, not as a Boolean.
            .UseHyperWeb = IIf(Me.chUseHyperWeb.Checked, 1, 0)
            MessageBox.Show(.UpdateSetParameter, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End With
    End Sub

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        Me.Close()
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim fmSelectData As frmSelectData
        Dim intStartX As Integer
        Dim intStartY As Integer
        Dim strObjectName As String
        ' The dialog opens just below the combo, lined up with the industry ID textbox.
        intStartX = 3 + Me.Location.X + GroupBox1.Location.X + txIndustryID.Location.X
        intStartY = 23 + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height
        ' Mid from 4 strips "cbo", so "cboIndustryID" passes "IndustryID" to the dialog.
        fmSelectData = New frmSelectData(intStartX, intStartY, Mid(CType(sender.name, String), 4))
        fmSelectData.SetParentForm = Me
        strObjectName = CType(sender, ComboBox).Name
        Select Case strObjectName
            Case "cboIndustryID"
                fmSelectData.OriDataID = txIndustryID.Text.Trim
                If fmSelectData.ShowDialog = DialogResult.OK Then
                    ' An empty selection leaves the ID and name unchanged.
                    If fmSelectData.DataID <> "" Then
                        txIndustryID.Text = fmSelectData.DataID
                        lblIndustryName.Text = fmSelectData.DataName
                        txIndustryID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        fmSelectData.Dispose()
    End Sub

    Private Sub cboIndustryID_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboIndustryID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub butRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRefresh.Click
        ' Rebinds from freshly loaded data, which discards any unsaved edits.
        Call ReloadData()
    End Sub
End Class
