' Lets the user enter a date range and a purchase-adjustment ID range for a query, and exposes the
' entered text through read-only properties. Each date picker copies its value into a text box,
' which the properties read. Pressing the mouse on either ID combo box opens a modal selection
' form below the controls. The chosen ID goes into the matching text box.
Option Explicit On 

Imports WINBase

Public Class frmPurchaseAdjustQuery
    Inherits QueryFormBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub dtBegDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegDate.ValueChanged
        ' Date picks land in the text box, so BegDate reflects either a typed or a picked value.
        txBegDate.Text = Format(dtBegDate.Text, "Short Date")
    End Sub

    Private Sub dtEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEndDate.ValueChanged
        txEndDate.Text = Format(dtEndDate.Text, "Short Date")
    End Sub

    ''' <summary>
    ''' These return the raw text without validation, so callers may receive an empty or non-date
    ''' string.
    ''' </summary>
    Public ReadOnly Property BegDate() As String
        Get
            Return txBegDate.Text
        End Get
    End Property
    Public ReadOnly Property EndDate() As String
        Get
            Return txEndDate.Text
        End Get
    End Property
    Public ReadOnly Property BegPurchaseID() As String
        Get
            Return txBegPurchaseID.Text
        End Get
    End Property
    Public ReadOnly Property EndPurchaseID() As String
        Get
            Return txEndPurchaseID.Text
        End Get
    End Property

    ''' <summary>
    ''' Both combo boxes share this handler, and ShowSelectForm uses sender's name to tell them
    ''' apart.
    ''' </summary>
    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboBegPurchaseAdjustID.MouseDown, cboEndPurchaseAdjustID.MouseDown
        Call ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        Dim oForm As WINBase.frmSelectData
        Dim iLeft As Integer
        Dim iTop As Integer
        Dim sTableName As String

        ' Screen X is the sum of the form, group box and text box offsets, plus a fixed margin, so
        ' the list aligns with the ID text boxes.
        iLeft = 3 + Me.Location.X
        iLeft = iLeft + GroupBox1.Location.X
        iLeft = iLeft + txBegPurchaseID.Location.X
        iTop = 23 + Me.Location.Y
        iTop = iTop + GroupBox1.Location.Y
        ' Adding the sender's height places the list just under the pressed combo box.
        iTop = iTop + sender.Location.Y + sender.Height
        ' Mid from character 4 drops the three-letter prefix, e.g. "cboEndPurchaseAdjustID"
        ' becomes "EndPurchaseAdjustID".
        oForm = New WINBase.frmSelectData(iLeft, iTop, Mid(sender.name, 4))
        oForm.SetParentForm = Me
        sTableName = sender.name
        Select Case sTableName
            Case "cboBegPurchaseAdjustID"
                oForm.OriDataID = txBegPurchaseID.Text
                If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' An empty selection leaves the current ID unchanged even when OK was pressed.
                    If oForm.DataID <> "" Then
                        txBegPurchaseID.Text = oForm.DataID
                        txBegPurchaseID.Focus()
                    End If
                End If
            Case "cboEndPurchaseAdjustID"
                oForm.OriDataID = txEndPurchaseID.Text.Trim
                If oForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If oForm.DataID <> "" Then
                        txEndPurchaseID.Text = oForm.DataID
                        txEndPurchaseID.Focus()
                    End If
                End If
        End Select
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        oForm.Dispose()
    End Sub
End Class
