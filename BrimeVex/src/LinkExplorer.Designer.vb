Partial Public Class LinkExplorer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PanelLinkExplorer As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ButtonToFavorites As System.Windows.Forms.Button
    Friend WithEvents ButtonToAutoDL As System.Windows.Forms.Button
    Friend WithEvents ButtonLinkFlip As System.Windows.Forms.Button
    Friend WithEvents PanelLinkController As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ListViewDL As System.Windows.Forms.ListView
    Friend WithEvents ListViewAEX As System.Windows.Forms.ListView
    Friend WithEvents LinkLabel As System.Windows.Forms.ColumnHeader
    Friend WithEvents URL As System.Windows.Forms.ColumnHeader
    Friend WithEvents LinkLabel2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents URL2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LinkLabel3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents URL3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LinkLabelAEXgo As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelADLgo As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonSortByType As System.Windows.Forms.Button
    Friend WithEvents ButtonClearAll As System.Windows.Forms.Button
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents LinkLabelAutoClipGO As System.Windows.Forms.LinkLabel
    Friend WithEvents ButtonCheckAll As System.Windows.Forms.Button
    Friend WithEvents ListViewACL As System.Windows.Forms.ListView
    Friend WithEvents MenuItemViewImage As System.Windows.Forms.MenuItem
    Friend WithEvents Category2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SiteID2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Category3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SiteID3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Category1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SiteID1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FullPath1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonDLAllFiles As System.Windows.Forms.Button
    Friend WithEvents FullPath2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FullPath3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu3 As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenu4 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents RB_RTF As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonAutoExplore As System.Windows.Forms.Button
    Friend WithEvents RB_HTML As System.Windows.Forms.RadioButton
    Friend WithEvents MenuItemToAutoChase As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAutoChase As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonLinkHelp As System.Windows.Forms.Button
    Friend WithEvents WebPageTitle1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents WebPageTitle2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents WebPageTitle3 As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(LinkExplorer))
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelLinkExplorer = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.ListViewAEX = New System.Windows.Forms.ListView
        Me.LinkLabel3 = New System.Windows.Forms.ColumnHeader
        Me.URL3 = New System.Windows.Forms.ColumnHeader
        Me.Category3 = New System.Windows.Forms.ColumnHeader
        Me.SiteID3 = New System.Windows.Forms.ColumnHeader
        Me.FullPath3 = New System.Windows.Forms.ColumnHeader
        Me.WebPageTitle3 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu4 = New System.Windows.Forms.ContextMenu
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.ButtonAutoExplore = New System.Windows.Forms.Button
        Me.LinkLabelAEXgo = New System.Windows.Forms.LinkLabel
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ListViewDL = New System.Windows.Forms.ListView
        Me.LinkLabel2 = New System.Windows.Forms.ColumnHeader
        Me.URL2 = New System.Windows.Forms.ColumnHeader
        Me.Category2 = New System.Windows.Forms.ColumnHeader
        Me.SiteID2 = New System.Windows.Forms.ColumnHeader
        Me.FullPath2 = New System.Windows.Forms.ColumnHeader
        Me.WebPageTitle2 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu3 = New System.Windows.Forms.ContextMenu
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItemAutoChase = New System.Windows.Forms.MenuItem
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.ButtonToAutoDL = New System.Windows.Forms.Button
        Me.LinkLabelADLgo = New System.Windows.Forms.LinkLabel
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkLabelAutoClipGO = New System.Windows.Forms.LinkLabel
        Me.ListViewACL = New System.Windows.Forms.ListView
        Me.LinkLabel = New System.Windows.Forms.ColumnHeader
        Me.URL = New System.Windows.Forms.ColumnHeader
        Me.Category1 = New System.Windows.Forms.ColumnHeader
        Me.SiteID1 = New System.Windows.Forms.ColumnHeader
        Me.FullPath1 = New System.Windows.Forms.ColumnHeader
        Me.WebPageTitle1 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.ButtonToFavorites = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItemViewImage = New System.Windows.Forms.MenuItem
        Me.MenuItemToAutoChase = New System.Windows.Forms.MenuItem
        Me.PanelLinkController = New System.Windows.Forms.Panel
        Me.ButtonLinkHelp = New System.Windows.Forms.Button
        Me.ButtonDLAllFiles = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RB_RTF = New System.Windows.Forms.RadioButton
        Me.RB_HTML = New System.Windows.Forms.RadioButton
        Me.ButtonCheckAll = New System.Windows.Forms.Button
        Me.ButtonClearAll = New System.Windows.Forms.Button
        Me.ButtonSortByType = New System.Windows.Forms.Button
        Me.ButtonLinkFlip = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelLinkExplorer.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelLinkController.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'PanelLinkExplorer
        '
        Me.PanelLinkExplorer.Controls.Add(Me.Panel6)
        Me.PanelLinkExplorer.Controls.Add(Me.Splitter3)
        Me.PanelLinkExplorer.Controls.Add(Me.Panel3)
        Me.PanelLinkExplorer.Controls.Add(Me.Splitter2)
        Me.PanelLinkExplorer.Controls.Add(Me.Panel1)
        Me.PanelLinkExplorer.Controls.Add(Me.Splitter1)
        Me.PanelLinkExplorer.Controls.Add(Me.Panel2)
        Me.PanelLinkExplorer.Controls.Add(Me.PanelLinkController)
        Me.PanelLinkExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLinkExplorer.Location = New System.Drawing.Point(0, 0)
        Me.PanelLinkExplorer.Name = "PanelLinkExplorer"
        Me.PanelLinkExplorer.Size = New System.Drawing.Size(795, 570)
        Me.PanelLinkExplorer.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.ListViewAEX)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.LinkLabelAEXgo)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(531, 406)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(264, 164)
        Me.Panel6.TabIndex = 7
        '
        'ListViewAEX
        '
        Me.ListViewAEX.AllowDrop = True
        Me.ListViewAEX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListViewAEX.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LinkLabel3, Me.URL3, Me.Category3, Me.SiteID3, Me.FullPath3, Me.WebPageTitle3})
        Me.ListViewAEX.ContextMenu = Me.ContextMenu4
        Me.ListViewAEX.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListViewAEX.LabelEdit = True
        Me.ListViewAEX.Location = New System.Drawing.Point(50, 24)
        Me.ListViewAEX.Name = "ListViewAEX"
        Me.ListViewAEX.Size = New System.Drawing.Size(216, 136)
        Me.ListViewAEX.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ListViewAEX, "Files in this box will be downloaded")
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Text = "Link Label"
        Me.LinkLabel3.Width = 200
        '
        'URL3
        '
        Me.URL3.Text = "URL"
        '
        'Category3
        '
        Me.Category3.Text = "Category"
        '
        'SiteID3
        '
        Me.SiteID3.Text = "Site ID"
        '
        'FullPath3
        '
        Me.FullPath3.Text = "FullPath"
        '
        'WebPageTitle3
        '
        Me.WebPageTitle3.Text = "Web Page Title"
        '
        'ContextMenu4
        '
        Me.ContextMenu4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem11, Me.MenuItem12, Me.MenuItem13})
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 0
        Me.MenuItem11.Text = "View Web Page"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "Where will it be Saved?"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "Remove"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.ButtonAutoExplore)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(48, 164)
        Me.Panel7.TabIndex = 0
        '
        'ButtonAutoExplore
        '
        Me.ButtonAutoExplore.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonAutoExplore.Image = CType(resources.GetObject("ButtonAutoExplore.Image"), System.Drawing.Image)
        Me.ButtonAutoExplore.Location = New System.Drawing.Point(1, 96)
        Me.ButtonAutoExplore.Name = "ButtonAutoExplore"
        Me.ButtonAutoExplore.Size = New System.Drawing.Size(48, 48)
        Me.ButtonAutoExplore.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.ButtonAutoExplore, "Start Auto Download")
        '
        'LinkLabelAEXgo
        '
        Me.LinkLabelAEXgo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelAEXgo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabelAEXgo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabelAEXgo.Location = New System.Drawing.Point(50, 0)
        Me.LinkLabelAEXgo.Name = "LinkLabelAEXgo"
        Me.LinkLabelAEXgo.Size = New System.Drawing.Size(216, 18)
        Me.LinkLabelAEXgo.TabIndex = 32
        Me.LinkLabelAEXgo.TabStop = True
        Me.LinkLabelAEXgo.Text = "Files to download"
        Me.LinkLabelAEXgo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(531, 403)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(264, 3)
        Me.Splitter3.TabIndex = 6
        Me.Splitter3.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ListViewDL)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.LinkLabelADLgo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(531, 218)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(264, 185)
        Me.Panel3.TabIndex = 5
        '
        'ListViewDL
        '
        Me.ListViewDL.AllowDrop = True
        Me.ListViewDL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListViewDL.CheckBoxes = True
        Me.ListViewDL.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LinkLabel2, Me.URL2, Me.Category2, Me.SiteID2, Me.FullPath2, Me.WebPageTitle2})
        Me.ListViewDL.ContextMenu = Me.ContextMenu3
        Me.ListViewDL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListViewDL.LabelEdit = True
        Me.ListViewDL.Location = New System.Drawing.Point(50, 24)
        Me.ListViewDL.Name = "ListViewDL"
        Me.ListViewDL.Size = New System.Drawing.Size(216, 160)
        Me.ListViewDL.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.ListViewDL, "Links in this box will be 'Auto-Explorered'")
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Text = "Link Label"
        Me.LinkLabel2.Width = 200
        '
        'URL2
        '
        Me.URL2.Text = "URL"
        '
        'Category2
        '
        Me.Category2.Text = "Category"
        '
        'SiteID2
        '
        Me.SiteID2.Text = "Site ID"
        '
        'FullPath2
        '
        Me.FullPath2.Text = "FullPath"
        '
        'WebPageTitle2
        '
        Me.WebPageTitle2.Text = "Web Page Title"
        '
        'ContextMenu3
        '
        Me.ContextMenu3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItemAutoChase})
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.Text = "View Web Page"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "Where will it be saved?"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "Remove"
        '
        'MenuItemAutoChase
        '
        Me.MenuItemAutoChase.Index = 3
        Me.MenuItemAutoChase.Text = "Auto-Chase"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ButtonToAutoDL)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(48, 185)
        Me.Panel5.TabIndex = 0
        '
        'ButtonToAutoDL
        '
        Me.ButtonToAutoDL.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonToAutoDL.ImageIndex = 0
        Me.ButtonToAutoDL.ImageList = Me.ImageList2
        Me.ButtonToAutoDL.Location = New System.Drawing.Point(1, 64)
        Me.ButtonToAutoDL.Name = "ButtonToAutoDL"
        Me.ButtonToAutoDL.Size = New System.Drawing.Size(48, 48)
        Me.ButtonToAutoDL.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonToAutoDL, "Move checked links and files from left to 'Auto Explorer' or ''Download' box")
        '
        'LinkLabelADLgo
        '
        Me.LinkLabelADLgo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelADLgo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabelADLgo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabelADLgo.Location = New System.Drawing.Point(50, 0)
        Me.LinkLabelADLgo.Name = "LinkLabelADLgo"
        Me.LinkLabelADLgo.Size = New System.Drawing.Size(216, 18)
        Me.LinkLabelADLgo.TabIndex = 28
        Me.LinkLabelADLgo.TabStop = True
        Me.LinkLabelADLgo.Text = "URLs to Auto-Explorer"
        Me.LinkLabelADLgo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(531, 215)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(264, 3)
        Me.Splitter2.TabIndex = 4
        Me.Splitter2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LinkLabelAutoClipGO)
        Me.Panel1.Controls.Add(Me.ListViewACL)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(531, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 185)
        Me.Panel1.TabIndex = 3
        '
        'LinkLabelAutoClipGO
        '
        Me.LinkLabelAutoClipGO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkLabelAutoClipGO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabelAutoClipGO.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkLabelAutoClipGO.Location = New System.Drawing.Point(50, 32)
        Me.LinkLabelAutoClipGO.Name = "LinkLabelAutoClipGO"
        Me.LinkLabelAutoClipGO.Size = New System.Drawing.Size(216, 18)
        Me.LinkLabelAutoClipGO.TabIndex = 29
        Me.LinkLabelAutoClipGO.TabStop = True
        Me.LinkLabelAutoClipGO.Text = "URLs to Auto-Clip"
        Me.LinkLabelAutoClipGO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListViewACL
        '
        Me.ListViewACL.AllowDrop = True
        Me.ListViewACL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListViewACL.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LinkLabel, Me.URL, Me.Category1, Me.SiteID1, Me.FullPath1, Me.WebPageTitle1})
        Me.ListViewACL.ContextMenu = Me.ContextMenu2
        Me.ListViewACL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListViewACL.LabelEdit = True
        Me.ListViewACL.Location = New System.Drawing.Point(50, 48)
        Me.ListViewACL.Name = "ListViewACL"
        Me.ListViewACL.Size = New System.Drawing.Size(216, 136)
        Me.ListViewACL.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.ListViewACL, "Links in this box will be Auto-Clipped")
        '
        'LinkLabel
        '
        Me.LinkLabel.Text = "Link Label"
        Me.LinkLabel.Width = 200
        '
        'URL
        '
        Me.URL.Text = "URL"
        '
        'Category1
        '
        Me.Category1.Text = "Category"
        '
        'SiteID1
        '
        Me.SiteID1.Text = "Site ID"
        '
        'FullPath1
        '
        Me.FullPath1.Text = "FullPath"
        '
        'WebPageTitle1
        '
        Me.WebPageTitle1.Text = "Web page Title"
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem7})
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "View Web Page"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "Where willit be saved?"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "Remove"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ButtonToFavorites)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(48, 185)
        Me.Panel4.TabIndex = 0
        '
        'ButtonToFavorites
        '
        Me.ButtonToFavorites.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonToFavorites.ImageIndex = 0
        Me.ButtonToFavorites.ImageList = Me.ImageList2
        Me.ButtonToFavorites.Location = New System.Drawing.Point(1, 80)
        Me.ButtonToFavorites.Name = "ButtonToFavorites"
        Me.ButtonToFavorites.Size = New System.Drawing.Size(48, 48)
        Me.ButtonToFavorites.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.ButtonToFavorites, "Move checked links from left to 'Autoclip' box")
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(528, 30)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 540)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ListView1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 30)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(528, 540)
        Me.Panel2.TabIndex = 1
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.ContextMenu = Me.ContextMenu1
        Me.ListView1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(0, 30)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(528, 506)
        Me.ListView1.TabIndex = 0
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItemViewImage, Me.MenuItemToAutoChase})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "View link destination"
        '
        'MenuItemViewImage
        '
        Me.MenuItemViewImage.Index = 1
        Me.MenuItemViewImage.Text = "View image"
        '
        'MenuItemToAutoChase
        '
        Me.MenuItemToAutoChase.Index = 2
        Me.MenuItemToAutoChase.Text = "Auto-Chase"
        '
        'PanelLinkController
        '
        Me.PanelLinkController.Controls.Add(Me.ButtonLinkHelp)
        Me.PanelLinkController.Controls.Add(Me.ButtonDLAllFiles)
        Me.PanelLinkController.Controls.Add(Me.GroupBox1)
        Me.PanelLinkController.Controls.Add(Me.ButtonCheckAll)
        Me.PanelLinkController.Controls.Add(Me.ButtonClearAll)
        Me.PanelLinkController.Controls.Add(Me.ButtonSortByType)
        Me.PanelLinkController.Controls.Add(Me.ButtonLinkFlip)
        Me.PanelLinkController.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLinkController.Location = New System.Drawing.Point(0, 0)
        Me.PanelLinkController.Name = "PanelLinkController"
        Me.PanelLinkController.Size = New System.Drawing.Size(795, 30)
        Me.PanelLinkController.TabIndex = 0
        '
        'ButtonLinkHelp
        '
        Me.ButtonLinkHelp.Image = CType(resources.GetObject("ButtonLinkHelp.Image"), System.Drawing.Image)
        Me.ButtonLinkHelp.Location = New System.Drawing.Point(520, 2)
        Me.ButtonLinkHelp.Name = "ButtonLinkHelp"
        Me.ButtonLinkHelp.Size = New System.Drawing.Size(23, 23)
        Me.ButtonLinkHelp.TabIndex = 33
        '
        'ButtonDLAllFiles
        '
        Me.ButtonDLAllFiles.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDLAllFiles.Location = New System.Drawing.Point(408, 2)
        Me.ButtonDLAllFiles.Name = "ButtonDLAllFiles"
        Me.ButtonDLAllFiles.Size = New System.Drawing.Size(104, 23)
        Me.ButtonDLAllFiles.TabIndex = 32
        Me.ButtonDLAllFiles.Text = "Download All"
        Me.ToolTip1.SetToolTip(Me.ButtonDLAllFiles, "Move all picture, movie, music or zip files to 'download' box")
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.RB_RTF)
        Me.GroupBox1.Controls.Add(Me.RB_HTML)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(560, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 30)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Clip As"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Select format of the clipped files")
        '
        'RB_RTF
        '
        Me.RB_RTF.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RB_RTF.Location = New System.Drawing.Point(70, 8)
        Me.RB_RTF.Name = "RB_RTF"
        Me.RB_RTF.Size = New System.Drawing.Size(74, 16)
        Me.RB_RTF.TabIndex = 0
        Me.RB_RTF.Text = "RTF file"
        '
        'RB_HTML
        '
        Me.RB_HTML.Checked = True
        Me.RB_HTML.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RB_HTML.Location = New System.Drawing.Point(152, 8)
        Me.RB_HTML.Name = "RB_HTML"
        Me.RB_HTML.Size = New System.Drawing.Size(88, 16)
        Me.RB_HTML.TabIndex = 2
        Me.RB_HTML.TabStop = True
        Me.RB_HTML.Text = "HTML file"
        '
        'ButtonCheckAll
        '
        Me.ButtonCheckAll.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCheckAll.Location = New System.Drawing.Point(128, 2)
        Me.ButtonCheckAll.Name = "ButtonCheckAll"
        Me.ButtonCheckAll.Size = New System.Drawing.Size(80, 23)
        Me.ButtonCheckAll.TabIndex = 30
        Me.ButtonCheckAll.Text = "Check All"
        '
        'ButtonClearAll
        '
        Me.ButtonClearAll.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonClearAll.Location = New System.Drawing.Point(216, 2)
        Me.ButtonClearAll.Name = "ButtonClearAll"
        Me.ButtonClearAll.Size = New System.Drawing.Size(72, 23)
        Me.ButtonClearAll.TabIndex = 29
        Me.ButtonClearAll.Text = "Clear All"
        '
        'ButtonSortByType
        '
        Me.ButtonSortByType.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonSortByType.Location = New System.Drawing.Point(296, 2)
        Me.ButtonSortByType.Name = "ButtonSortByType"
        Me.ButtonSortByType.Size = New System.Drawing.Size(104, 23)
        Me.ButtonSortByType.TabIndex = 28
        Me.ButtonSortByType.Text = "Sort by Type"
        '
        'ButtonLinkFlip
        '
        Me.ButtonLinkFlip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonLinkFlip.Location = New System.Drawing.Point(0, 2)
        Me.ButtonLinkFlip.Name = "ButtonLinkFlip"
        Me.ButtonLinkFlip.Size = New System.Drawing.Size(120, 23)
        Me.ButtonLinkFlip.TabIndex = 27
        Me.ButtonLinkFlip.Text = "Show Web Page"
        '
        'LinkExplorer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(795, 570)
        Me.Controls.Add(Me.PanelLinkExplorer)
        Me.Name = "LinkExplorer"
        Me.Text = "LinkExplorer"
        Me.PanelLinkExplorer.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelLinkController.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
