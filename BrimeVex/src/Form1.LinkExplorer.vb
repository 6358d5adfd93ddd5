' Builds and drives the Link Explorer panel. FillLinks collects link URLs and their display texts
' into the parallel lists HyperLinkItems and HyperLinkText. The lists come from the loaded
' document, from wp, or from the selected HTML fragment, and FillLinks renders them into ListView1
' with an extension column and an icon. The other handlers copy rows from ListView1 into the
' ListViewACL, ListViewDL or ListViewAEX lists, reading the URL from sub-item 2, stamping each
' copy with TheSite's Parent, ID and FullPath, and pushing action words onto ActionQue. URLtoClip
' and URLtoExplore act as once-only guards on URLs, and FillCount blocks refilling until
' ButtonLinkDone resets it.
Imports BrimeVex.Site
Imports System.IO
Imports System.Text.RegularExpressions
Imports BrimeVex.Form1

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Used by Link Explorer and ClipMemo

    'Used by Link Explorer 

    'Used by ClipMemo and Media Explorer 


    'Used by ClipMemo and Media Explorer

#Region "Link Explorer"

    Private Sub FillLinks()
        ' Any sort comparisons are switched off before the rows are rebuilt; the sort handlers
        ' switch them on only around their own Sort call.
        Sorter.StopCompare = True
        ' A second call does nothing while FillCount is above zero, so the list is filled once per
        ' Link Explorer session.
        If FillCount > 0 Then
            Exit Sub
        End If

        Dim HTML As String
        Try
            HTML = Doc.body.innerHTML
        Catch ex As Exception
            Debug.WriteLine("Cannot get whole body HTML: LinkExplorer")
            'Can't get whole HTML
            Exit Sub
        End Try

        ' In the Standard or Unspecified edition, the download list loses its check boxes.
        If theVersion = theProduct.Standard Or theVersion = theProduct.Unspecified Then
            LExplorer.ListViewDL.CheckBoxes = False
        End If
        ' The handler is detached while items are rebuilt and re-added at the end. The two early
        ' exits above return before this, so they leave it attached.
        RemoveHandler LExplorer.ListView1.SelectedIndexChanged, AddressOf ListView1_SelectedIndexChanged
        FillCount += 1
        'IMPORTANT: If you want to get all the links, set SelectedBodyHTML to nothing
        Dim index As Integer
        Dim Extension As String

        With LExplorer.ListView1
            ' This has three sources. The whole page is used when nothing is selected and the
            ' browser shows the synced URL. Only the selected fragment is used when something is
            ' selected on that URL. wp is used when the browser is on a different URL.
            If SelectedBodyHTML Is Nothing And Me.URLToSync = URLOnBrowser Then 'Getting all the links
                Try
                    Dim hls As mshtml.HTMLAnchorElement
                    HyperLinkItems = New ArrayList
                    HyperLinkText = New ArrayList
                    For Each hls In Doc.links
                        ' In VB, comparing a string with Nothing treats Nothing as an empty
                        ' string, so this branch takes only anchors with non-empty text;
                        ' empty-text anchors fall through to the image check.
                        If hls.innerText <> Nothing Then 'some sites has no innter texts
                            HyperLinkItems.Add(hls.href) 'getting any text link
                            'Clean the slash
                            HyperLinkText.Add(hls.innerText.Replace("/", "")) 'to be better display
                        Else
                            If hls.innerHTML IsNot Nothing Then
                                HyperLinkItems.Add(hls.href)
                                ' An image-only anchor is labelled with its img src, or "Picture"
                                ' when no src is found.
                                HyperLinkText.Add(GetImgSrc(hls.innerHTML))
                            End If
                        End If

                    Next
                Catch ex As Exception
                    'this code doesn't work for amazon.com and other complex sites.  Ex doesn't give the element for all of the links.
                    wp.URL = Me.URLOnBrowser
                    ' If enumerating Doc.links fails partway, both lists are rebuilt from wp, so
                    ' earlier partial entries are discarded.
                    HyperLinkItems = New ArrayList(wp.LinkHREFs)
                    HyperLinkText = New ArrayList(wp.LinkText)

                End Try
            ElseIf Me.URLToSync = URLOnBrowser Then 'Expand Selected Area
                HyperLinkItems = New ArrayList(wp.LinkHREFs(SelectedBodyHTML))
                HyperLinkText = New ArrayList(wp.LinkText(SelectedBodyHTML))
            Else
                HyperLinkItems = New ArrayList(wp.LinkHREFs)
                HyperLinkText = New ArrayList(wp.LinkText)
            End If

            ' Image sources are appended only for the whole-page case, with the URL used as both
            ' label and address.
            If SelectedBodyHTML Is Nothing Then
                FindSRCimages(False) 'This let your explorer show all the available images
                If SrcLinkItems IsNot Nothing AndAlso SrcLinkItems.Count > 0 Then
                    For index = 0 To SrcLinkItems.Count - 1
                        HyperLinkItems.Add(SrcLinkItems(index).ToString)
                        HyperLinkText.Add(SrcLinkItems(index).ToString)
                    Next
                End If
            End If

            ' Rows are rebuilt from scratch. The two lists are read by the same index, so they
            ' must stay the same length.
            .Items.Clear()
            .Visible = False 'Hide the list view to help process speed
            If HyperLinkItems IsNot Nothing Then
                .SmallImageList = LExplorer.ImageList1
                For index = 0 To HyperLinkItems.Count - 1
                    .Items.Add(HyperLinkText(index).ToString)
                    Dim f As Integer = HyperLinkItems(index).ToString.LastIndexOf(".")
                    If f > 0 Then
                        Extension = HyperLinkItems(index).ToString.Substring(f, HyperLinkItems(index).ToString.Length - f)
                    Else
                        Extension = "N/A"
                    End If
                    ' A long tail such as ".com/folder/" (12 characters) becomes "N/A" and falls
                    ' through to icon 7. A dot at position 0, or no dot at all, also gives "N/A".
                    If Extension.Length > 6 Then
                        Extension = "N/A"
                    End If
                    .Items(index).SubItems.Add(Extension)
                    .Items(index).SubItems.Add(HyperLinkItems(index).ToString)
                    ' Matching is case-sensitive and lists only all-lower and all-upper forms, so
                    ' a mixed-case ".Jpg" gets the Other icon.
                    If Extension = ".JPG" Or Extension = ".jpg" Or Extension = ".GIF" Or Extension = ".gif" Or Extension = ".BMP" Or Extension = ".bmp" Then
                        .Items(index).ImageIndex = 1
                    ElseIf Extension = ".htm" OrElse Extension = ".HTM" OrElse Extension = ".html" OrElse Extension = ".HTML" Then
                        .Items(index).ImageIndex = 2
                    ElseIf Extension = ".wmv" Or Extension = ".WMV" Or Extension = ".MPEG" Or Extension = ".mpeg" Or Extension = ".AVI" Or Extension = ".avi" Or Extension = ".RM" Or Extension = ".rm" Then
                        .Items(index).ImageIndex = 3 'WMV
                    ElseIf Extension = ".MP3" Or Extension = ".mp3" Or Extension = ".MP4" Or Extension = ".mp4" Or Extension = ".WAV" Or Extension = ".wav" Then
                        .Items(index).ImageIndex = 4 'Music
                    ElseIf Extension = ".ZIP" Or Extension = ".zip" Or Extension = ".LZH" Or Extension = ".lzh" Or Extension = ".LHA" Or Extension = ".lha" Then
                        .Items(index).ImageIndex = 5 'Zip
                    ElseIf Extension.EndsWith("/") Or Extension = ".aspx" Or Extension = ".ASPX" Then
                        .Items(index).ImageIndex = 6 'Asp.net
                    Else
                        .Items(index).ImageIndex = 7 'Other
                    End If
                Next
            End If
            .View = View.Details
            .Visible = True
            ' Check boxes are required because the copy handlers act only on checked rows.
            .CheckBoxes = True 'set checkbox include by ClipListView1
        End With
        ' The handler is reattached only on this path, after all rows exist, so selection events
        ' are not raised during the rebuild.
        AddHandler LExplorer.ListView1.SelectedIndexChanged, AddressOf ListView1_SelectedIndexChanged
    End Sub
    Private Function GetImgSrc(ByVal html As String) As String
        ' The greedy ".+" runs from the first "<img" to the last src="..." in the fragment. With
        ' several images, the last quoted src is returned.
        Dim srcExpression As String = "<img.+src\s*=\s*""(?<match>[^""]+)"""
        Dim Ires As New Regex(srcExpression, RegexOptions.Compiled Or RegexOptions.IgnoreCase)
        Try
            Dim m As Match = Ires.Match(html)   'extract img tags
            If m.Success Then
                ' Group 1 is the named "match" group, which is the only capture in the pattern.
                GetImgSrc = m.Groups(1).Value
            Else
                GetImgSrc = "Picture" 'The image is not in the same web site
            End If
        Catch ex As Exception
            GetImgSrc = "Picture" 'The image is not in the same web site
        End Try
    End Function
    Private Sub ButtonToFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With LExplorer
            ' The RTF or HTML choice, then AutoClip, is queued before the rows are copied, so that
            ' order reaches whoever drains ActionQue.
            If .RB_HTML.Checked Then
                ActionQue.Enqueue("HTMLOn")
            Else
                ActionQue.Enqueue("RTFOn")
            End If
            ActionQue.Enqueue("AutoClip")
            Dim IndexACL As Integer, item As ListViewItem
            ' IndexACL points at the row about to be added, so its sub-items can be appended by
            ' index right after Items.Add.
            IndexACL = .ListViewACL.Items.Count
            For Each item In .ListView1.Items
                If item.Checked Then
                    Try
                        ' The URL is recorded in URLtoClip before the row is added. A row that
                        ' then fails to add stays recorded and is skipped next time.
                        If IsThisNewClip(item.SubItems(2).Text) Then
                            ' A label that is a bare http URL is replaced by the page title. This
                            ' also rewrites the row in ListView1 itself, because item is that row.
                            If item.Text.StartsWith("http://") Or item.Text.StartsWith("HTTP://") Then
                                item.Text = WebPageTitle
                            End If
                            .ListViewACL.Items.Add(item.Text)
                            .ListViewACL.Items(IndexACL).SubItems.Add(item.SubItems(2).Text)
                            .ListViewACL.Items(IndexACL).SubItems.Add(TheSite.Parent)
                            .ListViewACL.Items(IndexACL).SubItems.Add(TheSite.ID)
                            .ListViewACL.Items(IndexACL).SubItems.Add(TheSite.FullPath)
                            IndexACL += 1
                        End If
                    Catch ex As Exception
                        ' The next row is added after the one that failed.
                        IndexACL = .ListViewACL.Items.Count
                        MsgBox("Failed to Add Clipping ListView", MsgBoxStyle.Critical)
                    End Try
                End If
            Next
            .ListViewACL.View = View.Details
        End With

    End Sub
    Private Sub TurnRTFOn()
        LExplorer.RB_RTF.Checked = True
    End Sub
    Private Sub TurnHTMLOn()
        LExplorer.RB_HTML.Checked = True
    End Sub
    Public Function IsThisNewClip(ByVal url As String) As Boolean
        'url = SyncURL : key --> URL : value = "Label"
        Try
            ' The method returns True only when Add succeeds. Any exception, such as one for a URL
            ' already stored as a key, gives False, so each URL is accepted once.
            URLtoClip.Add(url, "Label")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub ListViewFav_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' A drop acts only on the rows selected in ListView1. It replaces all check marks with the
        ' selection, then reuses the favorites handler, so earlier checks are lost.
        If LExplorer.ListView1.SelectedItems.Count > 0 Then
            Dim lvACL As ListViewItem
            For Each lvACL In LExplorer.ListView1.Items
                lvACL.Checked = False
            Next
            For Each lvACL In LExplorer.ListView1.SelectedItems
                lvACL.Checked = True
            Next
            ButtonToFavorites_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub ListViewFav_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub ButtonDeleteFavorites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With LExplorer
            Dim lvACL As ListViewItem
            ' The loop walks a copy of the items because removing rows from the live collection
            ' while enumerating it would break the loop. URLtoClip is left untouched here.
            For Each lvACL In New ArrayList(.ListViewACL.Items)

                If lvACL.Selected = True Then
                    lvACL.Remove()
                End If
            Next
        End With

    End Sub

    Private Sub ButtonToAutoDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' AutoExp is queued once per call, even when no row ends up being copied.
        ActionQue.Enqueue("AutoExp")
        With LExplorer
            Dim IndexDL As Integer = .ListViewDL.Items.Count
            Dim IndexAEX As Integer = .ListViewAEX.Items.Count
            Dim item As ListViewItem
            For Each item In .ListView1.Items

                If item.Checked = True Then
                    ' URLtoExplore is checked first, so a URL already queued is skipped whatever
                    ' its type.
                    If IsThisNewURL(item.SubItems(2).Text) Then
                        ' File types listed in TheSite.DownloadFifleType go to ListViewAEX. Every
                        ' other URL goes to ListViewDL.
                        If IsThisAfile(item.SubItems(2).Text) Then
                            .ListViewAEX.Items.Add(item.Text)
                            .ListViewAEX.Items(IndexAEX).SubItems.Add(item.SubItems(2).Text)
                            .ListViewAEX.Items(IndexAEX).SubItems.Add(TheSite.Parent)
                            .ListViewAEX.Items(IndexAEX).SubItems.Add(TheSite.ID)
                            .ListViewAEX.Items(IndexAEX).SubItems.Add(TheSite.FullPath)
                            IndexAEX += 1
                        Else
                            .ListViewDL.Items.Add(item.Text)
                            .ListViewDL.Items(IndexDL).SubItems.Add(item.SubItems(2).Text)
                            .ListViewDL.Items(IndexDL).SubItems.Add(TheSite.Parent)
                            .ListViewDL.Items(IndexDL).SubItems.Add(TheSite.ID)
                            .ListViewDL.Items(IndexDL).SubItems.Add(TheSite.FullPath)
                            IndexDL += 1
                        End If

                    End If
                End If
            Next
            .ListViewAEX.View = View.Details
            .ListViewDL.View = View.Details
        End With

    End Sub
    Public Function IsThisNewURL(ByVal url As String) As Boolean
        'url = SyncURL : key --> URL : value = "Label"
        Try
            ' This uses the same accept-once guard as IsThisNewClip, but on URLtoExplore. It is
            ' shared by the auto handlers and by DLAll.
            URLtoExplore.Add(url, "Label")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function IsThisAfile(ByVal url As String) As Boolean
        If url Is Nothing Then Return False
        ' Without a site there is no file-type list, so every URL counts as a non-file.
        If TheSite Is Nothing Then Return False
        Dim Ext As String
        Try
            Ext = Path.GetExtension(url)
        Catch ex As Exception
            Ext = "N/A"
        End Try
        For i As Integer = 0 To TheSite.DownloadFifleType.Length - 1
            ' The comparison is exact and case-sensitive against the site's list entries.
            If Ext = TheSite.DownloadFifleType(i) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ButtonDeleteAutoDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With LExplorer
            Dim lv As ListViewItem
            ' The loop iterates over a copy so that selected rows can be removed safely.
            ' URLtoExplore keeps their URLs, so they are not queued again.
            For Each lv In New ArrayList(.ListViewDL.Items)
                If lv.Selected = True Then
                    lv.Remove()
                End If
            Next
        End With

    End Sub

    Private Sub ListViewDL_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' This has the same check-the-selection step as the favorites drop. It then routes through
    ''' ButtonToAutoDL, where the file-type rule picks the target list.
    ''' </summary>
    Private Sub ListViewDL_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        If LExplorer.ListView1.SelectedItems.Count > 0 Then
            Dim lv As ListViewItem
            For Each lv In LExplorer.ListView1.Items
                lv.Checked = False
            Next
            For Each lv In LExplorer.ListView1.SelectedItems
                lv.Checked = True
            Next
            ButtonToAutoDL_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub ListViewAEX_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Dropping here does not force the rows into ListViewAEX. ButtonToAutoDL still sends non-file
    ''' URLs to ListViewDL.
    ''' </summary>
    Private Sub ListViewAEX_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If LExplorer.ListView1.SelectedItems.Count > 0 Then
            Dim lv As ListViewItem
            For Each lv In LExplorer.ListView1.Items
                lv.Checked = False
            Next
            For Each lv In LExplorer.ListView1.SelectedItems
                lv.Checked = True
            Next
            ButtonToAutoDL_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ButtonDeleteAutoEXP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With LExplorer
            Dim lv As ListViewItem
            For Each lv In New ArrayList(.ListViewAEX.Items)
                If lv.Selected = True Then
                    lv.Remove()
                End If
            Next
        End With

    End Sub

    Private Sub ButtonLinkFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With LExplorer
            ' The button caption doubles as the toggle state, so the two caption strings must
            ' match exactly.
            If .ButtonLinkFlip.Text = "Show Web Page" Then
                .ButtonLinkFlip.Text = "Show Link Explorer"
                .PanelLinkExplorer.Hide()
                .PanelLinkController.Show()
                Me.WebBrowser1.Show()
                ' The page is reloaded through PageController only when the browser has moved away
                ' from the synced URL.
                If Me.URLToSync <> URLOnBrowser Then
                    PageController(wp.URL, PageRequest.BrowserRequest)
                End If

            Else 'Open the Link Explorer
                .ButtonLinkFlip.Text = "Show Web Page"
                .PanelLinkExplorer.Show()
                .PanelLinkController.Show()
                Me.WebBrowser1.Hide()
            End If
        End With

    End Sub

    Private Sub ButtonLinkDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Resetting FillCount lets the next FillLinks call rebuild the list.
        FillCount = 0
        LExplorer.PanelLinkExplorer.Hide()
        LExplorer.PanelLinkController.Hide()
        PanelBrowserControl.Show()
        Me.WebBrowser1.Show()
        ' Nothing is passed as the URL; only the LinkExpDone request kind is passed on.
        PageController(Nothing, PageRequest.LinkExpDone)
    End Sub

    Private Sub ButtonDLAllFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' DLAll is queued first, and the loop then copies every matching row.
        ActionQue.Enqueue("DLAll")

        With LExplorer
            Dim IndexDL As Integer = .ListViewDL.Items.Count
            Dim IndexAEX As Integer = .ListViewAEX.Items.Count
            Dim item As ListViewItem
            For Each item In .ListView1.Items
                ' Every listed item is considered regardless of its check state. Only download
                ' types are recorded in URLtoExplore, so ButtonToAutoDL can still queue the others.
                If IsThisAfile(item.SubItems(2).Text) Then
                    ' A row is added only when the URL is new to URLtoExplore, so repeated clicks
                    ' add nothing twice.
                    If (IsThisNewURL(item.SubItems(2).Text)) Then
                        .ListViewAEX.Items.Add(item.Text)
                        .ListViewAEX.Items(IndexAEX).SubItems.Add(item.SubItems(2).Text)
                        .ListViewAEX.Items(IndexAEX).SubItems.Add(TheSite.Parent)
                        .ListViewAEX.Items(IndexAEX).SubItems.Add(TheSite.ID)
                        .ListViewAEX.Items(IndexAEX).SubItems.Add(TheSite.FullPath)
                        IndexAEX += 1
                    End If
                End If
            Next
            .ListViewAEX.View = View.Details
            .ListViewDL.View = View.Details
        End With

    End Sub

    Private Sub ButtonClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With LExplorer.ListView1
            Dim lv As ListViewItem
            ' Both bulk-check handlers stop silently if the loop throws, leaving some rows
            ' changed.
            If .Items Is Nothing Then Exit Sub
            Try
                For Each lv In .Items
                    lv.Checked = False
                Next
            Catch ex As Exception
                Exit Sub
            End Try
        End With

    End Sub

    Private Sub ButtonCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With LExplorer.ListView1
            Dim lv As ListViewItem
            If .Items Is Nothing Then Exit Sub
            Try
                For Each lv In .Items
                    lv.Checked = True
                Next
            Catch ex As Exception
                Exit Sub
            End Try
        End With
    End Sub

    Private Sub ButtonSortByType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With LExplorer
            Try
                ' Comparisons are enabled only for this Sort and are switched off right after.
                ' Column 1 is the extension column filled by FillLinks. Errors are swallowed.
                Sorter.StopCompare = False
                .ListView1.ListViewItemSorter = Me.Sorter
                Sorter.Column = 1
                .ListView1.Sort()
                Sorter.StopCompare = True
            Catch ex As Exception
            End Try
        End With

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs)

        With LExplorer
            ' This sorts by whichever column header was clicked, turning comparisons on only
            ' around the Sort call. Unlike the sort-by-type handler, it does not catch errors.
            Sorter.StopCompare = False
            .ListView1.ListViewItemSorter = Me.Sorter
            Sorter.Column = e.Column
            .ListView1.Sort()
            Sorter.StopCompare = True
        End With

    End Sub
#End Region

    Private Sub LinkLabelAutoClipGO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Both link labels forward to LinkLabelAEXgo_LinkClicked with Nothing for the sender and
        ' the arguments.
        LinkLabelAEXgo_LinkClicked(Nothing, Nothing)
    End Sub 'Not using
    Private Sub LinkLabelADLgo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        LinkLabelAEXgo_LinkClicked(Nothing, Nothing)
    End Sub 'Not using

End Class
