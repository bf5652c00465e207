' Shows a picker dialog that lists either a supplier's purchase orders or a customer's delivery
' orders, depending on the calling form's name given to the constructor. The caller sets
' SupplierID or CustomerID before the form loads, because Load passes that ID to the query object
' that builds the DataSet. Load points the grid's one table style at the chosen table and keeps a
' binding manager on it. OK reads the manager's current row and copies that order's ID and unpaid
' balance into public properties for the caller to read.
Option Explicit On 
Public Class frmSelectID

    Public Sub New()
        MyBase.New()

        '此為 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定

    End Sub

    ''' <summary>
    ''' Stores the calling form's name, which Load and bnOK_Click both switch on; only
    ''' "frmAccountPayable" and "frmAccountReceivable" pick a data source.
    ''' </summary>
    Public Sub New(ByVal FormName As String)
        MyBase.New()
        InitializeComponent()
        strCurrFormName = FormName
    End Sub

#Region " Variable Declarations "
    Private strPurchaseID As String = ""
    Private strDeliveryID As String = ""
    ''' <summary>
    ''' Holds the unpaid amount of the chosen order, written by SetValuePurchase or SetValueDelivery
    ''' when OK is clicked.
    ''' </summary>
    Private iBalanceAmount As Int32             '收款金額=Amount-Paid
    Private strSupplierID As String = ""
    Private strCustomerID As String = ""
    ''' <summary>
    ''' Follows the grid's selected row for the bound table; it is created in Load and its Position
    ''' is read in bnOK_Click.
    ''' </summary>
    Private BM As BindingManagerBase
    Private ds As New DataSet
    Private strCurrFormName As String
#End Region

#Region " Public Property "
    Public Property CustomerID() As String
        Get
            Return strCustomerID
        End Get
        Set(ByVal Value As String)
            ' The customer ID is trimmed before the delivery query uses it, so " C01 " is stored
            ' as "C01".
            strCustomerID = Trim(Value)
        End Set
    End Property

    Public Property DeliveryID() As String
        Get
            Return strDeliveryID
        End Get
        Set(ByVal Value As String)
            strDeliveryID = Value
        End Set
    End Property

    Public Property SupplierID() As String
        Get
            Return strSupplierID
        End Get
        Set(ByVal Value As String)
            strSupplierID = Value
        End Set
    End Property

    Public Property PurchaseID() As String
        Get
            Return strPurchaseID
        End Get
        Set(ByVal Value As String)
            strPurchaseID = Value
        End Set
    End Property

    Public Property BalanceAmount() As Int32
        Get
            Return iBalanceAmount
        End Get
        Set(ByVal Value As Int32)
            iBalanceAmount = Value
        End Set
    End Property
#End Region

#Region " Event Handles "
    Private Sub frmSelectPurchaseID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Current As String

        '依照選擇功能建立資料來源
        Select Case strCurrFormName
            Case "frmAccountPayable"
                Me.Text = "選擇進貨單"

                Dim objPurchaseID As New MidaTo.SelectPurchaseID
                objPurchaseID.SupplierID = strSupplierID
                ds = objPurchaseID.CreateDataSet()
                Current = "PurchaseMaster"
                ' Reuses the designer's table style at index 0 with six column styles; columns map
                ' by position, so the order here sets which field each grid column shows.
                With DataGrid1.TableStyles(0)
                    .MappingName = "PurchaseMaster"
                    .GridColumnStyles(0).MappingName = "PurchaseID"
                    .GridColumnStyles(1).MappingName = "PurchaseDate"
                    .GridColumnStyles(2).MappingName = "PurchaseProperty"
                    .GridColumnStyles(3).MappingName = "AccountPayable"
                    .GridColumnStyles(4).MappingName = "Paid"
                    .GridColumnStyles(5).MappingName = "LimitDate"
                    .GridColumnStyles(0).HeaderText = "進貨單號"
                    .GridColumnStyles(1).HeaderText = "進貨日期"
                    .GridColumnStyles(2).HeaderText = "進貨別"
                    .GridColumnStyles(3).HeaderText = "應付帳款"
                    .GridColumnStyles(4).HeaderText = "已付帳款"
                    .GridColumnStyles(5).HeaderText = "付款期限"
                End With
            Case "frmAccountReceivable"
                Me.Text = "選擇銷貨單"

                Dim objDeliveryID As New MidaTo.SelectDeliveryID
                objDeliveryID.CustomerID = strCustomerID
                ds = objDeliveryID.CreateDataSet()
                Current = "DeliveryMaster"
                With DataGrid1.TableStyles(0)
                    .MappingName = "DeliveryMaster"
                    .GridColumnStyles(0).MappingName = "DeliveryID"
                    .GridColumnStyles(1).MappingName = "DeliveryDate"
                    .GridColumnStyles(2).MappingName = "DeliveryProperty"
                    .GridColumnStyles(3).MappingName = "AccountReceivable"
                    .GridColumnStyles(4).MappingName = "Received"
                    .GridColumnStyles(5).MappingName = "LimitDate"
                    .GridColumnStyles(0).HeaderText = "銷貨單號"
                    .GridColumnStyles(1).HeaderText = "銷貨日期"
                    .GridColumnStyles(2).HeaderText = "銷貨別"
                    .GridColumnStyles(3).HeaderText = "應收帳款"
                    .GridColumnStyles(4).HeaderText = "已收帳款"
                    .GridColumnStyles(5).HeaderText = "收款期限"
                End With
        End Select
        DataGrid1.DataSource = ds
        DataGrid1.DataMember = Current
        ' Asking BindingContext for the same DataSet and member the grid is bound to returns the
        ' grid's own manager, so BM.Position moves as the user picks rows.
        BM = Me.BindingContext(ds, Current)
    End Sub

    Private Sub SetValuePurchase(ByVal index As Integer)
        ' Position is -1 when the table has no rows; returning here keeps PurchaseID and
        ' BalanceAmount at their earlier values.
        If index < 0 Then Return
        Dim dr As DataRow = ds.Tables("PurchaseMaster").Rows(index)
        Me.PurchaseID = dr.Item("PurchaseID").ToString
        ' Example: AccountPayable 5000 and Paid 1200 give a BalanceAmount of 3800. Both columns
        ' must hold numbers, because CType to Int32 throws on DBNull.
        Me.BalanceAmount = CType(dr.Item("AccountPayable"), Int32) - _
                           CType(dr.Item("Paid"), Int32)
    End Sub

    Private Sub SetValueDelivery(ByVal index As Integer)
        If index < 0 Then Return
        Dim dr As DataRow = ds.Tables("DeliveryMaster").Rows(index)
        Me.DeliveryID = dr.Item("DeliveryID").ToString
        ' The receivable balance works the same way: AccountReceivable 3000 minus Received 500
        ' gives 2500.
        Me.BalanceAmount = CType(dr.Item("AccountReceivable"), Int32) - _
                           CType(dr.Item("Received"), Int32)
    End Sub

    Private Sub bnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnOK.Click
        Select Case strCurrFormName
            Case "frmAccountPayable"
                ' The manager's Position is used directly as the row index into the table's Rows
                ' collection to pick the order the user chose.
                SetValuePurchase(BM.Position)
            Case "frmAccountReceivable"
                SetValueDelivery(BM.Position)
        End Select
    End Sub

#End Region

End Class
