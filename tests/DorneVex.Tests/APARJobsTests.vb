Imports System.ComponentModel
Imports NUnit.Framework

''' <summary>
''' AP110/AR110 payments and receipts through their screens, and the AP2xx/AR2xx reports on them,
''' for supplier AP17S and customer AR17C in 2017 (figures worked out by hand below).
''' </summary>
<TestFixture>
Public Class APARJobsTests
    Inherits MidaToTestBase

    ''' <summary>
    ''' Purchases 17P01 1200 (2017/06/10), 17P02 800 (2017/06/20), 17P00 300 (2017/05/05);
    ''' sales 17D01 1000 (2017/03/10), 17D02 600 (2017/06/05), 17D03 400 (2017/07/02), credit line 1500.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub AddDocuments()
        Exec("INSERT INTO Supplier(SupplierID, SupplierAttribName, SupplierName) VALUES ('AP17S', N'甲廠', N'甲廠股份有限公司')")
        Exec("INSERT INTO Customer(CustomerID, CustomerAttribName, CustomerName, CreditLine) VALUES ('AR17C', N'乙客', N'乙客股份有限公司', 1500)")
        Exec("INSERT INTO Bank(BankID, BankName) VALUES ('B17', N'台銀')")
        For Each p As String() In {New String() {"17P01", "2017/06/10", "1200"}, New String() {"17P02", "2017/06/20", "800"}, New String() {"17P00", "2017/05/05", "300"}}
            Exec(String.Format("INSERT INTO PurchaseMaster(PurchaseID, PurchaseDate, SupplierID, PurchaseProperty, SubTotal, Amount, AccountPayable) VALUES ('{0}', '{1}', 'AP17S', '1', {2}, {2}, {2})", p(0), p(1), p(2)))
        Next
        For Each d As String() In {New String() {"17D01", "2017/03/10", "1000"}, New String() {"17D02", "2017/06/05", "600"}, New String() {"17D03", "2017/07/02", "400"}}
            Exec(String.Format("INSERT INTO DeliveryMaster(DeliveryID, DeliveryDate, CustomerID, DeliveryProperty, SubTotal, Amount, AccountReceivable) VALUES ('{0}', '{1}', 'AR17C', '1', {2}, {2}, {2})", d(0), d(1), d(2)))
        Next
    End Sub

    Private main As jalroNex.DorneVex.MainForm

    ''' <summary>The job's screen as a double-click on its menu node opens it in the main window.</summary>
    Private Function Open(ByVal node As String) As Form
        If main Is Nothing Then
            Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
            ' The program starts in its own folder, where its Resources folder is.
            Environment.CurrentDirectory = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "jalroNexDorneVex")
            main = New jalroNex.DorneVex.MainForm
            main.Show()
        End If
        Return OpenMenu(main, node)
    End Function

    <OneTimeTearDown>
    Public Sub CloseMain()
        If main IsNot Nothing Then main.Dispose()
    End Sub

    ''' <summary>
    ''' Types text into a box and leaves it: the form's Validating handler (sender, CancelEventArgs),
    ''' if given, runs first, then the binding hands the text to the row.
    ''' </summary>
    Private Shared Sub Enter(ByVal frm As Form, ByVal box As String, ByVal text As String, Optional ByVal handler As String = Nothing)
        Dim tb As TextBox = CType(Member(frm, box), TextBox)
        tb.Text = text
        If handler IsNot Nothing Then
            Dim m As Reflection.MethodInfo = frm.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            AnswerMessages(Sub() m.Invoke(frm, New Object() {tb, New CancelEventArgs}))
        End If
        For Each b As Binding In tb.DataBindings
            b.WriteValue()
        Next
    End Sub

    Private Shared Sub Type(ByVal frm As Form, ByVal ParamArray pairs() As String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Enter(frm, pairs(i), pairs(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Runs an action, answering its first message box with Yes and closing the others.
    ''' </summary>
    Private Shared Function AnswerYes(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        AnswerModals(action, Sub(f)
                                 shown.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                 Dim yes As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.Yes OrElse b.Text.Contains("Yes"))
                                 If yes IsNot Nothing AndAlso shown.Count = 1 Then yes.PerformClick() Else f.Close()
                             End Sub)
        Return shown
    End Function

    ''' <summary>A detail line as the grid writes it after frmSelectID: the document and the amount offset.</summary>
    Private Shared Sub Offset(ByVal frm As Form, ByVal id As String, ByVal amount As Decimal)
        Dim bm As BindingManagerBase = CType(Member(frm, "bmDetail"), BindingManagerBase)
        bm.AddNew()
        Dim row As DataRowView = CType(bm.Current, DataRowView)
        row(1) = id : row("Balance") = amount
        bm.EndCurrentEdit()
    End Sub

    ''' <summary>What frmSelectID lists for the supplier or customer: document → amount still open.</summary>
    Private Shared Function OpenItems(ByVal formName As String, ByVal id As String) As Dictionary(Of String, Integer)
        Dim open As New Dictionary(Of String, Integer)
        Using dlg As New SBPWin.frmSelectID(formName)
            If formName = "frmAccountPayable" Then dlg.SupplierID = id Else dlg.CustomerID = id
            dlg.Show()
            Dim grid As DataGrid = CType(Member(dlg, "DataGrid1"), DataGrid)
            Dim bm As BindingManagerBase = dlg.BindingContext(grid.DataSource, grid.DataMember)
            For i As Integer = 0 To bm.Count - 1
                bm.Position = i
                Handle(dlg, "bnOK_Click")
                open.Add(If(formName = "frmAccountPayable", dlg.PurchaseID, dlg.DeliveryID), dlg.BalanceAmount)
            Next
        End Using
        Return open
    End Function

    ''' <summary>The rows the report viewer shows after the dialog's OK, table by table.</summary>
    Private Shared Function Report(ByVal dlg As Form) As DataSet
        dlg.Show()
        Try
            Dim shown As List(Of String) = AnswerYes(Sub() CType(Member(dlg, "bnOK"), Button).PerformClick())
            Dim rf As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "ReportForm")
            Dim rpt As Object = CType(Member(rf, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource
            Dim data As DataSet = CType(Member(rpt, "Data"), DataSet)
            rf.Close()
            Assert.That(shown, Has.None.Contains("錯誤"), dlg.Text)
            Return data
        Finally
            dlg.Close()
        End Try
    End Function

    Private Shared Function Paid(ByVal id As String) As Decimal
        Return CDec(Scalar("SELECT Paid FROM PurchaseMaster WHERE PurchaseID = '" & id & "'"))
    End Function

    ''' <summary>
    ''' Payment 2017/07/03: cash 1000, cheque 500 on B17, discount 20, new prepayment 200 = 1720,
    ''' offset against 17P01 (1200 open) and 17P02 (520 of 800). Changed to 17P02 500 and no
    ''' discount; then a second payment drawing 150 of the prepayment is saved and deleted.
    ''' </summary>
    <Test, Order(1)>
    Public Sub AP110PaysOffsetsChangesAndDeletes()
        Dim frm As Form = Open("AP110 付款沖帳")
        Try
            Assert.AreEqual(New String() {"17P00", "17P01", "17P02"}, OpenItems("frmAccountPayable", "AP17S").Keys.ToArray())
            Handle(frm, "bnAdd_Click")
            Enter(frm, "txPayDate", "2017/07/03", "txSupplierID_Validating")
            Assert.AreEqual("2017070301", CType(Member(frm, "txPaymentID"), TextBox).Text)
            Enter(frm, "txSupplierID", "AP17S", "txSupplierID_Validating")
            Assert.AreEqual("甲廠", CType(Member(frm, "lblSupplierName"), Label).Text)
            Type(frm, "txPayCash", "1000", "txPayCheck", "500", "txNoteNo", "CK170703", "txBankID", "B17", "txDiscount", "20", "txPrepaid", "200")
            Offset(frm, "17P01", 1200) : Offset(frm, "17P02", 520)
            Assert.That(AnswerMessages(Sub() Handle(frm, "bnUpdate_Click")), Has.None.Contains("錯誤"))
            Assert.AreEqual(1720D, Scalar("SELECT PayAmount FROM AccountPayableMaster WHERE PaymentID = '2017070301'"))
            Assert.AreEqual(New Decimal() {1200, 520}, {Paid("17P01"), Paid("17P02")})
            Assert.AreEqual(200D, Scalar("SELECT Prepaid FROM Supplier WHERE SupplierID = 'AP17S'"))
            Assert.AreEqual(280, OpenItems("frmAccountPayable", "AP17S")("17P02"))

            Handle(frm, "bnEdit_Click")
            Type(frm, "txDiscount", "0")
            CType(Member(frm, "bmDetail"), BindingManagerBase).Position = 1
            CType(CType(Member(frm, "bmDetail"), BindingManagerBase).Current, DataRowView)("Balance") = 500
            AnswerMessages(Sub() Handle(frm, "bnUpdate_Click"))
            Assert.AreEqual(500D, Paid("17P02"))

            ' 2017/07/10: cash 150 and 150 of the prepayment drawn against the 300 still open; the
            ' form's total (150 - 150) differs from the offsets, so it asks: No keeps the offsets out.
            Handle(frm, "bnAdd_Click")
            Enter(frm, "txPayDate", "2017/07/10", "txSupplierID_Validating")
            Enter(frm, "txSupplierID", "AP17S", "txSupplierID_Validating")
            Dim kind As ComboBox = CType(Member(frm, "cboPrepaidType"), ComboBox)
            kind.SelectedIndex = 1 : kind.DataBindings(0).WriteValue()
            Type(frm, "txPayCash", "150", "txPrepaid", "150")
            Offset(frm, "17P02", 300)
            Assert.That(AnswerMessages(Sub() Handle(frm, "bnUpdate_Click"))(0), Does.Contain("訊息"))
            Assert.AreEqual(500D, Paid("17P02"))
            AnswerYes(Sub() Handle(frm, "bnUpdate_Click"))
            Assert.AreEqual(800D, Paid("17P02"))
            Assert.AreEqual(50D, Scalar("SELECT Prepaid FROM Supplier WHERE SupplierID = 'AP17S'"))
            Assert.IsFalse(OpenItems("frmAccountPayable", "AP17S").ContainsKey("17P02"))

            ' deleting it undoes its offsets and the prepayment drawn
            AnswerYes(Sub() Handle(frm, "bnDelete_Click"))
            Assert.AreEqual(0, Scalar("SELECT COUNT(*) FROM AccountPayableMaster WHERE PaymentID = '2017071001'"))
            Assert.AreEqual(500D, Paid("17P02"))
            Assert.AreEqual(200D, Scalar("SELECT Prepaid FROM Supplier WHERE SupplierID = 'AP17S'"))
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Receipt 2017/07/05 from AR17C: cash 800, cheque 300, new advance 100 = 1200, offset against
    ''' 17D01 (1000) and 17D02 (200 of 600); a second one, deleted again, takes 17D03's 400.
    ''' </summary>
    <Test, Order(2)>
    Public Sub AR110ReceivesOffsetsAndDeletes()
        Dim frm As Form = Open("AR110 收款沖帳")
        Try
            Handle(frm, "bnAdd_Click")
            Enter(frm, "txReceiveDate", "2017/07/05", "txCustomerID_Validating")
            Assert.AreEqual("2017070501", CType(Member(frm, "txReceiveID"), TextBox).Text)
            Enter(frm, "txCustomerID", "AR17C", "txCustomerID_Validating")
            Assert.AreEqual("乙客", CType(Member(frm, "lblCustomerName"), Label).Text)
            Type(frm, "txReceiveCash", "800", "txReceiveCheck", "300", "txNoteNo", "CK170705", "txBankID", "B17", "txAdvance", "100")
            Offset(frm, "17D01", 1000) : Offset(frm, "17D02", 200)
            Assert.That(AnswerMessages(Sub() Handle(frm, "bnUpdate_Click")), Has.None.Contains("錯誤"))
            Assert.AreEqual(1200D, Scalar("SELECT ReceiveAmount FROM AccountReceivableMaster WHERE ReceiveID = '2017070501'"))
            Assert.AreEqual(New Object() {1000D, 200D, 0D}, {Received("17D01"), Received("17D02"), Received("17D03")})
            Assert.AreEqual(New Object() {100D, 800D}, {Scalar("SELECT Advance FROM Customer WHERE CustomerID = 'AR17C'"), Scalar("SELECT CreditBalance FROM Customer WHERE CustomerID = 'AR17C'")})
            Assert.AreEqual(New Integer() {400, 400}, OpenItems("frmAccountReceivable", "AR17C").Values.ToArray())

            Handle(frm, "bnAdd_Click")
            Enter(frm, "txReceiveDate", "2017/07/06", "txCustomerID_Validating")
            Enter(frm, "txCustomerID", "AR17C", "txCustomerID_Validating")
            Type(frm, "txReceiveCash", "400")
            Offset(frm, "17D03", 400)
            AnswerMessages(Sub() Handle(frm, "bnUpdate_Click"))
            Assert.AreEqual(400D, Received("17D03"))
            ' a line changed before the number is changed is still saved, under the new number
            Handle(frm, "bnEdit_Click")
            CType(CType(Member(frm, "bmDetail"), BindingManagerBase).Current, DataRowView)("Balance") = 300
            Enter(frm, "txReceiveID", "2017070602", "txReceiveID_Validating")
            AnswerYes(Sub() Handle(frm, "bnUpdate_Click"))
            Assert.AreEqual(300D, Scalar("SELECT Balance FROM AccountReceivableDetail WHERE ReceiveID = '2017070602'"))
            AnswerYes(Sub() Handle(frm, "bnDelete_Click"))
            Assert.AreEqual(0D, Received("17D03"))
            Assert.AreEqual(800D, Scalar("SELECT CreditBalance FROM Customer WHERE CustomerID = 'AR17C'"))
        Finally
            frm.Close()
        End Try
    End Sub

    Private Shared Function Received(ByVal id As String) As Decimal
        Return CDec(Scalar("SELECT Received FROM DeliveryMaster WHERE DeliveryID = '" & id & "'"))
    End Function

    ''' <summary>The report of a menu node, with the dialog's boxes typed in.</summary>
    Private Function RunReport(ByVal node As String, ByVal ParamArray pairs() As String) As DataTable
        Dim dlg As Form = Open(node)
        Type(dlg, pairs)
        Return Report(dlg).Tables(0)
    End Function

    ''' <summary>The given columns of the rows where key = value, as "a,b;a,b".</summary>
    Private Shared Function Rows(ByVal t As DataTable, ByVal key As String, ByVal value As String, ByVal columns As String) As String
        Return String.Join(";", t.Select(key & " = '" & value & "'", columns.Split(","c)(0)).Select(Function(r) String.Join(",", columns.Split(","c).Select(Function(c) Text(r(c))))))
    End Function

    Private Shared Function Text(ByVal v As Object) As String
        Return If(TypeOf v Is Decimal, CDec(v).ToString("0"), Convert.ToString(v))
    End Function

    ' After AP110: payment 2017070301 of 1720 (offsets 1200 + 500); 17P00 300 and 17P02 300
    ' unpaid; prepaid 200.
    <Test, Order(3)>
    Public Sub APReportsAgreeWithThePayments()
        Assert.AreEqual("1000,500,0,200,1700,1700", Rows(RunReport("AP210 付款日報表", "txBegDate", "2017/07/01", "txEndDate", "2017/07/31"), "SupplierID", "AP17S", "PayCash,PayCheck,Discount,Prepaid,PayAmount,TotalBalance"))
        Assert.AreEqual("17P00,300;17P01,0;17P02,300", Rows(RunReport("AP220 付款對帳單", "txBegDate", "2017/05/01", "txEndDate", "2017/06/30", "txSupplierName", "甲廠"), "SupplierID", "AP17S", "PurchaseID,UnPaid"))
        Dim dlg As Form = Open("AP220 付款對帳單")
        Type(dlg, "txBegDate", "2017/05/01", "txEndDate", "2017/06/30", "txSupplierName", "甲廠")
        CType(Member(dlg, "chkBox"), CheckBox).Checked = True
        Assert.AreEqual("17P00,300;17P02,300", Rows(Report(dlg).Tables(0), "SupplierID", "AP17S", "PurchaseID,UnPaid"), "unpaid only")
        Assert.AreEqual("300,2000,1700,600", Rows(RunReport("AP230 應付帳款統計表", "txBegDate", "2017/06/01", "txEndDate", "2017/07/31", "txSupplierName", "甲廠"), "SupplierID", "AP17S", "APBeginning,APPeriod,APPay,APBalance"))
        Assert.AreEqual("200", Rows(RunReport("AP240 廠商預付款統計表", "txBegID", "AP17S", "txEndID", "AP17S"), "SupplierID", "AP17S", "Advance"))
        ' the opening balance (17P00) rides on one of the supplier's rows
        Dim t As DataTable = RunReport("AP280 應付帳款總表", "txBegDate", "2017/06/01", "txEndDate", "2017/07/31", "txSupplierName", "甲廠")
        Assert.AreEqual("17P01,1200,1200;17P02,800,500", Rows(t, "SupplierID", "AP17S", "PurchaseID,AccountPayable,Paid"))
        Assert.AreEqual(300, CInt(t.Compute("SUM(APBegging)", "SupplierID = 'AP17S'")))
    End Sub

    ' After AR110: receipt 2017070501 of 1200 (800 cash, 300 cheque, advance 100); 17D02 and 17D03
    ' 400 each still open, 17D01 settled; credit line 1500, owed 800.
    <Test, Order(4)>
    Public Sub ARReportsAgreeWithTheReceipts()
        Assert.AreEqual("800,300,100,1200,1200", Rows(RunReport("AR210 收款日報表", "txBegDate", "2017/07/01", "txEndDate", "2017/07/31"), "CustomerID", "AR17C", "ReceiveCash,ReceiveCheck,Advance,ReceiveAmount,TotalBalance"))
        Dim dlg As Form = Open("AR220 請款單")
        Type(dlg, "txBegDate", "2017/01/01", "txEndDate", "2017/07/31", "txBegID", "AR17C", "txEndID", "AR17C")
        CType(Member(dlg, "chkBox"), CheckBox).Checked = True
        CType(Member(dlg, "cboReportType"), ComboBox).SelectedIndex = 0
        Assert.AreEqual("17D02,400;17D03,400", Rows(Report(dlg).Tables(0), "CustomerID", "AR17C", "DeliveryID,UnReceive"))
        dlg = Open("AR220 請款單")
        Type(dlg, "txBegDate", "2017/01/01", "txEndDate", "2017/07/31", "txBegID", "AR17C", "txEndID", "AR17C")
        CType(Member(dlg, "cboReportType"), ComboBox).SelectedIndex = 1
        Dim t As DataTable = Report(dlg).Tables(0)
        Assert.AreEqual("AR221", t.TableName)
        Assert.AreEqual("17D01;17D02;17D03", Rows(t, "CustomerID", "AR17C", "DeliveryID"), "continuous: every sale with its lines")
        Assert.AreEqual("1000,1000,1200,800", Rows(RunReport("AR230 應收帳款統計表", "txBegDate", "2017/06/01", "txEndDate", "2017/07/31", "txCustomerName", "乙客"), "CustomerID", "AR17C", "ARBeginning,ARPeriod,ARReceive,ARBalance"))
        Assert.AreEqual("100", Rows(RunReport("AR240 預收款", "txBegID", "AR17C", "txEndID", "AR17C"), "CustomerID", "AR17C", "Advance"))
        Assert.AreEqual("1000,1000,1200", Rows(RunReport("AR280 應收帳款總表", "txBegDate", "2017/06/01", "txEndDate", "2017/07/31", "txCustomerName", "乙客"), "CustomerID", "AR17C", "ARBegging,OutAMT,Received"))
    End Sub

    ' Ageing at the end of 2017/07 by month of sale: 17D03 (July) in 0-30, 17D02 (June) in 31-60;
    ' over the credit line only once the line (1500) is below what is owed (800).
    <Test, Order(5)>
    Public Sub AgeingAndCreditLine()
        Dim dlg As Form = Open("AR250 帳齡分析表")
        Type(dlg, "txBegID", "AR17C", "txEndID", "AR17C")
        CType(Member(dlg, "cbYEAR"), ComboBox).Text = "2017" : CType(Member(dlg, "cbMonth"), ComboBox).Text = "7"
        Assert.AreEqual("400,400,0,0,0,800", Rows(Report(dlg).Tables(0), "CustomerID", "AR17C", "AR0030,AR3160,AR6190,AR9120,AR1200,ARBalance"))
        ' the dialog opens with "over the line only" ticked
        For Each c As String() In {New String() {"1500", "False", "1500,800,0"}, New String() {"1500", "True", ""}, New String() {"500", "True", "500,800,300"}}
            Exec("UPDATE Customer SET CreditLine = " & c(0) & " WHERE CustomerID = 'AR17C'")
            dlg = Open("AR290 信用額度超限明細表")
            Type(dlg, "txBegID", "AR17C", "txEndID", "AR17C")
            CType(Member(dlg, "chkBox"), CheckBox).Checked = CBool(c(1))
            Assert.AreEqual(c(2), Rows(Report(dlg).Tables(0), "CustomerID", "AR17C", "CreditLine,CreditBalance,AboveAMT"))
        Next
    End Sub

    ' The receipt list's customer filter as AR110's query hands it on, longer than nine letters.
    <Test, Order(6)>
    Public Sub ReceiptListFindsALongCustomerName()
        Exec("INSERT INTO Customer(CustomerID, CustomerAttribName) VALUES ('AR17L', N'Harbor Trading Co')")
        Exec("INSERT INTO AccountReceivableMaster(ReceiveID, ReceiveDate, CustomerID, DueDate, ReceiveType) VALUES ('17R01', '2017/07/20', 'AR17L', '2017/07/20', '0')")
        Dim receipts As New MidaTo.AccountReceiveable
        receipts.CustomerName = "Harbor Trading"
        Assert.AreEqual(1, receipts.CreateDataSet().Tables("AccountReceivableMaster").Rows.Count)
    End Sub

End Class
