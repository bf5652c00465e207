Imports System.IO
Imports NUnit.Framework

''' <summary>
''' TL100 parameters, TL200 document check, TL300/TL301 backup and restore (and the exit
''' reminder), TL400 HyperWeb transfers and TL500 vouchers, through the forms as MainForm opens
''' them, on documents of 2061.
''' </summary>
<TestFixture>
Public Class TLJobsTests
    Inherits MidaToTestBase

    ''' <summary>
    ''' Runs an action and answers every modal window it opens: the password dialog with pw (""
    ''' = none), the backup screen of the exit reminder by noting its file and closing it, any other
    ''' box with Yes (or OK). Returns the texts shown. The wait window closes itself.
    ''' </summary>
    Private Shared Function Answer(ByVal action As Action, Optional ByVal pw As String = "") As List(Of String)
        ' seen keeps each window from being answered twice when the callback sees the same window
        ' again while it is still open.
        Dim shown As New List(Of String), seen As New List(Of Form)
        AnswerModals(action, Sub(f)
                                 ' The wait window closes by itself, so it is neither answered nor
                                 ' recorded.
                                 If seen.Contains(f) OrElse TypeOf f Is WINBase.frmWait2 Then Exit Sub
                                 seen.Add(f)
                                 If TypeOf f Is WINBase.frmDbPassword Then
                                     ' The password box is ticked only when pw is not empty, so pw
                                     ' = "" answers the dialog as "no password".
                                     CType(Member(f, "chkPassword"), CheckBox).Checked = pw <> ""
                                     CType(Member(f, "txtPassword"), TextBox).Text = pw
                                     CType(Member(f, "butOK"), Button).PerformClick()
                                 ElseIf TypeOf f Is SBPWin.frmTL300 Then
                                     ' The exit reminder opens the backup screen; the test records
                                     ' only its file path and closes it.
                                     shown.Add(CType(Member(f, "txtFilePath1"), TextBox).Text)
                                     f.Close()
                                 Else
                                     shown.Add(CStr(Member(f, "msgbox_text")))
                                     ' Setting DialogResult closes a modal box, so any question is
                                     ' answered Yes and its text is recorded first.
                                     f.DialogResult = DialogResult.Yes
                                 End If
                             End Sub)
        Return shown
    End Function

    Private Shared Function Click(ByVal frm As Form, ByVal button As String, Optional ByVal pw As String = "") As List(Of String)
        ' The click runs inside Answer, so any windows it opens are answered before Click returns
        ' their texts.
        Return Answer(Sub() CType(Member(frm, button), Button).PerformClick(), pw)
    End Function

    ''' <summary>
    ''' Fields come in name/value pairs: ("txBegDate", "a", "txEndDate", "b") sets two controls; an
    ''' odd count makes fields(i + 1) run past the end and throw.
    ''' </summary>
    Private Shared Sub SetText(ByVal frm As Form, ByVal ParamArray fields() As String)
        For i As Integer = 0 To fields.Length - 1 Step 2
            CType(Member(frm, fields(i)), Control).Text = fields(i + 1)
        Next
    End Sub

    <OneTimeSetUp>
    Public Sub RemoveEarlierRuns()
        For Each strTable As String In {"PurchaseDetail", "PurchaseMaster", "DeliveryDetail", "DeliveryMaster", "AccountPayableDetail", "AccountPayableMaster"}
            ' Payment tables are keyed by PaymentID, and the others take the name without Detail
            ' or Master plus ID, so PurchaseDetail gives PurchaseID; each detail table comes
            ' before its master in the list.
            Exec("DELETE FROM " & strTable & " WHERE " & IIf(strTable.StartsWith("Account"), "PaymentID", strTable.Replace("Detail", "").Replace("Master", "") & "ID").ToString & " LIKE '2061%'")
        Next
        Exec("DELETE FROM Voucher WHERE VoucID LIKE '2061%'")
        ' Products are found by the TL61 code prefix or by the HW61 linked code that the transfer
        ' test sets.
        Exec("DELETE FROM Product WHERE ProductID LIKE 'TL61%' OR HProductID LIKE 'HW61%'")
        For Each strTable As String In {"Supplier", "Customer", "Bank"}
            Exec("DELETE FROM " & strTable & " WHERE " & strTable & "ID = 'TL61'")
        Next
    End Sub

    Private Shared Function Grid(ByVal frm As Form, ByVal name As String) As DataTable
        Dim dg As DataGrid = CType(Member(frm, name), DataGrid)
        ' A DataGrid is bound to a DataSet plus a DataMember, so the shown rows are the table that
        ' DataMember names.
        Return CType(dg.DataSource, DataSet).Tables(dg.DataMember)
    End Function

    Private Shared Function Headers(ByVal frm As Form, ByVal name As String) As String()
        ' Headers come from the first table style; comparing them before and after a reselect
        ' shows whether the style was kept.
        Return CType(Member(frm, name), DataGrid).TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle)().Select(Function(c) c.HeaderText).ToArray()
    End Function

    <Test>
    Public Sub TL100KeepsTheCompanyParameters()
        Dim frm As New SBPWin.frmTL100
        frm.Show()
        SetText(frm, "txTel", "02-2061-0001", "txAddress", "台北市測試路 61 號", "txIndustryID", "03")
        CType(Member(frm, "chUseHyperWeb"), CheckBox).Checked = True
        ' OK must show exactly one message, the success text, and nothing else.
        Assert.AreEqual({"更新成功!!"}, Click(frm, "bnOK"))
        frm.Close()
        frm = New SBPWin.frmTL100
        frm.Show()
        ' A new form reloads from the database, so equal texts prove the values were stored and
        ' not just kept on the form.
        Assert.AreEqual({"02-2061-0001", "台北市測試路 61 號", "03"}, {"txTel", "txAddress", "txIndustryID"}.Select(Function(c) CType(Member(frm, c), TextBox).Text).ToArray(), "kept")
        Assert.IsTrue(CType(Member(frm, "chUseHyperWeb"), CheckBox).Checked)
        Assert.IsTrue(CBool(New SBPDAL.SetParameter().UseHyperWeb), "what the screens' HyperWeb fields follow")
        ' The switch is set back off, so later tests start with the linked database unused.
        CType(Member(frm, "chUseHyperWeb"), CheckBox).Checked = False
        Click(frm, "bnOK")
        frm.Close()
    End Sub

    ''' <summary>TL200 over January 2061: a sound purchase, sale and payment, and one of each made wrong.</summary>
    <Test>
    Public Sub TL200ListsOnlyTheDocumentsMadeInconsistent()
        Exec("INSERT INTO Supplier(SupplierID, SupplierAttribName) VALUES ('TL61', N'檢查廠商')")
        Exec("INSERT INTO Customer(CustomerID, CustomerAttribName) VALUES ('TL61', N'檢查客戶')")
        Exec("INSERT INTO Product(ProductID, ProductName, Unit) VALUES ('TL61X', N'檢查品', N'個')")
        AddPurchase("2061010101", "2061/01/01", "1", "TL61X", 10, 10)
        AddPurchase("2061010201", "2061/01/02", "1", "TL61X", 10, 10)
        ' Both purchases get the same supplier and totals; the next UPDATE then changes only the
        ' second purchase's SubTotal and Amount, so it alone should fail the subtotal check.
        Exec("UPDATE PurchaseMaster SET SupplierID = 'TL61', SubTotal = 100, ValueAddTax = 5, Amount = 105 WHERE PurchaseID LIKE '2061010%'")
        Exec("UPDATE PurchaseMaster SET SubTotal = 90, Amount = 95 WHERE PurchaseID = '2061010201'")
        AddDelivery("2061011101", "2061/01/11", "1", "TL61X", 2)
        AddDelivery("2061011201", "2061/01/12", "1", "TL61X", 2)
        Exec("UPDATE DeliveryMaster SET CustomerID = 'TL61' WHERE DeliveryID LIKE '2061011%'")
        ' Removing the second delivery's details leaves a master with no lines, the delivery fault
        ' expected below.
        Exec("DELETE FROM DeliveryDetail WHERE DeliveryID = '2061011201'")
        ' The second payment names supplier TL99, which is never inserted, so the check reports it
        ' as a missing supplier.
        Exec("INSERT INTO AccountPayableMaster(PaymentID, PayDate, SupplierID, PayCash, PayAmount, TotalBalance) VALUES ('2061012101', '2061/01/21', 'TL61', 105, 105, 105), ('2061012201', '2061/01/22', 'TL99', 50, 50, 50)")
        Exec("INSERT INTO AccountPayableDetail(PaymentID, PurchaseID, Balance) VALUES ('2061012101', '2061010101', 105), ('2061012201', '2061010201', 50)")

        Dim frm As New SBPWin.frmTL200
        frm.Show()
        SetText(frm, "txBegDate", "2061/01/01", "txEndDate", "2061/01/31")
        Assert.IsEmpty(Click(frm, "bnOK"))
        ' The report opens as a separate form; the last ReportForm is the one this click opened.
        Dim rf As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) TypeOf f Is SBPWin.ReportForm)
        Dim rpt As Object = CType(Member(rf, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource
        Dim faults = CType(Member(rpt, "Data"), DataSet).Tables("TL200").Rows.Cast(Of DataRow)().Select(Function(r) r("DocID").ToString & " " & r("ErrorMsg").ToString)
        rf.Close()
        ' The expected order is purchase, delivery, payment, with one fault each; the sound
        ' documents must not appear.
        Assert.AreEqual({"2061010201 小計與明細金額合計不符", "2061011201 無明細資料", "2061012201 廠商不存在"}, faults.ToArray())

        CType(Member(frm, "cboCheckTable"), ComboBox).SelectedIndex = 3
        ' The check object is built with the form's CheckTable, so it shows what the form passes
        ' once entry 3 is chosen: only the one payment fault.
        Dim chk As New MidaTo.TLReport With {.BegDate = "2061/01/01", .EndDate = "2061/01/31", .CheckTable = CType(frm, SBPWin.frmTL200).CheckTable}
        Assert.AreEqual(1, chk.CreateDataset().Tables("TL200").Rows.Count, "payments only")
        frm.Close()
    End Sub

    ''' <summary>
    ''' TL300 backs the database up with and without a password; TL301 refuses a wrong password
    ''' (-1) and a missing file (-2) and brings back a row changed after the backup; the exit
    ''' reminder opens TL300 with its file named.
    ''' </summary>
    <Test>
    Public Sub TL300AndTL301RoundTrip()
        ' The process ID keeps the folder apart from other runs on the same machine.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "tl61-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(dir)
        Dim plain As String = Path.Combine(dir, "plain.HDB"), locked As String = Path.Combine(dir, "locked.HDB")
        Exec("INSERT INTO Bank(BankID, BankName) VALUES ('TL61', 'before')")
        ' Each pair is a file and the password given in the password dialog: the first backup has
        ' none, the second pw61.
        For Each backup As String() In {New String() {plain, ""}, New String() {locked, "pw61"}}
            Dim frm As New SBPWin.frmTL300
            frm.Show()
            SetText(frm, "txtPwd", "sa")
            ' Backing up follows a successful connection test, so the test button runs first.
            Assert.AreEqual({"測試連線成功"}, Click(frm, "butTest"))
            SetText(frm, "txtFilePath1", backup(0))
            StringAssert.StartsWith("資料備份成功", Click(frm, "butBackup", backup(1)).Last())
            frm.Close()
        Next
        Assert.IsTrue(File.Exists(plain))
        ' The change after the backup is what a successful restore must undo.
        Exec("UPDATE Bank SET BankName = 'after' WHERE BankID = 'TL61'")

        Dim restore As New SBPWin.frmTL301
        restore.Show()
        SetText(restore, "txtPwd", "sa")
        Click(restore, "butTest")
        SetText(restore, "txtFilePath1", locked)
        ' A wrong password for the locked file must be refused with a password message.
        StringAssert.Contains("密碼錯誤", Click(restore, "butBackup", "wrong").Last(), "-1")
        SetText(restore, "txtFilePath1", Path.Combine(dir, "none.HDB"))
        ' A file that does not exist must fail, and neither failed restore may touch the data, as
        ' the next check shows.
        StringAssert.StartsWith("資料還原失敗", Click(restore, "butBackup").Last(), "-2")
        Assert.AreEqual("after", Scalar("SELECT BankName FROM Bank WHERE BankID = 'TL61'"))
        SetText(restore, "txtFilePath1", locked)
        StringAssert.StartsWith("資料還原成功", Click(restore, "butBackup", "pw61").Last())
        restore.Close()
        Assert.AreEqual("before", Scalar("SELECT BankName FROM Bank WHERE BankID = 'TL61'"), "back as it was")

        Dim param As New SBPDAL.SetParameter
        ' A last backup two days ago makes closing the main window open the reminder, and the
        ' stored path puts the suggested file in the test folder.
        param.UpdateSingleParameter("sysLastBackDB", Now.AddDays(-2).ToString)
        param.UpdateSingleParameter("sysLastBackPath", dir)
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
        Using main As New jalroNex.DorneVex.MainForm
            main.Show()
            ' The close handler is private, so it is called by reflection with the form as sender;
            ' Answer records the path from the backup screen the reminder opens.
            Dim shown As List(Of String) = Answer(Sub() main.GetType().GetMethod("lblClose_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main, {main, EventArgs.Empty}))
            StringAssert.StartsWith(Path.Combine(dir, "DorneVexSBP"), shown.Last(), "the reminder names the file")
        End Using
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' TL400 against a HyperWeb database of its own: the test button refuses a wrong server; each
    ''' transfer reports what it moved, and a second run of the orders moves nothing.
    ''' </summary>
    <Test>
    Public Sub TL400MovesEachRangeAndCountsIt()
        ' A per-process name keeps the second database apart from other runs.
        Dim hyperWeb As String = "HyperWebTest" & Process.GetCurrentProcess().Id
        Dim helper As New InstallDataBase.SQLHelper With {.AuthMode = "2", .LoginUser = "sa", .Password = "sa", .Server = "(local)"}
        ' The schema script is read from the stubs folder two levels above the test output and run
        ' into the new database.
        InstallDataBase.sqlScript.sqlString = File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "stubs", "HyperWeb", "HyperWeb.sql"))
        Assert.IsTrue(helper.AppendData(hyperWeb, "HyperWeb.sql"))
        Dim test As New SBPWin.frmTestHyperWeb With {.DataBaseName = hyperWeb}
        test.Show()
        ' Port 1 is a wrong server, so the test shows no message and leaves OK disabled.
        SetText(test, "txtServer", "localhost,1", "txtUser", "sa", "txtPwd", "sa")
        Assert.IsEmpty(Click(test, "butTest"))
        Assert.IsFalse(CType(Member(test, "butOK"), Button).Enabled, "a wrong connection is refused")
        SetText(test, "txtServer", "(local)")
        Click(test, "butTest")
        Click(test, "butOK")
        ' The connection string from the test form is stored as the parameter the transfer form
        ' reads.
        Dim param As New SBPDAL.SetParameter With {.HyperWebString = test.DBConnectionString}
        param.UpdateSingleParameter()
        Using cnn As New SqlClient.SqlConnection(test.DBConnectionString)
            cnn.Open()
            ' The order line asks for 2 of HW61A at 50, and HW61C exists only in the second
            ' database, so the product transfer must bring it in.
            For Each sql As String In {"INSERT INTO ModelList VALUES (1, N'文具')", "INSERT INTO Products(ProductID, ProductName, ItemSpec, Unit, Price) VALUES ('HW61C', N'網路品', N'S61', N'個', 40)",
                                       "INSERT INTO Orders VALUES ('ORD61', '2061/03/01', 'TL61', N'台北', '')", "INSERT INTO OrderDetail VALUES ('ORD61', 1, 'HW61A', 2, 50)"}
                Call New SqlClient.SqlCommand(sql, cnn).ExecuteNonQuery()
            Next
        End Using
        ' TL61A and TL61B link to HW61A and HW61B; the first transfer moves both, which is where
        ' the count of 2 comes from.
        Exec("INSERT INTO Product(ProductID, ProductName, Unit, Price, HProductID, HItemSpec) VALUES ('TL61A', N'轉出品', N'個', 50, 'HW61A', N'S61'), ('TL61B', N'轉出品二', N'個', 60, 'HW61B', '')")
        AddPurchase("2061020101", "2061/02/01", "1", "TL61A", 5, 30)

        Dim frm As New SBPWin.frmTL400
        frm.Show()
        Dim tabs As TabControl = CType(Member(frm, "TabControl1"), TabControl)
        SetText(frm, "txBegHProductID", "HW61A", "txEndHProductID", "HW61B")
        StringAssert.Contains("產品共 2 項；規格共 2 種", Click(frm, "bnOK").Last())
        tabs.SelectedIndex = 1
        SetText(frm, "txBegPurchaseID", "2061020101", "txEndPurchaseID", "2061020199")
        StringAssert.Contains("共轉了 1 張產品入庫單", Click(frm, "bnOK").Last())
        tabs.SelectedIndex = 2
        SetText(frm, "txBegHProductID2", "HW61C", "txEndHProductID2", "HW61C")
        StringAssert.Contains("共轉了 1 項產品", Click(frm, "bnOK").Last())
        ' A product brought in from the second database gets a new ID starting with SYS.
        StringAssert.StartsWith("SYS", CStr(Scalar("SELECT ProductID FROM Product WHERE HProductID = 'HW61C'")))
        tabs.SelectedIndex = 3
        SetText(frm, "txOrderBegNo", "ORD61", "txOrderEndNo", "ORD61")
        StringAssert.Contains("共轉了 1 張訂單", Click(frm, "bnOK").Last())
        ' A second run over the same order range moves none, so an order is carried over once
        ' only.
        StringAssert.Contains("共轉了 0 張訂單", Click(frm, "bnOK").Last(), "carried over once")
        ' The order line named HW61A, and the delivery made from it holds TL61A, the local product
        ' linked to that code.
        Assert.AreEqual("TL61A", Scalar("SELECT d.ProductID FROM DeliveryDetail d JOIN DeliveryMaster m ON m.DeliveryID = d.DeliveryID WHERE m.CustomerOrderNo = 'ORD61'"))
        frm.Close()
        ' Pooled connections keep the database in use, so the pools are cleared before the DROP.
        SqlClient.SqlConnection.ClearAllPools()
        Exec("DROP DATABASE " & hyperWeb)
    End Sub

    ''' <summary>
    ''' TL500 lists the purchases, sales and payments of April 2061 without a voucher and writes theirs;
    ''' after 重新篩選 each list keeps the columns it had.
    ''' </summary>
    <Test>
    Public Sub TL500GivesEachListedDocumentItsVoucher()
        AddPurchase("2061040101", "2061/04/01", "1", "TL61X", 10, 10)
        Exec("UPDATE PurchaseMaster SET SubTotal = 100, ValueAddTax = 5, Amount = 105 WHERE PurchaseID = '2061040101'")
        AddDelivery("2061040201", "2061/04/02", "2", "TL61X", 1)
        Exec("UPDATE DeliveryMaster SET SubTotal = 20, ValueAddTax = 1, Amount = 21 WHERE DeliveryID = '2061040201'")
        ' Cash 100 plus discount 5 equals PayAmount 105, so the payment's voucher can balance.
        Exec("INSERT INTO AccountPayableMaster(PaymentID, PayDate, SupplierID, PayCash, Discount, PayAmount, TotalBalance) VALUES ('2061040301', '2061/04/03', 'TL61', 100, 5, 105, 105)")
        Dim frm As New SBPWin.frmAutoVouc
        frm.Show()
        Dim tabs As TabControl = CType(Member(frm, "TabControl1"), TabControl)
        ' Each entry is table, key column and document ID; entry i belongs to tab i and grid
        ' DataGrid(i + 1).
        Dim docs()() As String = {New String() {"PurchaseMaster", "PurchaseID", "2061040101"}, New String() {"DeliveryMaster", "DeliveryID", "2061040201"}, New String() {"AccountPayableMaster", "PaymentID", "2061040301"}}
        For i As Integer = 0 To 2
            tabs.SelectedIndex = i
            SetText(frm, "txBegDate", "2061/04/01", "txEndDate", "2061/04/30")
            Click(frm, "buSelect")
            ' Each tab must list only its own document for the month, read from the grid by key
            ' column.
            Assert.AreEqual({docs(i)(2)}, Grid(frm, "DataGrid" & (i + 1)).Rows.Cast(Of DataRow)().Select(Function(r) r(docs(i)(1)).ToString).ToArray())
            Dim firstColumns As String() = Headers(frm, "DataGrid" & (i + 1))
            Assert.AreEqual({"傳票轉開成功！！"}, Click(frm, "buOK"))
            Dim voucID As Object = Scalar(String.Format("SELECT VoucID FROM {0} WHERE {1} = '{2}'", docs(i)(0), docs(i)(1), docs(i)(2)))
            ' A balanced voucher has debits equal to credits, so the sum of Debit - Credit is 0.
            Assert.AreEqual(0D, Scalar("SELECT SUM(Debit - Credit) FROM Voucher WHERE VoucID = '" & CStr(voucID) & "'"), "balanced")
            ' Clearing and selecting again is the reselect step: the document now has a voucher
            ' and must drop out, while the grid keeps its designer columns.
            Click(frm, "buClear")
            SetText(frm, "txBegDate", "2061/04/01", "txEndDate", "2061/04/30")
            Click(frm, "buSelect")
            Assert.AreEqual(0, Grid(frm, "DataGrid" & (i + 1)).Rows.Count, "no longer listed")
            Assert.AreEqual(firstColumns, Headers(frm, "DataGrid" & (i + 1)), "the designer's columns after 重新篩選")
        Next
        ' The delivery added with kind "2" is booked with a debit of 20, its SubTotal, on the
        ' account item named in the query.
        Assert.AreEqual(20D, Scalar("SELECT v.Debit FROM Voucher v JOIN DeliveryMaster d ON d.VoucID = v.VoucID WHERE d.DeliveryID = '2061040201' AND v.AccItemName = N'銷貨退回'"))
        frm.Close()
    End Sub

End Class
