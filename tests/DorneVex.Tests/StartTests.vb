Imports NUnit.Framework

<TestFixture>
Public Class StartTests

    ' The log-in dialog as a user fills it: a wrong password is refused and the dialog stays; the
    ' right one closes it with OK and makes the user the thread principal.
    <Test>
    Public Sub LogInChecksPasswordAgainstUsers()
        Using login As New jalroNex.DorneVex.frmLogin
            login.Show()
            CType(Member(login, "txtUserID"), TextBox).Text = "admin"
            CType(Member(login, "txtPassword"), TextBox).Text = "wrong"
            Dim shown As List(Of String) = Handle(login, "bnOK_Click")
            Assert.AreEqual(1, shown.Count, "one message for the wrong password")
            Assert.AreNotEqual(DialogResult.OK, login.DialogResult)

            CType(Member(login, "txtPassword"), TextBox).Text = "admin"
            Assert.IsEmpty(Handle(login, "bnOK_Click"))
            Assert.AreEqual(DialogResult.OK, login.DialogResult)
            Assert.AreEqual("admin", jalroNex.Common.WinAppHelper.GetCurrentUserNo)
        End Using
    End Sub

    ' A menu code double-clicked in the main window opens its screen as an MDI child, once only.
    <Test>
    Public Sub MenuCodeOpensItsScreenOnce()
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
        Using main As New jalroNex.DorneVex.MainForm
            main.Show()
            Dim tree As New TreeView
            tree.Nodes.Add("BA110 業務員資料維護")
            tree.SelectedNode = tree.Nodes(0)
            main.SelectedNode(tree, EventArgs.Empty)
            main.SelectedNode(tree, EventArgs.Empty)
            Assert.AreEqual(1, main.MdiChildren.Count(Function(f) TypeOf f Is SBPWin.frmSalesMan))
            Assert.AreEqual(1, main.MdiChildren.Length)
        End Using
    End Sub

End Class
