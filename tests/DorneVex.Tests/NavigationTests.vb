Imports System.Reflection
Imports NUnit.Framework

''' <summary>
''' Getting about as a user does: a screen's record-number drop-down and the main windows' group
''' labels.
''' </summary>
<TestFixture>
Public Class NavigationTests
    Inherits MidaToTestBase

    ' SY130's drop-down lists the users, and a number typed in it with Enter moves the screen
    ' there, from a user without rights to one with them; an unknown number ends nothing, nor
    ' does Ctrl+A before it (Add is hidden on this screen).
    <Test>
    Public Sub NumberTypedInTheDropDownMovesTheScreen()
        Exec("DELETE FROM Users WHERE UserID LIKE 'TNV%'")
        Exec("DELETE FROM UserAuthority WHERE UserID LIKE 'TNV%'")
        Exec("INSERT INTO Users (UserID, UserName, PasswordCode) VALUES ('TNV1', N'無權', ''), ('TNV2', N'有權', '')")
        Exec("INSERT INTO UserAuthority (UserID, ProgramID, Running) VALUES ('TNV2', 'BA110', 1)")
        Using frm As New SBPWin.frmSY130
            frm.Show()
            Dim cbo As ComboBox = CType(Member(frm, "cboID"), ComboBox)
            Assert.Contains("TNV2", cbo.Items.Cast(Of Object)().Select(Function(i) cbo.GetItemText(i)).ToList())
            CType(Member(frm, "mAdd"), MenuItem).PerformClick()
            Dim keyDown As MethodInfo = frm.GetType().GetMethod("cboID_KeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
            For Each pair As String() In {({"TNV1", "無權"}), ({"TNV2", "有權"}), ({"TNV9", Nothing})}
                cbo.Text = pair(0)
                keyDown.Invoke(frm, New Object() {cbo, New KeyEventArgs(Keys.Enter)})
                If pair(1) IsNot Nothing Then Assert.AreEqual(pair(1), CType(Member(frm, "txUserName"), TextBox).Text, pair(0))
            Next
        End Using
    End Sub

    ' Every group the user may use has its label whole inside PanelGroup, in both main windows.
    <Test>
    Public Sub EveryGroupLabelLiesWholeInBothMainWindows()
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
        Dim count As Integer = New jalroNex.Common.UserAuth().GetAuthModuleList("admin").Length
        For Each main As Form In New Form() {New jalroNex.DorneVex.MainForm, New jalroNex.DorneVex.MainForm8x6}
            Using main
                main.Show()
                Dim panel As Panel = CType(Member(main, "PanelGroup"), Panel)
                Dim labels As List(Of Control) = panel.Controls.Cast(Of Control)().Where(Function(c) c.Visible).ToList()
                Assert.AreEqual(count, labels.Count)
                For Each lbl As Control In labels
                    Assert.IsTrue(lbl.Left >= 0 AndAlso lbl.Right <= panel.ClientSize.Width, main.Name & ": " & lbl.Text)
                Next
            End Using
        Next
    End Sub

End Class
