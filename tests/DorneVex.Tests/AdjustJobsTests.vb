Imports System.ComponentModel
Imports NUnit.Framework

''' <summary>
''' AD100-AD210 stock taking through the screens' own buttons and handlers, as MainForm opens them,
''' on products ADJT-A/B/C (ADJT-Z has no movement) with documents dated 2031/05-06.
''' </summary>
<TestFixture>
Public Class AdjustJobsTests
    Inherits MidaToTestBase

    ''' <summary>
    ''' Deletes any ADJT- products and 2031 documents left over from an earlier run, detail tables
    ''' before their masters, then seeds the fixture's products and documents.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub AddBaseData()
        Call New jalroNex.Common.WinAppHelper().SetPrincipal("admin")
        For Each t As String In New String() {"PurchaseDetail WHERE PurchaseID", "PurchaseMaster WHERE PurchaseID", "DeliveryDetail WHERE DeliveryID", "DeliveryMaster WHERE DeliveryID", "AdjustDetail WHERE AdjustNo", "AdjustMaster WHERE AdjustNo", "Product WHERE ProductID"}
            ' For example, "PurchaseDetail WHERE PurchaseID" becomes "DELETE FROM PurchaseDetail
            ' WHERE PurchaseID LIKE '2031%'"; only the Product entry takes LIKE 'ADJT-%' instead.
            Exec("DELETE FROM " & t & If(t.StartsWith("Product"), " LIKE 'ADJT-%'", " LIKE '2031%'"))
        Next
        ' Every product starts at quantity 0; ADJT-Z never gets a document, and ADJT-D is used
        ' only by the AD210 test.
        Exec("INSERT INTO Product (ProductID, ProductName, Unit, Price, Quantity) VALUES ('ADJT-A', N'螺絲', N'個', 5, 0), ('ADJT-B', N'螺帽', N'個', 3, 0), ('ADJT-C', N'墊片', N'片', 1, 0), ('ADJT-Z', N'無動品', N'個', 9, 0), ('ADJT-D', N'墊圈', N'個', 1, 0)")
        ' At 2031/05/10 the book then holds A = 10 - 3 = 7, B = 4 and C = 2; the 100 of A dated
        ' 05/20 lies after that date and after 05/11.
        AddPurchase("2031050101", "2031/05/01", "1", "ADJT-A", 10, 5)
        AddPurchase("2031050102", "2031/05/01", "1", "ADJT-B", 4, 2.5D)
        AddPurchase("2031050103", "2031/05/01", "1", "ADJT-C", 2, 1)
        AddDelivery("2031050201", "2031/05/02", "1", "ADJT-A", 3)
        AddPurchase("2031052001", "2031/05/20", "1", "ADJT-A", 100, 5)
    End Sub

    ''' <summary>Presses a button; questions with 確定 are answered Yes, other messages closed. Returns their texts.</summary>
    Private Shared Function Press(ByVal f As Form, ByVal button As String) As List(Of String)
        ' PerformClick runs the button's Click handler as a user click would, and any modal it
        ' raises is handled by Answer.
        Return Answer(Sub() CType(Member(f, button), Button).PerformClick())
    End Function

    Private Shared Function Answer(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        AnswerModals(action, Sub(m)
                                 Dim text As String = m.GetType().Name & " " & If(m.GetType().Name = "MessageBoxForm", CStr(Member(m, "msgbox_text")), String.Join(" ", m.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                 shown.Add(text)
                                 Dim yes As Button = m.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.Yes OrElse b.Text.Contains("Yes"))
                                 ' A modal is answered Yes only when it has a Yes button and its
                                 ' text contains 確定; every other modal is closed without any
                                 ' button being pressed.
                                 If yes IsNot Nothing AndAlso text.Contains("確定") Then yes.PerformClick() Else m.Close()
                             End Sub)
        Return shown
    End Function

    Private Shared Function Box(ByVal f As Form, ByVal name As String) As TextBox
        Return CType(Member(f, name), TextBox)
    End Function

    ''' <summary>Leaves a text box as a user does: its Validating handler runs; returns the messages, Nothing when it let go.</summary>
    Private Shared Function Leave(ByVal f As Form, ByVal box As String, ByVal text As String, ByVal handler As String) As List(Of String)
        ' e starts with Cancel False, and only the handler can set it.
        Dim tx As TextBox = CType(Member(f, box), TextBox), e As New CancelEventArgs
        tx.Text = text
        Dim shown As List(Of String) = Answer(Sub() f.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {tx, e}))
        ' Nothing means the handler let the text go; a list, possibly empty, means it cancelled,
        ' and the list holds the messages it showed.
        Return If(e.Cancel, shown, Nothing)
    End Function

    Private Shared Function Qty(ByVal sql As String) As Decimal
        Return CDec(Scalar(sql))
    End Function

    ''' <summary>The rows the report viewer opened by a dialog shows; the viewer is closed.</summary>
    Private Shared Function Shown(ByVal viewer As String) As DataTable
        ' Last picks the newest viewer of that type if several are open, and throws when none is
        ' open.
        Dim rf As Form = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType().Name = viewer)
        Dim rpt As Object = CType(Member(rf, "CRV"), CrystalDecisions.Windows.Forms.CrystalReportViewer).ReportSource
        Dim data As DataTable = CType(Member(rpt, "Data"), DataSet).Tables(0)
        ' Closing the viewer keeps a later lookup of the same type from finding this one again.
        rf.Close()
        Return data
    End Function

    ' AD100: the count sheet holds each product's book quantity at the date (the sale before it
    ' counts, the purchase after it does not); a range with no movements says so.
    <Test>
    Public Sub AD100PrintsCountSheetAndCreatesItsRecord()
        Using f As New GalbeFen.frmAD100Dlg
            f.Show()
            Box(f, "txEndDate").Text = "2031/05/10" : Box(f, "txBegProductID").Text = "ADJT-A" : Box(f, "txEndProductID").Text = "ADJT-B"
            ' Only one modal appears, the question; ReportFormCS stays open as an ordinary window
            ' and is read from the open forms next.
            Assert.AreEqual(1, Press(f, "bnOK").Count, "the question only")
            Assert.AreEqual(2, Shown("ReportFormCS").Select("ProductID LIKE 'ADJT-%'").Length)
            ' The record number is the end date plus 01; A's book quantity is 10 bought minus 3
            ' sold = 7, while the 05/20 purchase lies after the date.
            Assert.AreEqual(7D, Qty("SELECT FinalQTY FROM AdjustDetail WHERE AdjustNo = '2031051001' AND ProductID = 'ADJT-A'"))
            Assert.AreEqual(4D, Qty("SELECT FinalQTY FROM AdjustDetail WHERE AdjustNo = '2031051001' AND ProductID = 'ADJT-B'"))

            ' The same dialog is pressed again; ADJT-Z has no documents, so the last message says
            ' there is no purchase or sales data.
            Box(f, "txBegProductID").Text = "ADJT-Z" : Box(f, "txEndProductID").Text = "ADJT-Z"
            StringAssert.Contains("沒有進銷貨的資料", Press(f, "bnOK").Last())
        End Using
    End Sub

    ' AD101: counts typed, book quantities refreshed after a back-dated sale, only the differing
    ' lines posted as a stock-count slip that product stock follows; nothing differing, no slip.
    <Test>
    Public Sub AD101CountsAndPostsTheDifferences()
        ' The count record is built through AdjustOrder rather than the AD100 dialog: first a
        ' number for 05/11, then the master, then details for A to C as booked at that date.
        Dim ao As New MidaTo.AdjustOrder
        Dim strNo As String = ao.AddAdjustNo("2031/05/11")
        ao.InsertAdjustMaster(strNo, "2031/05/11")
        ao.BegProductID = "ADJT-A" : ao.EndProductID = "ADJT-C" : ao.EndDate = "2031/05/11"
        Assert.IsTrue(ao.InsertAdjustData(strNo))
        Using f As New SBPWin.frmAdjustProcess
            f.Show()
            Dim ds As DataSet = CType(Member(f, "dsAdjustOrder"), DataSet)
            Dim master As DataRow = ds.Tables("AdjustMaster").Select("AdjustNo = '" & strNo & "'")(0)
            ' Moves the form to the new record by the record's index among the table's rows.
            CType(Member(f, "bmMaster"), BindingManagerBase).Position = ds.Tables("AdjustMaster").Rows.IndexOf(master)
            Press(f, "bnEdit")
            Press(f, "butSetAdjustQTY")
            master.GetChildRows("AdjustOrder")(0)("AdjustQTY") = 5
            Press(f, "bnUpdate")
            Assert.AreEqual(5D, Qty("SELECT AdjustQTY FROM AdjustDetail WHERE AdjustNo = '" & strNo & "' AND ProductID = 'ADJT-A'"))
            Assert.AreEqual(4D, Qty("SELECT AdjustQTY FROM AdjustDetail WHERE AdjustNo = '" & strNo & "' AND ProductID = 'ADJT-B'"), "copied from the book")

            ' A sale of one B dated 05/08, before the count date, is added while the form is open;
            ' bnUpdateFinalQTY rereads the book, so B becomes 4 - 1 = 3.
            AddDelivery("2031050801", "2031/05/08", "1", "ADJT-B", 1)
            Press(f, "bnEdit")
            Press(f, "bnUpdateFinalQTY")
            Assert.AreEqual(3D, Qty("SELECT FinalQTY FROM AdjustDetail WHERE AdjustNo = '" & strNo & "' AND ProductID = 'ADJT-B'"))
            ' The differences are posted as slip 2031051101: A 5 - 7 = -2, B 4 - 3 = +1, and C 2 -
            ' 2 = 0 is left out; A's stock 10 - 3 + 100 = 107 falls to 105.
            Dim slip As String = Press(f, "butShift").Last()
            StringAssert.Contains("結轉至盤點單：2031051101", slip)
            Assert.AreEqual(2, CInt(Scalar("SELECT COUNT(*) FROM PurchaseDetail WHERE PurchaseID = '2031051101'")), "ADJT-C, counted as booked, is left out")
            Assert.AreEqual(-2D, Qty("SELECT PurchaseQuantity FROM PurchaseDetail WHERE PurchaseID = '2031051101' AND ProductID = 'ADJT-A'"))
            Assert.AreEqual(1D, Qty("SELECT PurchaseQuantity FROM PurchaseDetail WHERE PurchaseID = '2031051101' AND ProductID = 'ADJT-B'"))
            Assert.AreEqual(105D, Qty("SELECT Quantity FROM Product WHERE ProductID = 'ADJT-A'"))

            ' Copying the book quantities again makes every count equal the book, so the second
            ' butShift reports no gain or loss; bnPrint in between raises the AD102 ReportForm as
            ' the only modal.
            Press(f, "butSetAdjustQTY")
            Press(f, "bnUpdate")
            StringAssert.StartsWith("ReportForm", Press(f, "bnPrint").Single(), "AD102")
            Press(f, "bnEdit")
            StringAssert.Contains("無盤盈盤虧", Press(f, "butShift").Last())
        End Using
    End Sub

    ' AD110: a slip entered, changed and deleted by hand, product stock following it; a slip
    ' number that a purchase uses is refused.
    <Test>
    Public Sub AD110EntersChangesAndDeletesSlips()
        Using f As New SBPWin.frmPurchaseAdjust
            f.Show()
            Press(f, "bnAdd")
            ' Leaving the date through the supplier handler lets go and derives the slip number
            ' 2031051301 from the date.
            Assert.IsNull(Leave(f, "txPurchaseDate", "2031/05/13", "txSupplierID_Validating"))
            Assert.AreEqual("2031051301", Box(f, "txPurchaseID").Text)
            Dim ds As DataSet = CType(Member(f, "dsPurchaseOrder"), DataSet)
            Dim dr As DataRow = ds.Tables("PurchaseDetail").NewRow()
            dr("PurchaseID") = "2031051301"
            ds.Tables("PurchaseDetail").Rows.Add(dr)
            dr("ProductID") = "ADJT-C" : dr("PurchaseQuantity") = -1
            Press(f, "bnUpdate")
            ' The slip is saved with PurchaseProperty 4 and Amount -1 (one C at price 1), and C's
            ' stock goes from 2 to 1.
            Assert.AreEqual("4 -1", Scalar("SELECT PurchaseProperty + ' ' + CONVERT(varchar, Amount) FROM PurchaseMaster WHERE PurchaseID = '2031051301'"))
            Assert.AreEqual(1D, Qty("SELECT Quantity FROM Product WHERE ProductID = 'ADJT-C'"))

            Press(f, "bnEdit")
            ' Changing -1 to -2 moves stock to 2 - 2 = 0, so the old quantity is undone before the
            ' new one is applied.
            ds.Tables("PurchaseDetail").Select("PurchaseID = '2031051301'")(0)("PurchaseQuantity") = -2
            Press(f, "bnUpdate")
            Assert.AreEqual(0D, Qty("SELECT Quantity FROM Product WHERE ProductID = 'ADJT-C'"))

            Press(f, "bnEdit")
            ' 2031050101 is a setup purchase, so validation cancels with one message about the
            ' duplicate; after bnCancel, deleting the slip gives back its 2, restoring C to 2.
            StringAssert.Contains("重覆", Leave(f, "txPurchaseID", "2031050101", "txPurchaseID_Validating").Single())
            Press(f, "bnCancel")
            Press(f, "bnDelete")
            Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM PurchaseMaster WHERE PurchaseID = '2031051301'")))
            Assert.AreEqual(2D, Qty("SELECT Quantity FROM Product WHERE ProductID = 'ADJT-C'"))
        End Using
    End Sub

    ' AD210: the viewer lists the stock-count slips of the date range only.
    <Test>
    Public Sub AD210ListsTheSlipsOfARange()
        ' Slips of property 4 dated 06/01 and 06/20, and an ordinary purchase dated 06/02; only
        ' 2031060101 is in range and of the slip kind.
        AddPurchase("2031060101", "2031/06/01", "4", "ADJT-D", 1, 1)
        AddPurchase("2031060201", "2031/06/02", "1", "ADJT-D", 1, 1)
        AddPurchase("2031062001", "2031/06/20", "4", "ADJT-D", 1, 1)
        Using f As New SBPWin.frmAD210Dlg
            f.Show()
            Box(f, "txBegDate").Text = "2031/06/01" : Box(f, "txEndDate").Text = "2031/06/10"
            ' No modal appears; the viewer opens as an ordinary window and is read from the open
            ' forms.
            Assert.IsEmpty(Press(f, "bnOK"))
            Dim rows() As DataRow = Shown("ReportForm").Select("PurchaseID LIKE '2031%'")
            Assert.AreEqual("2031060101", String.Join(" ", rows.Select(Function(r) CStr(r("PurchaseID")))))
        End Using
    End Sub

End Class
