Imports NUnit.Framework
Imports jalroNexCheck

''' <summary>The check-digit rules frmCustomer and frmSupplier warn with.</summary>
<TestFixture>
Public Class CheckNoTests

    <TestCase("04595257")>
    <TestCase("00000079")>
    <TestCase("04595252")>
    Public Sub ValidUnifyNoPasses(ByVal no As String)
        ' The second holds a 7 in the seventh place (its 28 may count as 1); the third is valid
        ' only under the rule in force since 2023 (sum divisible by 5).
        Assert.IsTrue(New checkUnifyNo().UnifyNoCheck(no))
    End Sub

    <TestCase("04595258")>
    <TestCase("00000078")>
    <TestCase("0459525")>
    <TestCase("0459525A")>
    Public Sub InvalidUnifyNoFails(ByVal no As String)
        Assert.IsFalse(New checkUnifyNo().UnifyNoCheck(no))
    End Sub

    <TestCase("A123456789")>
    <TestCase("a123456789")>
    <TestCase("F131104093")>
    Public Sub ValidIdentifyNoPasses(ByVal id As String)
        Assert.IsTrue(New checkIdentifyNo().IdentifyCheck(id))
    End Sub

    <TestCase("A123456788")>
    <TestCase("A323456789")>
    <TestCase("1123456789")>
    <TestCase("A12345678")>
    Public Sub InvalidIdentifyNoFails(ByVal id As String)
        Assert.IsFalse(New checkIdentifyNo().IdentifyCheck(id))
    End Sub
End Class
