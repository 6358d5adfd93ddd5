''' <summary>
''' Looks up categories and sites in the loaded tree by path (TheRoot\Category\...\SiteID, with
''' "\" or "/" between the parts) and draws the tree into a TreeView.
''' </summary>
Public Class SiteHandler
    Public TreeTop As Category
    Public FullPath As String
    Public Event TreeUpdated()

    Private Shared Function Parts(ByVal path As String) As String()
        Return path.Split(New Char() {"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Shared Function Child(ByVal cat As Category, ByVal name As String) As Category
        If cat Is Nothing OrElse cat.Categories Is Nothing Then Return Nothing
        For Each c As Category In cat.Categories
            If c.Name = name Then Return c
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The category at path, whose first part is the top of the tree; Nothing when absent.
    ''' </summary>
    Public Function Category(ByVal path As String) As Category
        Dim p() As String = Parts(path)
        If TreeTop Is Nothing OrElse p.Length = 0 OrElse p(0) <> TreeTop.Name Then Return Nothing
        Dim cat As Category = TreeTop
        For i As Integer = 1 To p.Length - 1
            cat = Child(cat, p(i))
            If cat Is Nothing Then Return Nothing
        Next
        Return cat
    End Function

    ''' <summary>
    ''' The site at path: the last part is the site's ID, the rest its category; Nothing when absent.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal path As String) As Site
        Get
            Dim p() As String = Parts(path)
            If p.Length < 2 Then Return Nothing
            Dim cat As Category = Category(String.Join("\", p, 0, p.Length - 1))
            If cat Is Nothing OrElse cat.Sites Is Nothing Then Return Nothing
            For Each s As Site In cat.Sites
                If s.ID = p(p.Length - 1) Then Return s
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Fills tv with the categories and sites under top (site nodes use image 3) and sets each
    ''' site's Parent and FullPath (its category's path below the top, with a leading separator).
    ''' </summary>
    Public Sub BuildSiteTreeView(ByVal top As Category, ByVal tv As TreeView)
        TreeTop = top
        tv.BeginUpdate()
        ' Under Mono, clearing the selected node selects another one and raises AfterSelect.
        tv.SelectedNode = Nothing
        tv.Nodes.Clear()
        AddNodes(top, tv.Nodes, "")
        tv.EndUpdate()
    End Sub

    Private Sub AddNodes(ByVal cat As Category, ByVal nodes As TreeNodeCollection, ByVal catPath As String)
        If Not cat.Categories Is Nothing Then
            For Each c As Category In cat.Categories
                Dim n As TreeNode = nodes.Add(c.Name)
                n.ImageIndex = 0 : n.SelectedImageIndex = 1
                AddNodes(c, n.Nodes, catPath & System.IO.Path.DirectorySeparatorChar & c.Name)
            Next
        End If
        If Not cat.Sites Is Nothing Then
            For Each s As Site In cat.Sites
                s.Parent = cat.Name
                s.FullPath = catPath
                Dim n As TreeNode = nodes.Add(s.ID)
                n.ImageIndex = 3 : n.SelectedImageIndex = 3
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds site to the category at catPath, or to the top when there is none, sets its Parent
    ''' and FullPath, and tells the tree's views to redraw.
    ''' </summary>
    Public Sub AddSite(ByVal catPath As String, ByVal site As Site)
        Dim cat As Category = Nothing
        If Not catPath Is Nothing Then cat = Category(catPath)
        If cat Is Nothing Then cat = TreeTop
        Dim p() As String = Parts(If(cat Is TreeTop, TreeTop.Name, catPath))
        site.Parent = cat.Name
        site.FullPath = ""
        For i As Integer = 1 To p.Length - 1
            site.FullPath &= System.IO.Path.DirectorySeparatorChar & p(i)
        Next
        Dim n As Integer = 0
        If Not cat.Sites Is Nothing Then n = cat.Sites.Length
        Dim sites(n) As Site
        If n > 0 Then cat.Sites.CopyTo(sites, 0)
        sites(n) = site
        cat.Sites = sites
        RaiseEvent TreeUpdated()
    End Sub
End Class
