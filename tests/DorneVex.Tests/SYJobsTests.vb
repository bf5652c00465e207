Imports System.Reflection
Imports NUnit.Framework

''' <summary>
''' SY110-SY150 through their screens as the main window opens them, on users TSJ1, TSJ2 and
''' module QZ (with program QZ100) made here.
''' </summary>
<TestFixture>
Public Class SYJobsTests
    Inherits MidaToTestBase

    ''' <summary>
    ''' Created on the first Open and shared by every test in the fixture; it is disposed only in
    ''' CloseMain.
    ''' </summary>
    Private main As jalroNex.DorneVex.MainForm
    ''' <summary>
    ''' Holds the ReportSource of the last report viewer that Click met; the print tests read its
    ''' Data member or its formula fields.
    ''' </summary>
    Private report As Object

    <SetUp>
    Public Sub RemoveEarlierRows()
        ' Runs before each test so the fixed ids TSJ1, TSJ2, QZ and QZ100 can be inserted again
        ' without clashing.
        Exec("DELETE FROM Users WHERE UserID LIKE 'TSJ%'")
        Exec("DELETE FROM UserAuthority WHERE ProgramID = 'QZ100'")
        Exec("DELETE FROM Programs WHERE ProgramID = 'QZ100'")
        Exec("DELETE FROM Modules WHERE ModuleID = 'QZ'")
        ' SY140's test switches the principal to TSJ1, and this call resets it for the next test.
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
    End Sub

    <OneTimeTearDown>
    Public Sub CloseMain()
        If main IsNot Nothing Then main.Dispose()
    End Sub

    ''' <summary>The job's screen as a double-click on its menu node opens it in the main window.</summary>
    Private Function Open(ByVal node As String) As Form
        If main Is Nothing Then
            Dim strDir As String = Environment.CurrentDirectory
            ' The working directory is the program's folder only while the main window is built
            ' and shown, and it is restored afterwards.
            Environment.CurrentDirectory = IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "jalroNexDorneVex")
            main = New jalroNex.DorneVex.MainForm
            main.Show()
            Environment.CurrentDirectory = strDir
        End If
        Return OpenMenu(main, node)
    End Function

    ''' <summary>
    ''' Calls the form's handler (e.g. bnAdd_Click) as a click: a dialog it opens gets fill, a report
    ''' viewer is kept in report, a message box is answered Yes (No to "continue adding?").
    ''' Returns the messages shown.
    ''' </summary>
    Private Function Click(ByVal frm As Form, ByVal handler As String, Optional ByVal fill As Action(Of Form) = Nothing) As List(Of String)
        Dim t As Type = frm.GetType(), m As MethodInfo = Nothing
        Do While m Is Nothing
            ' DeclaredOnly finds a handler only on the exact type, so the loop climbs base types
            ' until one declares it; a name that no type declares ends in an exception once
            ' BaseType returns Nothing.
            m = t.GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            t = t.BaseType
        Loop
        Dim shown As New List(Of String), seen As New List(Of Form)
        AnswerModals(Sub() m.Invoke(frm, New Object() {frm, EventArgs.Empty}),
                     Sub(f)
                         ' Each window is handled once however many times the callback receives
                         ' it.
                         If seen.Contains(f) Then Exit Sub
                         seen.Add(f)
                         If TypeOf f Is SBPWin.ReportForm Then
                             ' The document is kept, then detached from the viewer before the
                             ' viewer closes.
                             report = CType(Member(f, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource
                             CType(Member(f, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource = Nothing
                             f.Close()
                         ElseIf TypeOf f Is WINBase.FormBase Then
                             Try
                                 ' When the caller passed no fill, this call throws; the error is
                                 ' recorded as a message and the dialog is closed, so the test
                                 ' does not hang on it.
                                 fill(f)
                             Catch ex As Exception
                                 shown.Add(f.Name & ": " & ex.Message)
                                 f.Close()
                             End Try
                         Else
                             ' Any other window is taken for a message box, and its text is read
                             ' from msgbox_text.
                             shown.Add(CStr(Member(f, "msgbox_text")))
                             ' The continue-adding prompt gets No so the screen does not start
                             ' another record; other prompts, such as delete confirmations, get
                             ' Yes.
                             Dim answer As String = If(shown.Last().Contains("繼續新增"), "No", "Yes")
                             Dim bn As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = answer)
                             ' A box that has neither button, such as one with only OK, gets its
                             ' first button pressed.
                             If bn Is Nothing Then bn = f.Controls.OfType(Of Button)().First()
                             bn.PerformClick()
                         End If
                     End Sub)
        Return shown
    End Function

    ''' <summary>Types into the text boxes (name, text, name, text, ...) and leaves each: its binding takes the text.</summary>
    Private Shared Sub Type(ByVal frm As Form, ByVal ParamArray pairs() As String)
        ' Pairs are read two at a time, so an odd number of arguments makes pairs(i + 1) run out
        ' of range.
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Dim tb As TextBox = CType(Member(frm, pairs(i)), TextBox)
            tb.Text = pairs(i + 1)
            ' WriteValue pushes the text into the first binding's source at once, without waiting
            ' for the box to lose focus.
            If tb.DataBindings.Count > 0 Then tb.DataBindings(0).WriteValue()
        Next
    End Sub

    ''' <summary>
    ''' Fills a dialog's text boxes (name, text, ...) and presses its OK once the caller's timer tick
    ''' is over; a report dialog, which stays open, is then closed.
    ''' </summary>
    Private Shared Function Dialog(ByVal ParamArray pairs() As String) As Action(Of Form)
        Return Sub(f)
                   Type(f, pairs)
                   ' BeginInvoke defers the OK click until the current handler returns; print
                   ' dialogs stay open after OK, so they are closed here.
                   f.BeginInvoke(New Action(Sub()
                                                CType(Member(f, "bnOK"), Button).PerformClick()
                                                If TypeOf f Is WINBase.PrintFormBase Then f.Close()
                                            End Sub))
               End Sub
    End Function

    Private Shared Function LogIn(ByVal user As String, ByVal password As String) As Boolean
        Using frmLog As New jalroNex.DorneVex.frmLogin
            frmLog.Show()
            Type(frmLog, "txtUserID", user, "txtPassword", password)
            Handle(frmLog, "bnOK_Click")
            ' Login succeeds only when bnOK_Click leaves DialogResult set to OK.
            Return frmLog.DialogResult = DialogResult.OK
        End Using
    End Function

    <Test>
    Public Sub SY110AddsNumberedUsersChangesDeletesAndPrints()
        Dim frm As Form = Open("SY110 使用者資料維護")
        Try
            For Each name As String In {"甲", "乙"}
                Click(frm, "bnAdd_Click")
                ' bnAdd_Click is expected to fill in a number that CheckUserID reports as unused.
                Assert.IsTrue(New SBPDAL.SY110().CheckUserID(CType(Member(frm, "txUserID"), TextBox).Text), "a free number")
                Type(frm, "txUserID", "TSJ")
                Click(frm, "butFindNo_Click")
                ' The found number is retyped so that the binding takes it along with the name and
                ' password.
                Type(frm, "txUserID", CType(Member(frm, "txUserID"), TextBox).Text, "txUserName", name, "txPasswordCode", "pw" & name)
                Assert.Contains("資料更新完成!", Click(frm, "bnUpdate_Click"))
            Next
            Assert.AreEqual("pw乙", Scalar("SELECT PasswordCode FROM Users WHERE UserID = 'TSJ2' AND UserName = N'乙'"))
            ' Edit and delete act on the current record, which is TSJ2, the last one saved.
            Click(frm, "bnEdit_Click")
            Type(frm, "txUserName", "丙")
            Click(frm, "bnUpdate_Click")
            Assert.AreEqual("丙", Scalar("SELECT UserName FROM Users WHERE UserID = 'TSJ2'"))
            Click(frm, "bnDelete_Click")
            Assert.AreEqual(0, Scalar("SELECT COUNT(*) FROM Users WHERE UserID = 'TSJ2'"))

            ' The cboID index is used as the BMaster position, which relies on the combo box and
            ' the binding list being in the same order.
            CType(Member(frm, "BMaster"), BindingManagerBase).Position = CType(Member(frm, "cboID"), ComboBox).FindStringExact("admin")
            Assert.Contains("管理者不可刪除!", Click(frm, "bnDelete_Click"))
            Assert.AreEqual(1, Scalar("SELECT COUNT(*) FROM Users WHERE UserID = 'admin'"))

            ' TSJ2 has been deleted, so the first printed user in the TSJ to TSJ9 range is TSJ1,
            ' named 甲.
            Click(frm, "bnPrint_Click", Dialog("txBegID", "TSJ", "txEndID", "TSJ9"))
            Assert.AreEqual("甲", CType(Member(report, "Data"), DataSet).Tables("Users").Rows(0)("UserName"))
            Assert.IsTrue(LogIn("TSJ1", "pw甲"), "the new user logs in")
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>A module of a group's name joins that group: its programs show there under its own name until it goes.</summary>
    <Test>
    Public Sub SY118ModuleAddsChangesDeletesAndTheMenuFollows()
        ' The program and admin's right to it must exist before module QZ is added, or the module
        ' has nothing to show.
        Exec("INSERT INTO Programs (ProgramID, ProgramName) VALUES ('QZ100', N'測試程式')")
        Exec("INSERT INTO UserAuthority (UserID, ProgramID, Running) VALUES ('admin', 'QZ100', 1)")
        Dim frm As Form = Open("SY118 程式模組維護")
        Dim ua As New jalroNex.Common.UserAuth
        Try
            Click(frm, "bnAdd_Click")
            Type(frm, "txModuleID", "QZ", "txModuleName", "簿冊設定", "txSequenceNo", "99")
            Assert.Contains("資料更新完成!", Click(frm, "bnUpdate_Click"))
            ' Element 0 of the result lists titles as "group|name".
            Dim titles As ArrayList = ua.GetAuthorization3("admin")(0)
            Assert.AreEqual("8|簿冊設定", titles(titles.Count - 1), "the last tree of group 8")

            Click(frm, "bnEdit_Click")
            Type(frm, "txModuleName", "測試模組")
            Click(frm, "bnUpdate_Click")
            Assert.Contains("8|測試模組", ua.GetAuthorization3("admin")(0))

            Click(frm, "bnDelete_Click")
            Assert.AreEqual(0, Scalar("SELECT COUNT(*) FROM Modules WHERE ModuleID = 'QZ'"))
            Assert.IsFalse(ua.GetAuthorization3("admin")(0).Contains("8|測試模組"))
        Finally
            frm.Close()
        End Try
    End Sub

    <Test>
    Public Sub SY130GivesRightsThatMakeTheMenu()
        Exec("INSERT INTO Users (UserID, UserName, PasswordCode) VALUES ('TSJ1', N'權限', '')")
        Dim frm As Form = Open("SY130 使用者權限設定")
        Dim ua As New jalroNex.Common.UserAuth
        Try
            ' The lookup dialog narrows the screen to TSJ1 before editing.
            Click(frm, "bnLookup_Click", Dialog("txBegID", "TSJ1", "txEndID", "TSJ1"))
            Click(frm, "bnEdit_Click")
            Dim pickBA As Action(Of Form) = Sub(f)
                                                Dim dgv As DataGridView = CType(Member(f, "dgvData"), DataGridView)
                                                ' The module picker's grid is searched for the row
                                                ' whose first cell is "BA", and that cell becomes
                                                ' current before OK is pressed.
                                                dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "BA").Cells(0)
                                                CType(Member(f, "bnOK"), Button).PerformClick()
                                            End Sub
            Click(frm, "bnInsertSingle_Click", pickBA)
            Dim rows As DataTable = CType(Member(frm, "dsSY130"), DataSet).Tables("UserAuthority")
            ' Picking BA gives one row for each BA program, 10 in this database.
            Assert.AreEqual(10, rows.Rows.Count)
            Assert.AreEqual(4, CType(Member(frm, "DataGrid1"), DataGrid).TableStyles(0).GridColumnStyles.Count, "the grid keeps its columns")
            Click(frm, "bnAll_Click")
            ' bnAll_Click turns every row on, then BA120 is turned off, leaving 9 programs in BA's
            ' tree.
            rows.Select("ProgramID = 'BA120'")(0)("Running") = False
            Click(frm, "bnUpdate_Click")
            Assert.AreEqual(9, ua.GetAuthorization3("TSJ1")(1)(0).Count, "BA without BA120")
            Assert.AreEqual("1", ua.GetAuthModuleList("TSJ1")(0).Code)

            Click(frm, "bnEdit_Click")
            Click(frm, "bnInsertAll_Click")
            rows = CType(Member(frm, "dsSY130"), DataSet).Tables("UserAuthority")
            ' bnInsertAll_Click gives one row per program, so the count equals the Programs table.
            Assert.AreEqual(Scalar("SELECT COUNT(*) FROM Programs"), rows.Rows.Count)
            Click(frm, "bnAllCancel_Click")
            ' bnAllCancel_Click clears every right, so only SY140 remains and only its group, 9,
            ' appears.
            rows.Select("ProgramID = 'SY140'")(0)("Running") = True
            Click(frm, "bnUpdate_Click")
            Assert.AreEqual("9", ua.GetAuthModuleList("TSJ1").Single().Code, "only the group of SY140")
            Assert.AreEqual("SY140 使用者密碼變更", CType(ua.GetAuthorization3("TSJ1")(1)(0)(0), TreeNode).Text)

            ' The print is limited to module SY for TSJ1, and the viewer's UserAuthority table is
            ' expected to hold 5 rows.
            Click(frm, "bnPrint_Click", Dialog("txBegID", "TSJ1", "txEndID", "TSJ1", "txBegModuleID", "SY", "txEndModuleID", "SY"))
            Assert.AreEqual(5, CType(Member(report, "Data"), DataSet).Tables("UserAuthority").Rows.Count)
        Finally
            frm.Close()
        End Try
    End Sub

    <Test>
    Public Sub SY140ChangesOnlyWithTheOldPasswordAndAMatchingConfirmation()
        Exec("INSERT INTO Users (UserID, UserName, PasswordCode) VALUES ('TSJ1', N'密碼', 'old1')")
        ' The principal is TSJ1, so SY140 changes TSJ1's own password.
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("TSJ1")
        Dim frm As Form = Open("SY140 使用者密碼變更")
        Try
            Type(frm, "txPrevPasswordCode", "bad", "txNewPasswordCode", "new2", "txConfirmPasswordCode", "new2")
            Assert.AreEqual({"原使用者密碼錯誤!", "密碼更新失敗!"}, Click(frm, "frmSY140_QueryOK_Click"))
            ' Only the old password and the confirmation are retyped; the new password stays new2,
            ' so the confirmation new3 does not match.
            Type(frm, "txPrevPasswordCode", "old1", "txConfirmPasswordCode", "new3")
            Assert.AreEqual({"新密碼與確認密碼不一致, 請重新輸入!", "密碼更新失敗!"}, Click(frm, "frmSY140_QueryOK_Click"))
            ' Neither failed attempt changed the stored password.
            Assert.IsTrue(LogIn("TSJ1", "old1"))
            Type(frm, "txConfirmPasswordCode", "new2")
            Assert.AreEqual({"密碼變更完成!"}, Click(frm, "frmSY140_QueryOK_Click"))
            Assert.IsFalse(LogIn("TSJ1", "old1"))
            Assert.IsTrue(LogIn("TSJ1", "new2"))
            Assert.IsTrue(frm.IsDisposed, "closed on success")
        Finally
            ' Close runs inside AnswerMessages so that any message box it raises is answered.
            If Not frm.IsDisposed Then AnswerMessages(AddressOf frm.Close)
        End Try
    End Sub

    ''' <summary>The company name is kept and printed; every code is refused; the demo limit holds adding back.</summary>
    <Test>
    Public Sub SY150SavesTheNameRefusesCodesAndKeepsTheDemoLimit()
        ' The current name is kept so the Finally block can restore it.
        Dim strCompany As String = CStr(Scalar("SELECT CompanyName FROM CompanyData"))
        Dim frm As Form = Open("SY150 產品啟動")
        Try
            Type(frm, "txCompanyName", "多恩測試", "txRegisterCode1", "ABC", "txRegisterCode2", "1234567")
            Assert.AreEqual({"授權碼無效!!"}, Click(frm, "bnOK_Click"))
            ' Saving stores the name and clears the register-code boxes, and no register code is
            ' stored with the name.
            Assert.AreEqual({"更新成功!!"}, Click(frm, "bnSave_Click"))
            Assert.AreEqual("", CType(Member(frm, "txRegisterCode1"), TextBox).Text)
            Assert.AreEqual("多恩測試|", Scalar("SELECT CompanyName + '|' + RegisterCode FROM CompanyData"))
            Dim users As Form = Open("SY110 使用者資料維護")
            Click(users, "bnPrint_Click", Dialog("txBegID", "admin", "txEndID", "admin"))
            users.Close()
            ' The printed report carries the saved name in its CompanyName formula, wrapped in
            ' quotes.
            Assert.AreEqual("'多恩測試'", CType(report, CrystalDecisions.CrystalReports.Engine.ReportDocument).DataDefinition.FormulaFields("CompanyName").Text)
        Finally
            frm.Close()
            Exec("UPDATE CompanyData SET CompanyName = N'" & strCompany & "'")
        End Try

        ' Over 1000 documents an unregistered copy may not add one.
        Dim intMissing As Integer = 1001 - New SBPDAL.SY150().DataCount
        For i As Integer = 1 To intMissing Step 500
            ' Batches of at most 500 rows keep each statement under SQL Server's 1000-row limit
            ' for VALUES lists; for example, 1200 missing gives batches at 1, 501 and 1001 of 500,
            ' 500 and 200 rows, numbered TSJ0000001 onward.
            Exec("INSERT INTO AdjustMaster (AdjustNo, AdjustDate) VALUES " & String.Join(", ", Enumerable.Range(i, Math.Min(500, intMissing - i + 1)).Select(Function(n) "('TSJ" & n.ToString("0000000") & "', '2026/01/01')")))
        Next
        Try
            frm = Open("AD110 盤點單維護")
            Assert.IsFalse(CType(Member(frm, "bnAdd"), Button).Enabled)
            frm.Close()
        Finally
            ' The extra rows are removed even when the assertion fails, so later tests are not
            ' held at the limit.
            Exec("DELETE FROM AdjustMaster WHERE AdjustNo LIKE 'TSJ%'")
        End Try
        ' Once back under the limit, Add is enabled again.
        frm = Open("AD110 盤點單維護")
        Assert.IsTrue(CType(Member(frm, "bnAdd"), Button).Enabled)
        frm.Close()
    End Sub
End Class
