' Collects a beginning ID, an ending ID and a supplier name in text boxes, each filled by clicking
' a dropdown that opens a frmSelectData picker placed under that control. The values are exposed
' through read-only properties, and the inherited PrintOK_Click event opens a ReportForm built
' from this dialog.
Imports WINBase

Public Class frmAP240Dlg

    Public Sub New()
        MyBase.New()

        '這個呼叫是 Windows Form 設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub

    Friend ReadOnly Property BegID() As String
        Get
            BegID = txBegID.Text
        End Get
    End Property

    Friend ReadOnly Property EndID() As String
        Get
            EndID = txEndID.Text
        End Get
    End Property


    ''' <summary>
    ''' Declared without a type, so callers get the text as Object.
    ''' </summary>
    Public ReadOnly Property SupplierName()
        Get
            SupplierName = txSupplierName.Text
        End Get
    End Property

    Private Sub cboSupplierName_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboSupplierName.MouseDown, cboBegSupplierID.MouseDown, cboEndSupplierID.MouseDown
        ShowSelectForm(sender)
    End Sub

    Private Sub ShowSelectForm(ByVal sender As Object)
        ' The X position always uses txSupplierName's offset, whichever control was clicked; e.g.
        ' form X 100, group box X 10, text box X 50 gives mx = 163.
        Dim ix As Integer = 3 + Me.Location.X
        Dim mx As Integer = ix + GroupBox1.Location.X + txSupplierName.Location.X

        Dim iy As Integer = 23
        Dim my As Integer = iy + Me.Location.Y + GroupBox1.Location.Y + sender.Location.Y + sender.Height

        ' Mid from position 4 drops the "cbo" prefix, so "cboBegSupplierID" passes
        ' "BegSupplierID".
        Dim W_frmSelectData As New frmSelectData(mx, my, Mid(sender.name, 4))
        W_frmSelectData.SetParentForm = Me

        Dim strSenderName As String = sender.name

        Select Case strSenderName
            Case "cboBegSupplierID"
                W_frmSelectData.OriDataID = txBegID.Text
                If W_frmSelectData.ShowDialog = DialogResult.OK Then
                    ' An OK with an empty DataID leaves the text box unchanged.
                    If W_frmSelectData.DataID <> "" Then
                        txBegID.Text = W_frmSelectData.DataID
                        txBegID.Focus()
                    End If
                End If
            Case "cboEndSupplierID"
                W_frmSelectData.OriDataID = txEndID.Text
                If W_frmSelectData.ShowDialog = DialogResult.OK Then
                    If W_frmSelectData.DataID <> "" Then
                        txEndID.Text = W_frmSelectData.DataID
                        txEndID.Focus()
                    End If
                End If
            Case "cboSupplierName"
                ' The name picker starts with no preselection and copies DataName, not DataID.
                W_frmSelectData.OriDataID = ""
                If W_frmSelectData.ShowDialog = DialogResult.OK Then
                    If W_frmSelectData.DataID <> "" Then
                        Me.txSupplierName.Text = W_frmSelectData.DataName
                        txSupplierName.Focus()
                    End If
                End If
        End Select
        ' ShowDialog does not dispose the form, so it is released here.
        W_frmSelectData.Dispose()
    End Sub

    Private Sub frmAP240Dlg_PrintOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PrintOK_Click
        Dim objReportForm As ReportForm
        objReportForm = New ReportForm(Me)
        objReportForm.Show()
    End Sub

End Class
