Imports System.ComponentModel
Imports System.Reflection
Imports NUnit.Framework

''' <summary>
''' BA110–BA150 master files and BA210–BA250 with the customer labels, through their screens as the
''' main window opens them: records made here start with BQ, those the reports list with BR.
''' </summary>
<TestFixture>
Public Class BAJobsTests
    Inherits MidaToTestBase

    ''' <summary>
    ''' Created by the first Open and shared by every test of the fixture; it stays open until
    ''' CloseMain.
    ''' </summary>
    Private main As jalroNex.DorneVex.MainForm
    ''' <summary>
    ''' Set by Answer to the ReportSource of the last viewer it closed; ReportIDs clears it before
    ''' each OK so a previous report is never read by mistake.
    ''' </summary>
    Private report As Object
    ''' <summary>
    ''' Holds the company name as found, so CloseMain can write it back after the test rename.
    ''' </summary>
    Private strCompany As String

    <OneTimeSetUp>
    Public Sub AddRows()
        For Each t As String In {"SalesMan WHERE SalesManID", "Customer WHERE CustomerID", "Supplier WHERE SupplierID", "Product WHERE ProductID", "Bank WHERE BankID", "PurchaseDetail WHERE PurchaseID", "PurchaseMaster WHERE PurchaseID", "DeliveryDetail WHERE DeliveryID", "DeliveryMaster WHERE DeliveryID"}
            ' t.Substring(t.LastIndexOf(" ")) keeps the key column with its leading space, so
            ' "SalesMan WHERE SalesManID" becomes "DELETE FROM SalesMan WHERE SalesManID LIKE
            ' 'BQ%' OR  SalesManID LIKE 'BR%'", clearing rows left by earlier runs.
            Exec("DELETE FROM " & t & " LIKE 'BQ%' OR " & t.Substring(t.LastIndexOf(" ")) & " LIKE 'BR%'")
        Next
        For Each id As String In {"BR000001", "BR000002"}
            ' Remove(2, 4) shortens "BR000001" to "BR01", the two-digit form used for SalesMan and
            ' Bank IDs; Customer, Supplier and Product take all eight characters.
            Exec("INSERT INTO SalesMan(SalesManID, ChineseName) VALUES ('" & id.Remove(2, 4) & "', N'報表員')")
            Exec("INSERT INTO Customer(CustomerID, CustomerAttribName, CustomerAddress, Owner) VALUES ('" & id & "', N'報表客', N'台中市', N'陳')")
            Exec("INSERT INTO Supplier(SupplierID, SupplierAttribName) VALUES ('" & id & "', N'報表商')")
            Exec("INSERT INTO Product(ProductID, ProductName) VALUES ('" & id & "', N'報表品')")
            Exec("INSERT INTO Bank(BankID, BankName) VALUES ('" & id.Remove(2, 4) & "', N'報表銀行')")
        Next
        ' Read before the rename so the teardown can restore it; the reports then carry the test
        ' name, which the report and label tests check.
        strCompany = CStr(Scalar("SELECT CompanyName FROM CompanyData"))
        Exec("UPDATE CompanyData SET CompanyName = N'多恩測試公司'")
    End Sub

    <OneTimeTearDown>
    Public Sub CloseMain()
        Exec("UPDATE CompanyData SET CompanyName = N'" & strCompany & "'")
        ' main and timer are created together in Open, so if no test opened a screen there is
        ' nothing to dispose.
        If main Is Nothing Then Return
        timer.Dispose()
        main.Dispose()
    End Sub

    ''' <summary>The job's screen as a double-click on its menu node opens it in the main window.</summary>
    Private Function Open(ByVal node As String) As Form
        If main Is Nothing Then
            Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
            ' The main window reads its pictures from Resources in the current folder, as the program's.
            Dim strDir As String = Environment.CurrentDirectory
            Environment.CurrentDirectory = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "jalroNexDorneVex")
            main = New jalroNex.DorneVex.MainForm
            main.Show()
            ' The folder is restored right after Show, so only the window's construction and first
            ' showing see the program's folder.
            Environment.CurrentDirectory = strDir
            ' A Windows Forms timer ticks on the UI thread and keeps ticking inside a modal
            ' dialog's message loop, which is how Answer reaches dialogs while the action that
            ' opened them is still blocked in ShowDialog.
            timer = New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub() Answer()
            timer.Start()
        End If
        ' For the report nodes the returned form is used directly as the query dialog.
        Return OpenMenu(main, node)
    End Function

    ''' <summary>
    ''' Runs an action, noting the messages shown. While the test's windows are open, a timer acts
    ''' as the user at the screen: a query or print dialog shown modally gets fill, a report viewer
    ''' is kept in report and closed, a message box is answered Yes (No to "continue adding?"),
    ''' each after the tick so that what the answer opens is answered too.
    ''' </summary>
    Private Function Run(ByVal action As Action, Optional ByVal fill As Action(Of Form) = Nothing) As List(Of String)
        ' The fill is stored before the action runs so that Answer, ticking inside the action's
        ' modal loops, can hand it to the dialog that opens.
        Me.fill = fill
        ' shown is shared across calls, so it is cleared here and copied on return; a later Run
        ' cannot change a list already returned.
        shown.Clear()
        action()
        Return New List(Of String)(shown)
    End Function

    ''' <summary>
    ''' seen is only ever added to, so each form object is handled once, even if it stays open
    ''' across several ticks.
    ''' </summary>
    Private ReadOnly shown As New List(Of String), seen As New List(Of Form)
    Private fill As Action(Of Form), timer As Timer

    Private Sub Answer()
        ' The open forms are copied with ToList because closing a viewer or clicking a box button
        ' changes Application.OpenForms while the loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Non-modal forms, such as the main window and the job screens, are passed over; only
            ' dialogs shown modally count as questions.
            If seen.Contains(f) OrElse Not f.Modal Then Continue For
            seen.Add(f)
            If TypeOf f Is SBPWin.ReportForm Then
                ' The viewer's source is kept in report and detached before Close, and the later
                ' assertions read its Data and formula fields from report.
                report = CType(Member(f, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource
                CType(Member(f, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource = Nothing
                f.Close()
            ElseIf TypeOf f Is WINBase.FormBase Then
                ' BeginInvoke runs fill after this tick returns; if fill presses OK and that opens
                ' another modal form, a later tick answers it.
                f.BeginInvoke(fill, f)
            Else
                ' Any other modal form is taken to be a message box whose text sits in its
                ' msgbox_text member.
                shown.Add(CStr(Member(f, "msgbox_text")))
                Dim answer As String = If(shown.Last().Contains("繼續新增"), "No", "Yes")
                Dim bn As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text = answer)
                ' A box with no button labelled with the chosen answer, such as a one-button
                ' notice, gets its first button pressed.
                If bn Is Nothing Then bn = f.Controls.OfType(Of Button)().First()
                ' Posting the click lets this tick finish first, so a form that the click opens is
                ' picked up on a later tick.
                f.BeginInvoke(New Action(AddressOf bn.PerformClick))
            End If
        Next
    End Sub

    ''' <summary>Calls the form's handler for a button, e.g. bnAdd_Click.</summary>
    Private Function Click(ByVal frm As Form, ByVal handler As String, Optional ByVal fill As Action(Of Form) = Nothing) As List(Of String)
        Dim t As Type = frm.GetType()
        ' GetMethod with DeclaredOnly and NonPublic finds only handlers declared on that exact
        ' type, so the loop climbs base types until one declares the name; a name declared nowhere
        ' runs t up to Nothing and the next call throws.
        Do While t.GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly) Is Nothing
            t = t.BaseType
        Loop
        Dim m As MethodInfo = t.GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
        ' The handler receives the form as sender and EventArgs.Empty, standing in for a real
        ' click.
        Return Run(Sub() m.Invoke(frm, New Object() {frm, EventArgs.Empty}), fill)
    End Function

    ''' <summary>Types text into a box and leaves it: its Validating handler, if given, runs, then the binding takes the text.</summary>
    Private Function Enter(ByVal frm As Form, ByVal box As String, ByVal text As String, Optional ByVal handler As String = Nothing) As List(Of String)
        ' This local shown hides the field, so when no handler is given an empty list comes back
        ' and nothing is run.
        Dim tb As TextBox = CType(Member(frm, box), TextBox), shown As New List(Of String), e As New CancelEventArgs
        tb.Text = text
        If handler IsNot Nothing Then
            Dim m As MethodInfo = frm.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic)
            ' The Validating handler receives the box as sender and the same CancelEventArgs, so
            ' any Cancel it sets is seen below.
            shown = Run(Sub() m.Invoke(frm, New Object() {tb, e}))
        End If
        ' A cancelled validation leaves the data source untouched; otherwise the box's first
        ' binding writes the text through, because setting Text in code does not push it into the
        ' bound record.
        If Not e.Cancel Then tb.DataBindings(0).WriteValue()
        Return shown
    End Function

    Private Shared Function Text(ByVal frm As Form, ByVal box As String) As String
        Return CType(Member(frm, box), Control).Text
    End Function

    ''' <summary>Fills a query or report dialog's range boxes and presses its OK.</summary>
    Private Shared Function Range(ByVal begBox As String, ByVal endBox As String, ByVal begID As String, ByVal endID As String) As Action(Of Form)
        ' The returned action is what Answer invokes on the dialog, so the boxes are filled and OK
        ' is pressed only once the dialog is showing.
        Return Sub(f)
                   CType(Member(f, begBox), Control).Text = begID
                   CType(Member(f, endBox), Control).Text = endID
                   CType(Member(f, "bnOK"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Finds BQ* through the query dialog, then browses first to last through each ID box: no question on the way.</summary>
    Private Sub FindAndBrowse(ByVal frm As Form, ByVal begBox As String, ByVal endBox As String, ByVal idBox As String, ByVal ParamArray ids() As String)
        ' "BQ" to "BQ999999" covers every ID these tests make, and setup deleted older BQ rows, so
        ' the count below equals the records made here.
        Click(frm, "bnLookup_Click", Range(begBox, endBox, "BQ", "BQ999999"))
        Assert.AreEqual(ids.Length, CType(Member(frm, "BMaster"), BindingManagerBase).Count)
        Click(frm, "bnFirst_Click")
        For Each id As String In ids
            Assert.AreEqual(id, Text(frm, idBox))
            ' The same ID is written back through the binding, and then Next must raise no
            ' message, including from the last record.
            Enter(frm, idBox, id)
            Assert.IsEmpty(Click(frm, "bnNext_Click"))
        Next
    End Sub

    <Test>
    Public Sub BA110SalesManAddsChangesFindsBrowsesAndDeletes()
        Dim frm As Form = Open("BA110 業務員資料維護")
        Try
            For Each name As String In {"王小明", "李大同"}
                Click(frm, "bnAdd_Click")
                ' CheckSalesManID must accept the number proposed on Add as unused.
                Assert.IsTrue(New MidaTo.SalesMan().CheckSalesManID(Text(frm, "txSalesManID")), "a free number")
                ' Typing the prefix "BQ" and pressing the find-number button fills in the next
                ' free ID with that prefix: BQ01 for the first name and BQ02 for the second,
                ' because setup removed all BQ rows.
                Enter(frm, "txSalesManID", "BQ")
                Click(frm, "butFindNo_Click")
                Enter(frm, "txChineseName", name)
                Assert.Contains("資料更新完成!", Click(frm, "bnUpdate_Click"))
            Next
            ' After the loop the second record, BQ02, is current, so the edit below changes it.
            Assert.AreEqual("李大同", Scalar("SELECT ChineseName FROM SalesMan WHERE SalesManID = 'BQ02'"))
            Click(frm, "bnEdit_Click")
            Enter(frm, "txEnglishName", "Lee")
            Click(frm, "bnUpdate_Click")
            Assert.AreEqual("Lee", Scalar("SELECT EnglishName FROM SalesMan WHERE SalesManID = 'BQ02'"))
            ' Delete removes the current record after the browse, leaving one of the two BQ rows.
            FindAndBrowse(frm, "txBegID", "txEndID", "txSalesManID", "BQ01", "BQ02")
            Click(frm, "bnDelete_Click")
            Assert.AreEqual(1, Scalar("SELECT COUNT(*) FROM SalesMan WHERE SalesManID LIKE 'BQ%'"))
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>BA120 and BA130 follow one pattern; the second record copies the first by its 統一編號.</summary>
    <TestCase("BA120 客戶資料維護", "Customer", "txSalesManID_Validating", "txCustomerAddress", "txContactPhone1", "53212539")>
    <TestCase("BA130 廠商資料維護", "Supplier", "txSupplierAttribName_Validating", "txCompanyAddress", "txPhone1", "22099131")>
    Public Sub BA120CustomerAndBA130SupplierCheckNumbersCopyAndKeep(ByVal node As String, ByVal kind As String, ByVal check As String, ByVal address As String, ByVal phone As String, ByVal unifyNo As String)
        Dim frm As Form = Open(node)
        Try
            Click(frm, "bnAdd_Click")
            ' Customer and Supplier IDs take six digits after the prefix, so the first free one is
            ' BQ000001.
            Enter(frm, "tx" & kind & "ID", "BQ")
            Click(frm, "butFindNo_Click")
            Assert.AreEqual("BQ000001", Text(frm, "tx" & kind & "ID"))
            ' Only the first message is checked, with StartsWith; "12345678" fails the
            ' unified-number check, while unifyNo passes with no message at all.
            Assert.That(Enter(frm, "txInvoiceNo", "12345678", check)(0), Does.StartWith("統一編號邏輯檢查錯誤"))
            Assert.IsEmpty(Enter(frm, "txInvoiceNo", unifyNo, check))
            ' The two ID numbers differ only in the last character, so the check turns on that
            ' final digit.
            Assert.That(Enter(frm, "txRocID", "A123456788", check)(0), Does.StartWith("身份證字號邏輯檢查錯誤"))
            Assert.IsEmpty(Enter(frm, "txRocID", "A123456789", check))
            Enter(frm, "tx" & kind & "AttribName", "甲方", check)
            Enter(frm, address, "台北市中山路1號", check)
            Click(frm, "bnUpdate_Click")
            ' The Name and DeliveryAddress columns were never typed; the save filled them from the
            ' attrib name and the address box.
            Assert.AreEqual("甲方|台北市中山路1號", Scalar("SELECT " & kind & "Name + '|' + DeliveryAddress FROM " & kind & " WHERE " & kind & "ID = 'BQ000001'"))

            Click(frm, "bnAdd_Click")
            Enter(frm, "tx" & kind & "ID", "BQ")
            Click(frm, "butFindNo_Click")
            ' The duplicate warning is the first message; the save below still goes ahead, and the
            ' new record ends up with the first record's attrib name and address.
            Assert.That(Enter(frm, "txInvoiceNo", unifyNo, check)(0), Does.StartWith("在" & If(kind = "Customer", "客戶", "廠商") & "檔裡已有相同的統一編號"))
            Click(frm, "bnUpdate_Click")
            ' address.Substring(2) drops "tx", turning txCustomerAddress into the CustomerAddress
            ' column and txCompanyAddress into CompanyAddress; phone is mapped the same way
            ' further down.
            Assert.AreEqual("甲方|台北市中山路1號", Scalar("SELECT " & kind & "AttribName + '|' + " & address.Substring(2) & " FROM " & kind & " WHERE " & kind & "ID = 'BQ000002'"))
            ' Edit acts on BQ000002, the record just saved.
            Click(frm, "bnEdit_Click")
            Enter(frm, phone, "02-23456789")
            Click(frm, "bnUpdate_Click")
            Assert.AreEqual("02-23456789", Scalar("SELECT " & phone.Substring(2) & " FROM " & kind & " WHERE " & kind & "ID = 'BQ000002'"))
            ' After the edit, both records are found and browsed in order, and then Delete removes
            ' the current one.
            FindAndBrowse(frm, "txBegID", "txEndID", "tx" & kind & "ID", "BQ000001", "BQ000002")
            Click(frm, "bnDelete_Click")
            Assert.AreEqual(1, Scalar("SELECT COUNT(*) FROM " & kind & " WHERE " & kind & "ID LIKE 'BQ%'"))
        Finally
            frm.Close()
        End Try
    End Sub

    <Test>
    Public Sub BA140ProductKeepsAndRecomputesStock()
        Dim frm As Form = Open("BA140 品名資料維護")
        Try
            For Each name As String In {"螺絲", "螺帽"}
                Click(frm, "bnAdd_Click")
                ' Product IDs, like customer IDs, get BQ000001 and BQ000002 from the find-number
                ' button.
                Enter(frm, "txProductID", "BQ")
                Click(frm, "butFindNo_Click")
                Enter(frm, "txProductName", name)
                Click(frm, "bnUpdate_Click")
            Next
            ' Only the name was typed, so the unit checked here is the default that the save
            ' supplies.
            Assert.AreEqual("螺帽|個", Scalar("SELECT ProductName + '|' + Unit FROM Product WHERE ProductID = 'BQ000002'"))
            ' BQ000001 gets 10 bought and 3 sold, so a recount should give 7.
            AddPurchase("BQP01", "2026/01/05", "1", "BQ000001", 10, 5)
            AddDelivery("BQD01", "2026/01/06", "1", "BQ000001", 3)
            FindAndBrowse(frm, "txBegProductID", "txEndProductID", "txProductID", "BQ000001", "BQ000002")
            ' Browsing leaves the last product current, so First goes back to BQ000001 for the
            ' price edit and the recount.
            Click(frm, "bnFirst_Click")
            Click(frm, "bnEdit_Click")
            Enter(frm, "txPrice", "12.5")
            Click(frm, "bnUpdate_Click")
            Assert.AreEqual(12.5D, Scalar("SELECT Price FROM Product WHERE ProductID = 'BQ000001'"))
            ' The recount is pressed while the record is in edit mode, and its result is read from
            ' Product.Quantity: 10 - 3 = 7.
            Click(frm, "bnEdit_Click")
            Assert.Contains("現有庫存量重整成功!!", Click(frm, "butRefresh_Click"))
            Assert.AreEqual(7D, Scalar("SELECT Quantity FROM Product WHERE ProductID = 'BQ000001'"))
            ' Last moves to BQ000002, so Delete leaves only the product that has documents.
            Click(frm, "bnLast_Click")
            Click(frm, "bnDelete_Click")
            Assert.AreEqual(1, Scalar("SELECT COUNT(*) FROM Product WHERE ProductID LIKE 'BQ%'"))
        Finally
            frm.Close()
        End Try
    End Sub

    <Test>
    Public Sub BA150BankAddsChangesFindsBrowsesAndDeletes()
        Dim frm As Form = Open("BA150 銀行資料維護")
        Try
            For Each id As String In {"BQ01", "BQ02"}
                Click(frm, "bnAdd_Click")
                ' Bank IDs are typed in full and checked by the box's own Validating handler, with
                ' no find-number step.
                Enter(frm, "txBankID", id, "txBankID_Validating")
                Enter(frm, "txBankName", "銀行" & id)
                Click(frm, "bnUpdate_Click")
            Next
            ' Edit changes BQ02, the record saved last.
            Click(frm, "bnEdit_Click")
            Enter(frm, "txBankAttribName", "支存")
            Click(frm, "bnUpdate_Click")
            Assert.AreEqual("支存|銀行BQ02", Scalar("SELECT BankAttribName + '|' + BankName FROM Bank WHERE BankID = 'BQ02'"))
            FindAndBrowse(frm, "txBegID", "txEndID", "txBankID", "BQ01", "BQ02")
            Click(frm, "bnDelete_Click")
            Assert.AreEqual(1, Scalar("SELECT COUNT(*) FROM Bank WHERE BankID LIKE 'BQ%'"))
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>A taken ID is refused on leaving the box; a save without a required field is refused and stores nothing.</summary>
    <Test>
    Public Sub TakenIDsAndEmptyRequiredFieldsAreRefused()
        ' Each row holds the menu node, the table name that box and handler names are built from,
        ' an ID inserted in setup, and the label the duplicate message starts with.
        For Each c As String() In {New String() {"BA110 業務員資料維護", "SalesMan", "BR01", "業務員"}, New String() {"BA120 客戶資料維護", "Customer", "BR000001", "客戶"},
                                   New String() {"BA130 廠商資料維護", "Supplier", "BR000001", "廠商"}, New String() {"BA140 品名資料維護", "Product", "BR000001", "品名"}, New String() {"BA150 銀行資料維護", "Bank", "BR01", "銀行"}}
            Dim frm As Form = Open(c(0))
            Try
                Click(frm, "bnAdd_Click")
                ' A taken ID gives exactly one message, the label followed by the duplicate text,
                ' and the next line checks that the box was emptied.
                Assert.AreEqual({c(3) & "編號輸入重覆"}, Enter(frm, "tx" & c(1) & "ID", c(2), "tx" & c(1) & "ID_Validating"), c(0))
                Assert.AreEqual("", Text(frm, "tx" & c(1) & "ID"), c(0))
                If c(1) = "SalesMan" Then
                    ' BR09 is free, since setup made only BR01 and BR02, so the refusal comes from
                    ' the missing name alone.
                    Enter(frm, "txSalesManID", "BR09")
                    Assert.AreEqual({"請輸入業務員姓名!!"}, Click(frm, "bnUpdate_Click"))
                ElseIf c(1) = "Bank" Then
                    ' The bank case is the reverse: it has a name but an empty ID.
                    Enter(frm, "txBankID", "")
                    Enter(frm, "txBankName", "無編號")
                    Assert.AreEqual({"銀行編號 尚未輸入"}, Click(frm, "bnUpdate_Click"))
                End If
                ' Cancel drops the pending row before the screen closes; the two queries after the
                ' loop confirm nothing was stored.
                Click(frm, "bnCancel_Click")
            Finally
                frm.Close()
            End Try
        Next
        Assert.AreEqual(0, Scalar("SELECT COUNT(*) FROM SalesMan WHERE SalesManID = 'BR09'"))
        Assert.AreEqual(0, Scalar("SELECT COUNT(*) FROM Bank WHERE BankName = N'無編號'"))
    End Sub

    ''' <summary>The viewer lists the rows of the range chosen under the company's name; a range with none lists none.</summary>
    <TestCase("BA210 業務員基本資料表", "txBegID", "txEndID", "BR01", "BR01", "BR99")>
    <TestCase("BA220 客戶基本資料表", "txBegID", "txEndID", "BR000001", "BR000001", "BR999999")>
    <TestCase("BA230 廠商基本資料表", "txBegID", "txEndID", "BR000001", "BR000001", "BR999999")>
    <TestCase("BA240 品名基本資料表", "txBegProductID", "txEndProductID", "BR000001", "BR000001", "BR999999")>
    <TestCase("BA250 銀行編號對照表", "txBegID", "txEndID", "BR01", "BR01", "BR99")>
    Public Sub BA210ToBA250ReportTheRangeChosen(ByVal node As String, ByVal begBox As String, ByVal endBox As String, ByVal begID As String, ByVal endID As String, ByVal noneID As String)
        Dim dlg As Form = Open(node)
        Try
            ' Setting both the beginning and the end to the first ID gives exactly one row,
            ' carrying that ID.
            Assert.AreEqual(New String() {begID}, ReportIDs(dlg, begBox, endBox, begID, endID))
            ' The formula text keeps its quotes around the name set in AddRows.
            Assert.AreEqual("'多恩測試公司'", CType(report, CrystalDecisions.CrystalReports.Engine.ReportDocument).DataDefinition.FormulaFields("CompanyName").Text)
            ' The report's Title is the job code, the first five characters of the node, e.g.
            ' "BA210".
            Assert.AreEqual(node.Substring(0, 5), Member(report, "Title"))
            ' noneID (BR99 or BR999999) was never inserted, so the range is empty and so is the
            ' table.
            Assert.IsEmpty(ReportIDs(dlg, begBox, endBox, noneID, noneID))
        Finally
            dlg.Close()
        End Try
    End Sub

    ''' <summary>BA221/BA222 from frmCustomer's label button: the customers of the range, with the address and receiver chosen.</summary>
    <Test>
    Public Sub CustomerLabelsReportTheRangeChosen()
        Dim frm As Form = Open("BA120 客戶資料維護")
        Try
            Dim ids As String() = Nothing
            ' The label button shows its dialog modally; Answer passes it this fill, which picks
            ' the first receiver, runs the report through ReportIDs and closes the dialog so that
            ' butLabel_Click returns.
            Click(frm, "butLabel_Click", Sub(dlg)
                                             CType(Member(dlg, "cboReceiver"), ComboBox).SelectedIndex = 0
                                             ' The nested Run resets fill to Nothing, which does
                                             ' no harm because the label dialog is already in
                                             ' seen; the viewer is captured whatever fill holds.
                                             ids = ReportIDs(dlg, "txBegID", "txEndID", "BR000001", "BR000002")
                                             dlg.Close()
                                         End Sub)
            Assert.AreEqual(New String() {"BR000001", "BR000002"}, ids)
            Dim formulas As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions = CType(report, CrystalDecisions.CrystalReports.Engine.ReportDocument).DataDefinition.FormulaFields
            ' With receiver index 0, the Receiver formula points at the customer's OWNER column.
            Assert.AreEqual({"'多恩測試公司'", "{Customer.OWNER}"}, {formulas("CompanyName").Text, formulas("Receiver").Text})
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>The first column of the rows the viewer showed after the dialog's OK.</summary>
    Private Function ReportIDs(ByVal dlg As Form, ByVal begBox As String, ByVal endBox As String, ByVal begID As String, ByVal endID As String) As String()
        CType(Member(dlg, begBox), Control).Text = begID
        CType(Member(dlg, endBox), Control).Text = endID
        ' Clearing report first means that a viewer which never opens leaves Nothing rather than
        ' the previous report.
        report = Nothing
        ' Run wraps the click so that the viewer opened by OK is caught by Answer and its source
        ' lands in report.
        Run(Sub() CType(Member(dlg, "bnOK"), Button).PerformClick())
        Dim ds As DataSet = CType(Member(report, "Data"), DataSet)
        ' The first column of each row is read as a string, in table order.
        Return ds.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
    End Function
End Class
