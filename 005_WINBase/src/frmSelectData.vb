''' <summary>
''' The lookup popup: lists the rows of one kind of data (SelectData) under the control that
''' opened it, and hands back the picked row's first column as DataID and its second as
''' DataName. DataID stays "" unless a row is picked with OK or a double click.
''' </summary>
Public Class frmSelectData
    Inherits FormBase

    Private WithEvents dgvData As System.Windows.Forms.DataGridView
    Private WithEvents bnOK As MyXPButton.MyXPButton
    Private WithEvents bnCancel As MyXPButton.MyXPButton
    Private strKind As String
    Private strOriDataID As String = ""
    Private strDataID As String = ""
    Private strDataName As String = ""
    Private dtData As DataTable

    ''' <summary>x, y: screen position of the popup's top-left corner; dataKind: the name of the
    ''' calling control without its prefix, e.g. "BegCustomerID" or "SupplierName".</summary>
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal dataKind As String)
        MyBase.New()
        InitializeComponent()
        strKind = dataKind
        Me.Location = New Point(x, y)
    End Sub

    Private Sub InitializeComponent()
        Me.ClientSize = New Size(440, 282)
        Me.dgvData = New System.Windows.Forms.DataGridView
        Me.bnOK = New MyXPButton.MyXPButton
        Me.bnCancel = New MyXPButton.MyXPButton
        Me.dgvData.Name = "dgvData"
        Me.dgvData.Location = New Point(8, 8)
        Me.dgvData.Size = New Size(424, 232)
        Me.dgvData.ReadOnly = True
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.MultiSelect = False
        Me.dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.dgvData.RowHeadersWidth = 24
        Me.dgvData.BackgroundColor = Color.WhiteSmoke
        Me.dgvData.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.bnOK.Name = "bnOK"
        Me.bnOK.Text = "確定"
        Me.bnOK.Location = New Point(272, 248)
        Me.bnOK.Size = New Size(72, 26)
        Me.bnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Text = "取消"
        Me.bnCancel.Location = New Point(360, 248)
        Me.bnCancel.Size = New Size(72, 26)
        Me.bnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.bnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {Me.dgvData, Me.bnOK, Me.bnCancel})
        Me.AcceptButton = Me.bnOK
        Me.CancelButton = Me.bnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.Manual
        Me.Name = "frmSelectData"
        Me.Text = "選擇資料"
    End Sub

    Public WriteOnly Property SetParentForm() As Form
        Set(ByVal Value As Form)
            Me.Owner = Value
        End Set
    End Property

    ''' <summary>The value to show selected; for "DeliveryAddress", the customer whose addresses
    ''' are listed.</summary>
    Public Property OriDataID() As String
        Get
            Return strOriDataID
        End Get
        Set(ByVal Value As String)
            strOriDataID = If(Value, "")
        End Set
    End Property

    Public ReadOnly Property DataID() As String
        Get
            Return strDataID
        End Get
    End Property

    Public ReadOnly Property DataName() As String
        Get
            Return strDataName
        End Get
    End Property

    ''' <summary>
    ''' The SelectData key of a caller's kind: Beg/End and a trailing "2" are dropped, a name
    ''' list is the list of IDs (its DataName is the name), and the remaining names map to the
    ''' queries that serve them.
    ''' </summary>
    Private Shared Function QueryKind(ByVal dataKind As String) As String
        Dim kind As String = If(dataKind, "")
        If kind.StartsWith("Beg") OrElse kind.StartsWith("End") Then kind = kind.Substring(3)
        If kind.EndsWith("2") Then kind = kind.Substring(0, kind.Length - 1)
        Select Case kind
            Case "CustomerName" : Return "CustomerID"
            Case "SupplierName" : Return "SupplierID"
            Case "ModuleID" : Return "Modules"
            Case "ProductID_QTY" : Return "ProductID"
            Case "HItemSpec" : Return "HProductID"
            Case "PurchaseAdjustID" : Return "PurchaseAjustID"
            Case "ProjectName" : Return "QuotationProjectName"
        End Select
        Return kind
    End Function

    Private Sub frmSelectData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim kind As String = QueryKind(strKind)
        Dim objSelect As New SelectData
        objSelect.DataID = strOriDataID
        Dim ds As DataSet
        Try
            ds = objSelect.CreateDataSet(kind)
        Catch ex As System.Data.SqlClient.SqlException
            MessageBox.Show(ex.Message, "訊息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ds = New DataSet
        End Try
        dtData = If(ds.Tables.Count > 0, ds.Tables(0), New DataTable(kind))
        If kind = "DeliveryAddress" Then dtData = AddressList(dtData)
        dgvData.DataSource = dtData
        ' The given value is shown selected when it is in the list.
        For i As Integer = 0 To dtData.Rows.Count - 1
            If strOriDataID <> "" AndAlso dtData.Rows(i)(0).ToString.Trim = strOriDataID.Trim Then
                Me.BindingContext(dtData).Position = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>The customer's addresses, one row each, without blanks or repeats.</summary>
    Private Shared Function AddressList(ByVal dtCustomer As DataTable) As DataTable
        Dim dt As New DataTable("DeliveryAddress")
        dt.Columns.Add("Address", GetType(String))
        For Each dr As DataRow In dtCustomer.Rows
            For Each col As String In New String() {"DeliveryAddress", "CustomerAddress", "InvoiceAddress"}
                Dim addr As String = dr(col).ToString.Trim
                If addr <> "" AndAlso dt.Select("Address = '" & addr.Replace("'", "''") & "'").Length = 0 Then dt.Rows.Add(addr)
            Next
        Next
        Return dt
    End Function

    Private Function PickCurrent() As Boolean
        Dim bm As BindingManagerBase = Me.BindingContext(dtData)
        If bm.Count = 0 OrElse bm.Position < 0 Then Return False
        Dim dr As DataRow = CType(bm.Current, DataRowView).Row
        strDataID = dr(0).ToString.Trim
        strDataName = dr(If(dtData.Columns.Count > 1, 1, 0)).ToString.Trim
        Return True
    End Function

    Private Sub bnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnOK.Click
        ' OK on an empty list ends the dialog with DataID "".
        PickCurrent()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvData.CellDoubleClick
        If e.RowIndex >= 0 AndAlso PickCurrent() Then Me.DialogResult = DialogResult.OK
    End Sub
End Class
