Imports System.IO
Imports NUnit.Framework

<TestFixture>
Public Class AutoCopyTests

    <Test>
    Public Sub CopiesFilesFolderWithSubfoldersOverParentFolder()
        ' A GUID-named folder under the temp path keeps each run apart from earlier or parallel
        ' runs.
        Dim root As String = Path.Combine(Path.GetTempPath(), "autocopy" & Guid.NewGuid().ToString("N"))
        Dim app As String = Path.Combine(root, "app")
        Directory.CreateDirectory(Path.Combine(root, "Files", "sub", "deep"))
        Directory.CreateDirectory(app)
        ' The program runs from root/app, so root is the parent folder over which the assertions
        ' expect Files to be copied.
        File.Copy(Path.Combine(TestContext.CurrentContext.TestDirectory, "AutoCopy.exe"), Path.Combine(app, "AutoCopy.exe"))
        File.WriteAllText(Path.Combine(root, "Files", "a.txt"), "new")
        File.WriteAllText(Path.Combine(root, "Files", "sub", "deep", "b.txt"), "deep")
        ' root/a.txt starts as "old", so reading "new" afterwards shows that the copy overwrote an
        ' existing file.
        File.WriteAllText(Path.Combine(root, "a.txt"), "old")

        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(app, "AutoCopy.exe") & """")
        info.UseShellExecute = False
        ' MONO_IOMAP=all makes Mono match path case loosely and accept either separator.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(info)
            p.WaitForExit(60000)
            Assert.AreEqual(0, p.ExitCode)
        End Using

        Assert.AreEqual("new", File.ReadAllText(Path.Combine(root, "a.txt")))
        Assert.AreEqual("deep", File.ReadAllText(Path.Combine(root, "sub", "deep", "b.txt")))
        Directory.Delete(root, True)
    End Sub

End Class
