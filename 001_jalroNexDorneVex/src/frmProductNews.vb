' Shows product news records one at a time from a dataset loaded through the data layer, with
' first, prior, next and last navigation. Load binds the text boxes and link label to the news
' table, selects the last row and calls RowChanged. The position-changed handler and each
' navigation button also call RowChanged to refresh the row counter, the button states and the
' link mode. The row's link type decides between opening a web page and downloading a file, and
' both the link label and the two buttons send the bound URL through ProcessSurf or
' ProcessDownload. Delete marks one news item closed through the data object and drops it from the
' bound table, while delete-all closes the form on success.
Imports System.Data
Imports SBPDAL
Imports SBPWin
Imports MyXPButton
Imports System.IO

Partial Public Class frmProductNews

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Names the table in the dataset that CurrentData points at; the binding member strings below
    ''' use the same table name.
    ''' </summary>
    Dim MasterTable As String = "DorneVexNews"
    Dim CurrentData As DataTable

    Private _isShowNews As Boolean = True
    Public ReadOnly Property IsShowNews() As Boolean
        Get
            Return _isShowNews
        End Get
    End Property

    Private dsDorneVexNews As New DataSet()
    Private objDorneVexNews As New DorneVexNews()
    Private Sub frmProductNews_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Rows are counted on the first table; an empty result shows a notice and closes the form
        ' before any binding is set up.
        dsDorneVexNews = CType(objDorneVexNews.CreateDataset(), SBPDAL.dsDorneVexNews)
        If dsDorneVexNews.Tables(0).Rows.Count = 0 Then
            MessageBox.Show("目前無最新訊息的資料!!", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
            Exit Sub
        End If

        txtNews.DataBindings.Clear()
        txtNews.DataBindings.Add(New Binding("Text", dsDorneVexNews, "DorneVexNews.News_Description"))

        LinkLabel1.DataBindings.Clear()
        LinkLabel1.DataBindings.Add(New Binding("Text", dsDorneVexNews, "DorneVexNews.News_LinkUrl"))


        lblTime.DataBindings.Clear()
        lblTime.DataBindings.Add(New Binding("Text", dsDorneVexNews, "DorneVexNews.News_Date"))

        txtNewsID.DataBindings.Clear()
        txtNewsID.DataBindings.Add(New Binding("Text", dsDorneVexNews, "DorneVexNews.News_ID"))

        ' All four bindings use the same dataset and the DorneVexNews member, so they share this
        ' one binding manager and move together when its Position changes.
        BmMaster = BindingContext(dsDorneVexNews, "DorneVexNews")
        CurrentData = dsDorneVexNews.Tables(MasterTable)
        ' Starts on the last row; with 5 rows Position becomes 4 and the status bar shows 5 of 5.
        BmMaster.Position = BmMaster.Count - 1
        RowChanged()
    End Sub
    ''' <summary>
    ''' Assigned in Load; its PositionChanged event keeps the display in step whenever the current
    ''' row moves.
    ''' </summary>
    Private Shadows WithEvents BmMaster As BindingManagerBase
    Private Sub BmMaster_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BmMaster.PositionChanged
        RowChanged()
    End Sub
    ''' <summary>
    ''' Position is zero-based, so one is added for display. Position -1 means no row is current,
    ''' and all four navigation buttons are disabled. Otherwise First and Prior are off on row 0,
    ''' and Next and Last are off on the last row.
    ''' </summary>
    Private Sub RowChanged()
        StatusBarPanelPosition.Text = (BmMaster.Position + 1)
        StatusBarPanelTotalRow.Text = (BmMaster.Count)

        If BmMaster.Position = -1 Then
            bnFirst.Enabled = False
            bnPrior.Enabled = False
            bnNext.Enabled = False
            bnLast.Enabled = False
        Else
            bnFirst.Enabled = (BmMaster.Position <> 0)
            bnPrior.Enabled = (BmMaster.Position <> 0)
            bnNext.Enabled = (BmMaster.Position < BmMaster.Count - 1)
            bnLast.Enabled = (BmMaster.Position < BmMaster.Count - 1)

            If BmMaster.Position >= 0 AndAlso BmMaster.Position < BmMaster.Count Then
                ' The link type is read from the table by the binding position, which relies on
                ' the bound list and the table rows being in the same order. Type "1" shows the
                ' browse button, and any other value shows the download button.
                Dim mLinkType As String = CStr(CurrentData.Rows(BmMaster.Position)("News_LinkType"))
                If mLinkType = "1" Then
                    ToolTip1.SetToolTip(LinkLabel1, "瀏覽網頁")
                    butLink.Visible = True
                    butLink.Enabled = True
                    butDownload.Visible = False
                    butDownload.Enabled = False
                Else
                    ToolTip1.SetToolTip(LinkLabel1, "檔案下載")
                    butLink.Visible = False
                    butLink.Enabled = False
                    butDownload.Visible = True
                    butDownload.Enabled = True
                End If
                ' Resets the visited look so each newly shown row's link starts unvisited.
                LinkLabel1.LinkVisited = False
            End If
        End If
    End Sub
    Private Sub bnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnFirst.Click
        BmMaster.Position = 0
        RowChanged()
    End Sub

    Private Sub bnPrior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPrior.Click
        If BmMaster.Position <> 0 Then
            BmMaster.Position -= 1
            RowChanged()
        End If
    End Sub

    Private Sub bnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnNext.Click
        If BmMaster.Position <> BmMaster.Count Then
            BmMaster.Position += 1
            RowChanged()
        End If
    End Sub

    Private Sub bnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnLast.Click
        BmMaster.Position = BmMaster.Count
        RowChanged()
    End Sub

    Private Sub butDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDownload.Click
        Dim mUrl As String = LinkLabel1.Text
        ProcessDownload(mUrl)
    End Sub

    Private Sub butLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLink.Click
        Dim mUrl As String = LinkLabel1.Text
        Call ProcessSurf(mUrl)
    End Sub
#Region " 下載檔案 "
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Marks the clicked link visited, then applies the same link-type test as RowChanged to
        ' browse or download.
        LinkLabel1.Links(LinkLabel1.Links.IndexOf(e.Link)).Visited = True
        Dim mUrl As String = LinkLabel1.Text
        If CurrentData.Rows(BmMaster.Position)("News_LinkType") = "1" Then
            ProcessSurf(mUrl)
        Else
            ProcessDownload(mUrl)
        End If
    End Sub

    Private Sub ProcessDownload(ByVal url As String)
        Dim strFilename As String
        strFilename = url.Substring(url.LastIndexOf("/") + 1)
        Dim extpath As String = System.IO.Path.GetExtension(strFilename)
        If extpath.Length = 0 Then
            ProcessSurf(url)
            Exit Sub
        End If

        SaveFileDialog1.FileName = strFilename
        SaveFileDialog1.Filter = extpath.TrimStart("."c).ToUpper + " 檔案|*" + extpath.ToLower
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        Try
            strFilename = SaveFileDialog1.FileName
            Dim myWebCline As Net.WebClient
            Dim url_response As String = Nothing
            myWebCline = New Net.WebClient()
            myWebCline.DownloadFile(url, strFilename)
            MessageBox.Show("檔案下載完成", "訊息", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Opens the URL with the system's default handler only when it parses as an absolute http or
    ''' https URI; anything else is ignored without a message.
    ''' </summary>
    Private Sub ProcessSurf(ByVal url As String)
        Dim target As Uri = Nothing
        If Not Uri.TryCreate(url, UriKind.Absolute, target) Then
            Exit Sub
        End If
        If target.Scheme <> Uri.UriSchemeHttp AndAlso target.Scheme <> Uri.UriSchemeHttps Then
            Exit Sub
        End If
        Process.Start(target.AbsoluteUri)
    End Sub

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        Me.Close()
    End Sub

    Private Sub butDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete.Click
        ' The bound ID must be numeric, and the row leaves the view only when the data object
        ' reports that the close succeeded. AcceptChanges commits the removal in the dataset so it
        ' is not kept as a pending delete.
        If IsNumeric(txtNewsID.Text) Then
            objDorneVexNews.Original_News_ID = CInt(txtNewsID.Text)
            If objDorneVexNews.UpdateNews_Closed() Then
                BmMaster.RemoveAt(BmMaster.Position)
                BmMaster.EndCurrentEdit()
                dsDorneVexNews.AcceptChanges()

                RowChanged()
            End If
        End If
    End Sub

    Private Sub butDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeleteAll.Click
        ' The form closes only when DeleteAll reports success; otherwise it stays open unchanged.
        If objDorneVexNews.DeleteAll Then
            Me.Close()
        End If
    End Sub

    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub
End Class
