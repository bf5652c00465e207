Imports System.Reflection
Imports NUnit.Framework

''' <summary>
''' BA140, BA150 and BA230 as a user at the screen meets them: records added one after the other,
''' the Tab key through the boxes, and the report dialog's own buttons. Records made here start
''' with BS; the bank list starts empty.
''' </summary>
<TestFixture>
Public Class MasterFileScreenTests
    Inherits MidaToTestBase

    <OneTimeSetUp>
    Public Sub RemoveEarlierRuns()
        Exec("DELETE FROM Product WHERE ProductID LIKE 'BS%'")
        Exec("DELETE FROM Supplier WHERE SupplierID LIKE 'BS%'")
        Exec("DELETE FROM Bank")
        Exec("INSERT INTO Supplier(SupplierID, SupplierAttribName) VALUES ('BS000001', N'表內商')")
        Exec("INSERT INTO Supplier(SupplierID, SupplierAttribName) VALUES ('BS000002', N'表外商')")
    End Sub

    Private Shared Function Box(ByVal frm As Form, ByVal name As String) As Control
        Return CType(Member(frm, name), Control)
    End Function

    ''' <summary>Types into the box that has the focus and presses Tab, which the form takes in ProcessTabKey.</summary>
    Private Shared Function TypeAndTab(ByVal frm As Form, ByVal text As String) As List(Of String)
        frm.ActiveControl.Text = text
        Return AnswerMessages(Sub() GetType(Form).GetMethod("ProcessTabKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, New Object() {True}))
    End Function

    ''' <summary>The second product starts from its own empty name and unit 個, not from the first one's.</summary>
    <Test>
    Public Sub BA140ProductsAddedOneAfterTheOtherKeepTheirOwnNameAndUnit()
        Dim frm As New SBPWin.frmProduct
        frm.Show()
        Try
            For Each p As String() In {New String() {"甲品", "箱"}, New String() {"乙品", Nothing}}
                Handle(frm, "bnAdd_Click")
                Box(frm, "txProductID").Text = "BS"
                Handle(frm, "butFindNo_Click")
                Assert.AreEqual({"", "個"}, {Box(frm, "txProductName").Text, Box(frm, "txUnit").Text})
                Box(frm, "txProductName").Text = p(0)
                If p(1) IsNot Nothing Then Box(frm, "txUnit").Text = p(1)
                Handle(frm, "bnUpdate_Click")
            Next
            Assert.AreEqual({"甲品|箱", "乙品|個"}, {Scalar("SELECT ProductName + '|' + Unit FROM Product WHERE ProductID = 'BS000001'"), Scalar("SELECT ProductName + '|' + Unit FROM Product WHERE ProductID = 'BS000002'")})
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>Tab from the last box skips the list while a bank is added; a taken ID gets its message.</summary>
    <Test>
    Public Sub BA150BanksAddedWithTabIntoAnEmptyListAndATakenIDRefused()
        Dim frm As New SBPWin.frmBank
        frm.Show()
        Try
            For Each id As String In {"BS01", "BS02"}
                Handle(frm, "bnAdd_Click")
                Box(frm, "txBankID").Select()
                TypeAndTab(frm, id)
                TypeAndTab(frm, "簡" & id)
                TypeAndTab(frm, "銀行" & id)
                Handle(frm, "bnUpdate_Click")
            Next
            Assert.AreEqual(2, Scalar("SELECT COUNT(*) FROM Bank WHERE BankName = N'銀行' + BankID AND BankAttribName = N'簡' + BankID"))
            Handle(frm, "bnAdd_Click")
            Box(frm, "txBankID").Select()
            Assert.That(TypeAndTab(frm, "BS01"), Has.Some.Contains("編輯錯誤"))
            Assert.AreEqual("", Box(frm, "txBankID").Text)
            Handle(frm, "bnCancel_Click")
        Finally
            frm.Close()
        End Try
        Assert.AreEqual(2, Scalar("SELECT COUNT(*) FROM Bank"))
    End Sub

    ''' <summary>After 載入 the bank list still shows its three columns.</summary>
    <Test>
    Public Sub BA150BankListKeepsItsColumnsAfterLoad()
        Dim frm As New SBPWin.frmBank
        frm.Show()
        Try
            Handle(frm, "bnLoad_Click")
            Dim grid As DataGrid = CType(Member(frm, "DataGrid1"), DataGrid)
            Assert.AreEqual({"銀行編號", "銀行簡稱", "銀行名稱"}, grid.TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle)().Select(Function(c) c.HeaderText).ToArray())
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>A click at the middle of 確定 reaches it, and the report lists the range.</summary>
    <Test>
    Public Sub BA230OKCanBeClickedAndPrintsTheRange()
        Dim dlg As New SBPWin.frmSupplierDlg
        dlg.Show()
        Try
            Box(dlg, "txBegID").Text = "BS000001"
            Box(dlg, "txEndID").Text = "BS000001"
            Dim bnOK As Control = Box(dlg, "bnOK")
            Dim hit As Control = dlg.GetChildAtPoint(New Point(bnOK.Left + bnOK.Width \ 2, bnOK.Top + bnOK.Height \ 2))
            Assert.AreSame(bnOK, hit)
            Dim ids As String() = Nothing
            AnswerModals(Sub() CType(hit, Button).PerformClick(),
                         Sub(f)
                             If Not TypeOf f Is SBPWin.ReportForm Then Exit Sub
                             Dim ds As DataSet = CType(Member(CType(Member(f, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource, "Data"), DataSet)
                             ids = ds.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray()
                             f.Close()
                         End Sub)
            Assert.AreEqual({"BS000001"}, ids)
        Finally
            dlg.Close()
        End Try
    End Sub
End Class
