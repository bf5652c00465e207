Imports System.Data.SqlClient
Imports NUnit.Framework
Imports SBPDAL
Imports SBPIDAL

''' <summary>
''' Users, rights, menu, password and registration through the classes the SY forms and the main
''' window call, on users TSY01/TSY02 made here.
''' </summary>
<TestFixture>
Public Class SYTests
    ''' <summary>
    ''' The TSY prefix is what the LIKE 'TSY%' cleanups in AddTestUser match, so every user the
    ''' fixture makes is removed before the next test.
    ''' </summary>
    Private Const User1 As String = "TSY01"

    ''' <summary>
    ''' Opens a new connection for each statement and returns the first column of the first row;
    ''' INSERT, UPDATE and DELETE return no row, so their result is Nothing.
    ''' </summary>
    Private Function Exec(ByVal sql As String) As Object
        Using cnn As New SqlConnection(New DataObject().ConnectionString)
            cnn.Open()
            Return New SqlCommand(sql, cnn).ExecuteScalar()
        End Using
    End Function

    <SetUp>
    Public Sub AddTestUser()
        ' Rights are removed before users, so no UserAuthority row is left naming a user that is
        ' gone.
        Exec("DELETE FROM UserAuthority WHERE UserID LIKE 'TSY%'")
        Exec("DELETE FROM Users WHERE UserID LIKE 'TSY%'")
        ' The user is recreated before every test with password Old1 and no admin flag, so the
        ' password test starts from Old1 even after an earlier run changed it.
        Exec("INSERT INTO Users (UserID, UserName, PasswordCode, IsAdmin) VALUES ('TSY01', '測試', 'Old1', 0)")
    End Sub

    <Test>
    Public Sub MenuListsOnlyTheRunningPrograms()
        Dim ua As New jalroNex.Common.UserAuth
        ' A user with no rights has no module groups.
        Assert.AreEqual(0, ua.GetAuthModuleList(User1).Length)
        Dim obj As New SY130
        Assert.IsTrue(obj.InsertUserAuthority(User1, "BA"))
        obj.BegID = User1
        obj.EndID = User1
        Dim ds As DataSet = obj.CreateDataSet()
        ' Granting module BA gives ten program rows for this one-user range; the count is the
        ' number of BA programs the grant writes.
        Assert.AreEqual(10, ds.Tables("UserAuthority").Rows.Count)
        For Each dr As DataRow In ds.Tables("UserAuthority").Rows
            ' Only BA110 and BA220 get Running = True; every other row is written back False, so
            ' the menu may hold just these two.
            dr("Running") = (dr("ProgramID") = "BA110" OrElse dr("ProgramID") = "BA220")
        Next
        Assert.IsTrue(CType(obj, IDAL).UpdateData(ds))

        Dim groups As jalroNex.Common.ModuleGroupInfo() = ua.GetAuthModuleList(User1)
        Assert.AreEqual(1, groups.Length)
        Dim result As ArrayList() = ua.GetAuthorization3(User1)
        Assert.AreEqual(1, result(0).Count)
        ' The first entry starts with the group code and a bar; comparing two characters expects a
        ' one-character code.
        Assert.AreEqual(groups(0).Code & "|", CStr(result(0)(0)).Substring(0, 2))
        ' result(1)(0) holds the tree nodes of the first group, in the same order as result(0).
        Dim nodes As ArrayList = result(1)(0)
        Assert.AreEqual(2, nodes.Count)
        Assert.AreEqual("BA110", CType(nodes(0), TreeNode).Text.Substring(0, 5))
        Assert.AreEqual("BA220", CType(nodes(1), TreeNode).Text.Substring(0, 5))
    End Sub

    <Test>
    Public Sub PasswordChangeNeedsTheOldPassword()
        Dim obj As New SY140
        obj.UserID = User1
        obj.OldPassword = "old1"
        obj.NewPassword = "New2"
        ' "old1" differs from the stored Old1 only in case and is refused, so the check is
        ' case-sensitive; UpdatePassword is refused too.
        Assert.IsFalse(obj.CheckUserPassword())
        Assert.IsFalse(obj.UpdatePassword())
        obj.OldPassword = "Old1"
        Assert.IsTrue(obj.CheckUserPassword())
        Assert.IsTrue(obj.UpdatePassword())
        ' The stored code equals the plain new text.
        Assert.AreEqual("New2", Exec("SELECT PasswordCode FROM Users WHERE UserID = 'TSY01'"))
    End Sub

    <Test>
    Public Sub AdministratorCannotBeDeleted()
        Dim obj As New SY110
        obj.BegID = "admin"
        obj.EndID = "admin"
        Dim ds As DataSet = obj.CreateDataSet()
        ds.Tables("Users").Rows(0).Delete()
        ' Rows(0).Delete only marks the row deleted; UpdateData must refuse it for the admin user
        ' and leave the reason in GetMessage.
        Assert.IsFalse(CType(obj, IDAL).UpdateData(ds))
        Assert.AreEqual("管理者不可刪除!", CType(obj, IDAL).GetMessage(True))
        ' CheckUserID is False for an ID that exists and True once it is gone, as the two calls
        ' show.
        Assert.IsFalse(New SY110().CheckUserID("admin"))

        obj = New SY110
        obj.BegID = User1
        obj.EndID = User1
        ds = obj.CreateDataSet()
        ds.Tables("Users").Rows(0).Delete()
        Assert.IsTrue(CType(obj, IDAL).UpdateData(ds))
        Assert.IsTrue(New SY110().CheckUserID(User1))
    End Sub

    <Test>
    Public Sub RegistrationCodeIsRefused()
        Dim obj As New SY150
        ' The company name is kept here and written back at the end, so the test leaves the
        ' registration data as it found it.
        Dim strName As String = obj.CompanyName
        obj.CompanyName = "測試公司"
        obj.RegisterCode = "1234567890"
        Assert.AreEqual("授權碼無效!!", obj.UpdateRegisterData())
        ' A fresh SY150 reads the stored data, so an empty code shows the refused code was not
        ' saved.
        Assert.AreEqual("", New SY150().RegisterCode)
        ' UpdateRegisterData2 saves the company name without checking the code.
        Assert.AreEqual("更新成功!!", obj.UpdateRegisterData2())
        obj = New SY150
        Assert.AreEqual("測試公司", obj.CompanyName)
        Assert.AreEqual("", obj.RegisterCode)
        Assert.IsFalse(obj.CheckRegisterCode)
        obj.CompanyName = strName
        obj.UpdateRegisterData2()
    End Sub

    <Test>
    Public Sub DemoCountFollowsTheDocuments()
        ' Rows left by an aborted run are removed first, so intBefore is read without them.
        Exec("DELETE FROM AdjustMaster WHERE AdjustNo LIKE 'TSY%'")
        Dim intBefore As Integer = New SY150().DataCount
        Exec("INSERT INTO AdjustMaster (AdjustNo, AdjustDate) VALUES ('TSY0000001', '2026/01/01')")
        Exec("INSERT INTO AdjustMaster (AdjustNo, AdjustDate) VALUES ('TSY0000002', '2026/01/01')")
        ' Each AdjustMaster row adds one to DataCount, so two inserts give intBefore + 2.
        Assert.AreEqual(intBefore + 2, New SY150().DataCount)
        Exec("DELETE FROM AdjustMaster WHERE AdjustNo LIKE 'TSY%'")
        Assert.AreEqual(intBefore, New SY150().DataCount)
    End Sub
End Class
