''' <summary>
''' The Site Organizer: lists the sites of the tree with check boxes; "Site Setup" opens
''' SiteProperty on the checked site.
''' </summary>
Public Class ClipperSites
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the owner before showing. While it is Nothing, the list is never filled.
    ''' </summary>
    Public mainForm As Form1
    Friend WithEvents ListViewSites As New ListView
    Friend WithEvents ButtonSiteSetup As New Button
    Friend WithEvents ButtonClose As New Button

    Public Sub New()
        MyBase.New()
        Text = "Site Organizer"
        ClientSize = New Size(420, 320)
        ButtonSiteSetup.Text = "Site Setup"
        ButtonSiteSetup.SetBounds(230, 285, 90, 25)
        ButtonClose.Text = "Close"
        ButtonClose.SetBounds(325, 285, 90, 25)
        ListViewSites.SetBounds(5, 5, 410, 275)
        ListViewSites.View = View.Details
        ListViewSites.CheckBoxes = True
        ListViewSites.Columns.Add("Site ID", 150, HorizontalAlignment.Left)
        ListViewSites.Columns.Add("Category", 100, HorizontalAlignment.Left)
        ListViewSites.Columns.Add("URL", 155, HorizontalAlignment.Left)
        Controls.AddRange(New Control() {ListViewSites, ButtonSiteSetup, ButtonClose})
    End Sub

    ''' <summary>
    ''' The list is filled each time the organizer is shown, so it follows the tree.
    ''' </summary>
    Private Sub ClipperSites_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires when the form is hidden, so the refill runs only when the form
        ' becomes visible.
        If Not Visible OrElse mainForm Is Nothing Then Exit Sub
        ListViewSites.Items.Clear()
        AddSites(mainForm.sh.TreeTop)
    End Sub

    ''' <summary>
    ''' Walks the tree depth first: a category's own sites are added before those of its
    ''' subcategories. A Nothing category, or a Nothing list of sites or categories, is skipped.
    ''' </summary>
    Private Sub AddSites(ByVal cat As Category)
        If cat Is Nothing Then Exit Sub
        If Not cat.Sites Is Nothing Then
            For Each s As Site In cat.Sites
                Dim item As ListViewItem = ListViewSites.Items.Add(s.ID)
                item.SubItems.Add(s.Parent)
                item.SubItems.Add(s.URL)
                ' The tag holds the path handed to SiteProperty, built from "TheRoot", then
                ' FullPath, then the separator and the ID. For example, with FullPath "\A" and ID
                ' "B" on Windows, the tag is "TheRoot\A\B".
                item.Tag = "TheRoot" & s.FullPath & System.IO.Path.DirectorySeparatorChar & s.ID
            Next
        End If
        If Not cat.Categories Is Nothing Then
            For Each c As Category In cat.Categories
                AddSites(c)
            Next
        End If
    End Sub

    Private Sub ButtonSiteSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSiteSetup.Click
        If ListViewSites.CheckedItems.Count < 1 Then
            MsgBox("Please checkmark a site.")
            Exit Sub
        End If
        Dim sp As New SiteProperty
        sp.mainForm = mainForm
        ' Only the first checked row is used when several are checked.
        sp.SitePath = CType(ListViewSites.CheckedItems(0).Tag, String)
        sp.ShowDialog()
        ' The handler is called directly to rebuild the list after the dialog closes, since the
        ' site may have changed. Its arguments are unused.
        ClipperSites_VisibleChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The organizer is only hidden, so the main window can show it again.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Hide()
    End Sub

    Private Sub ClipperSites_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling keeps the form alive, so closing from the title bar also only hides it.
        e.Cancel = True
        Hide()
    End Sub
End Class
