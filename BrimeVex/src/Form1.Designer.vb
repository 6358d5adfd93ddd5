Imports System.Data.SqlClient
Imports System.Web
Imports System.Text
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.ComboBoxKeyWord = New System.Windows.Forms.ComboBox
        Me.ButtonDone = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabelSiteID = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxPageEncoding = New System.Windows.Forms.TextBox
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.ButtonGO = New System.Windows.Forms.Button
        Me.TextBoxSiteURL = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CurrentURL = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.FileMenu = New System.Windows.Forms.MenuItem
        Me.FileMenuAddSite = New System.Windows.Forms.MenuItem
        Me.FileMenuOrganize = New System.Windows.Forms.MenuItem
        Me.FileMenuSaveSites = New System.Windows.Forms.MenuItem
        Me.FileMenuExit = New System.Windows.Forms.MenuItem
        Me.ViewMenu = New System.Windows.Forms.MenuItem
        Me.ViewMenuViewSource = New System.Windows.Forms.MenuItem
        Me.ViewMenuViewBrowser = New System.Windows.Forms.MenuItem
        Me.ViewMenuSearchInSource = New System.Windows.Forms.MenuItem
        Me.ClipMenu = New System.Windows.Forms.MenuItem
        Me.ClipMenuDeletetoTOP = New System.Windows.Forms.MenuItem
        Me.ClipMenuDeletetoEnd = New System.Windows.Forms.MenuItem
        Me.ClipMenuFormat = New System.Windows.Forms.MenuItem
        Me.ClipMenuFormatBold = New System.Windows.Forms.MenuItem
        Me.ClipMenuFormatItalic = New System.Windows.Forms.MenuItem
        Me.ClipMenuFormatUnderline = New System.Windows.Forms.MenuItem
        Me.ClipMenuFormatLarger = New System.Windows.Forms.MenuItem
        Me.ClipMenuFormatSmaller = New System.Windows.Forms.MenuItem
        Me.ClipMenuFont = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.HelpMenuHelp = New System.Windows.Forms.MenuItem
        Me.HelpMenuAbout = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LvMacroFavorites = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.ContextMenuRemoveFavorite = New System.Windows.Forms.MenuItem
        Me.ContextMenuEditMacro = New System.Windows.Forms.MenuItem
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.SiteTreeView = New System.Windows.Forms.TreeView
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu
        Me.SiteContextMenu_SetAs1st = New System.Windows.Forms.MenuItem
        Me.PanelLeftControl = New System.Windows.Forms.Panel
        Me.PanelTreeControl = New System.Windows.Forms.Panel
        Me.ButtonOrganize = New System.Windows.Forms.Button
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.PanelRight = New System.Windows.Forms.Panel
        Me.PanelMacro = New System.Windows.Forms.Panel
        Me.ButtonDateTest = New System.Windows.Forms.Button
        Me.ButtonMacroHelp = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextBoxMacroKeyWord = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cbMacro1TaskPerServer = New System.Windows.Forms.CheckBox
        Me.nudMacroThreads = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.nudMacroRetries = New System.Windows.Forms.NumericUpDown
        Me.nudMacroBuffSize = New System.Windows.Forms.NumericUpDown
        Me.LabelMacroURL = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.CheckBoxDLAll = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbMacroFormatHTML = New System.Windows.Forms.RadioButton
        Me.rbMacroFormatRTF = New System.Windows.Forms.RadioButton
        Me.CheckBoxMacroACH = New System.Windows.Forms.CheckBox
        Me.CheckBoxMacroAEX = New System.Windows.Forms.CheckBox
        Me.CheckBoxMacroACL = New System.Windows.Forms.CheckBox
        Me.ButtonMacroCancel = New System.Windows.Forms.Button
        Me.ButtonMacroSave = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBoxEndGotoA = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextBoxEndFindNext = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.TextBoxEndString = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBoxStartGotoA = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TextBoxStartFindNext = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBoxStartString = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxMacroID = New System.Windows.Forms.TextBox
        Me.LabelMacroID = New System.Windows.Forms.Label
        Me.PanelButtonBar = New System.Windows.Forms.Panel
        Me.ButtonSearchHTML = New System.Windows.Forms.Button
        Me.ButtonSaveMacro = New System.Windows.Forms.Button
        Me.ButtonPrevAS = New System.Windows.Forms.Button
        Me.ButtonNextAS = New System.Windows.Forms.Button
        Me.ButtonClearKeyWord = New System.Windows.Forms.Button
        Me.ButtonUndoSelection = New System.Windows.Forms.Button
        Me.ButtonConfirmSelection = New System.Windows.Forms.Button
        Me.ButtonViewSource = New System.Windows.Forms.Button
        Me.ButtonBackToBrowser = New System.Windows.Forms.Button
        Me.ButtonFindNextInSource = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.ButtonSearchInsource = New System.Windows.Forms.Button
        Me.ButtonMarkAsSelectLinkTo = New System.Windows.Forms.Button
        Me.ButtonMarkAsSelectLinkFrom = New System.Windows.Forms.Button
        Me.ButtonKeyWord = New System.Windows.Forms.Button
        Me.ButtonClip = New System.Windows.Forms.Button
        Me.ButtonExplorer = New System.Windows.Forms.Button
        Me.PanelLLBEntry = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.ButtonLLBCancel = New System.Windows.Forms.Button
        Me.ButtonLLB_OK = New System.Windows.Forms.Button
        Me.TextBoxLLB = New System.Windows.Forms.TextBox
        Me.ClippingFileTypes = New System.Windows.Forms.GroupBox
        Me.CheckBoxHTML = New System.Windows.Forms.CheckBox
        Me.ButtonFileTypeCancelled = New System.Windows.Forms.Button
        Me.ButtonFileTypeSelectionDone = New System.Windows.Forms.Button
        Me.CheckBoxText = New System.Windows.Forms.CheckBox
        Me.CheckBoxPictures = New System.Windows.Forms.CheckBox
        Me.CheckBoxLinks = New System.Windows.Forms.CheckBox
        Me.PanelRightControl = New System.Windows.Forms.Panel
        Me.PanelBrowserControl = New System.Windows.Forms.Panel
        Me.ButtonSearchHTM = New System.Windows.Forms.Button
        Me.BtnSaveMacro = New System.Windows.Forms.Button
        Me.ButtonHelp = New System.Windows.Forms.Button
        Me.BtnToPrevA = New System.Windows.Forms.Button
        Me.BtnToNextA = New System.Windows.Forms.Button
        Me.BtnExplore = New System.Windows.Forms.Button
        Me.BtnClip = New System.Windows.Forms.Button
        Me.BtnUndoSelection = New System.Windows.Forms.Button
        Me.BtnConfirmSelection = New System.Windows.Forms.Button
        Me.BtnMarkAsTo = New System.Windows.Forms.Button
        Me.BtnMarkAsFrom = New System.Windows.Forms.Button
        Me.BtnFindNext = New System.Windows.Forms.Button
        Me.BtnSearchInSource = New System.Windows.Forms.Button
        Me.BtnViewBrowser = New System.Windows.Forms.Button
        Me.BtnViewSource = New System.Windows.Forms.Button
        Me.BtnClearKeyWord = New System.Windows.Forms.Button
        Me.BtnSetKeyWord = New System.Windows.Forms.Button
        Me.ButtonWebCancel = New System.Windows.Forms.Button
        Me.ButtonGoHome = New System.Windows.Forms.Button
        Me.ButtonGoForward = New System.Windows.Forms.Button
        Me.ButtonGoBack = New System.Windows.Forms.Button
        Me.ButtonBar = New System.Windows.Forms.Button
        Me.PanelPicSelection = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBoxPicMinH = New System.Windows.Forms.TextBox
        Me.TextBoxPicMinW = New System.Windows.Forms.TextBox
        Me.ButtonPicSelectionCancelled = New System.Windows.Forms.Button
        Me.ButtonPicselectionDone = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.OtherFileTypes = New System.Windows.Forms.TextBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.WebBrowser1 = New AxSHDocVw.AxWebBrowser
        Me.SourceViewer = New System.Windows.Forms.RichTextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelLeftControl.SuspendLayout()
        Me.PanelTreeControl.SuspendLayout()
        Me.PanelRight.SuspendLayout()
        Me.PanelMacro.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudMacroThreads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMacroRetries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMacroBuffSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelButtonBar.SuspendLayout()
        Me.PanelLLBEntry.SuspendLayout()
        Me.ClippingFileTypes.SuspendLayout()
        Me.PanelRightControl.SuspendLayout()
        Me.PanelBrowserControl.SuspendLayout()
        Me.PanelPicSelection.SuspendLayout()
        CType(Me.WebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.ComboBoxKeyWord)
        Me.PanelTop.Controls.Add(Me.ButtonDone)
        Me.PanelTop.Controls.Add(Me.Label15)
        Me.PanelTop.Controls.Add(Me.LabelSiteID)
        Me.PanelTop.Controls.Add(Me.Label3)
        Me.PanelTop.Controls.Add(Me.Label6)
        Me.PanelTop.Controls.Add(Me.TextBoxPageEncoding)
        Me.PanelTop.Controls.Add(Me.ButtonExit)
        Me.PanelTop.Controls.Add(Me.ButtonGO)
        Me.PanelTop.Controls.Add(Me.TextBoxSiteURL)
        Me.PanelTop.Controls.Add(Me.Label1)
        Me.PanelTop.Controls.Add(Me.Label7)
        Me.PanelTop.Controls.Add(Me.CurrentURL)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1094, 70)
        Me.PanelTop.TabIndex = 0
        '
        'ComboBoxKeyWord
        '
        Me.ComboBoxKeyWord.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxKeyWord.Location = New System.Drawing.Point(840, 40)
        Me.ComboBoxKeyWord.Name = "ComboBoxKeyWord"
        Me.ComboBoxKeyWord.Size = New System.Drawing.Size(160, 23)
        Me.ComboBoxKeyWord.TabIndex = 28
        '
        'ButtonDone
        '
        Me.ButtonDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDone.BackColor = System.Drawing.Color.Lime
        Me.ButtonDone.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDone.Location = New System.Drawing.Point(1008, 40)
        Me.ButtonDone.Name = "ButtonDone"
        Me.ButtonDone.Size = New System.Drawing.Size(72, 23)
        Me.ButtonDone.TabIndex = 27
        Me.ButtonDone.Text = "Done"
        Me.ButtonDone.Visible = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(768, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 16)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Key Word:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelSiteID
        '
        Me.LabelSiteID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelSiteID.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSiteID.Location = New System.Drawing.Point(760, 8)
        Me.LabelSiteID.Name = "LabelSiteID"
        Me.LabelSiteID.Size = New System.Drawing.Size(240, 23)
        Me.LabelSiteID.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(688, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Site ID:"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(592, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Encoding:"
        '
        'TextBoxPageEncoding
        '
        Me.TextBoxPageEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPageEncoding.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxPageEncoding.Location = New System.Drawing.Point(672, 40)
        Me.TextBoxPageEncoding.Name = "TextBoxPageEncoding"
        Me.TextBoxPageEncoding.Size = New System.Drawing.Size(80, 22)
        Me.TextBoxPageEncoding.TabIndex = 9
        Me.TextBoxPageEncoding.Text = ""
        Me.TextBoxPageEncoding.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExit.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(1008, 8)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(72, 23)
        Me.ButtonExit.TabIndex = 8
        Me.ButtonExit.Text = "Exit"
        '
        'ButtonGO
        '
        Me.ButtonGO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGO.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonGO.Location = New System.Drawing.Point(592, 8)
        Me.ButtonGO.Name = "ButtonGO"
        Me.ButtonGO.Size = New System.Drawing.Size(72, 23)
        Me.ButtonGO.TabIndex = 7
        Me.ButtonGO.Text = "GO"
        '
        'TextBoxSiteURL
        '
        Me.TextBoxSiteURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSiteURL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxSiteURL.Location = New System.Drawing.Point(104, 8)
        Me.TextBoxSiteURL.Name = "TextBoxSiteURL"
        Me.TextBoxSiteURL.Size = New System.Drawing.Size(480, 22)
        Me.TextBoxSiteURL.TabIndex = 4
        Me.TextBoxSiteURL.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "URL:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 23)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Browsing:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CurrentURL
        '
        Me.CurrentURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CurrentURL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CurrentURL.Location = New System.Drawing.Point(112, 40)
        Me.CurrentURL.Name = "CurrentURL"
        Me.CurrentURL.Size = New System.Drawing.Size(472, 23)
        Me.CurrentURL.TabIndex = 7
        Me.CurrentURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenu, Me.ViewMenu, Me.ClipMenu, Me.MenuItem1})
        '
        'FileMenu
        '
        Me.FileMenu.Index = 0
        Me.FileMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenuAddSite, Me.FileMenuOrganize, Me.FileMenuSaveSites, Me.FileMenuExit})
        Me.FileMenu.Text = "File"
        '
        'FileMenuAddSite
        '
        Me.FileMenuAddSite.Index = 0
        Me.FileMenuAddSite.Text = "Add Site"
        '
        'FileMenuOrganize
        '
        Me.FileMenuOrganize.Index = 1
        Me.FileMenuOrganize.Text = "Organize"
        '
        'FileMenuSaveSites
        '
        Me.FileMenuSaveSites.Index = 2
        Me.FileMenuSaveSites.Text = "Save Sites"
        '
        'FileMenuExit
        '
        Me.FileMenuExit.Index = 3
        Me.FileMenuExit.Text = "Exit"
        '
        'ViewMenu
        '
        Me.ViewMenu.Index = 1
        Me.ViewMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ViewMenuViewSource, Me.ViewMenuViewBrowser, Me.ViewMenuSearchInSource})
        Me.ViewMenu.Text = "View"
        '
        'ViewMenuViewSource
        '
        Me.ViewMenuViewSource.Index = 0
        Me.ViewMenuViewSource.Text = "View Source"
        '
        'ViewMenuViewBrowser
        '
        Me.ViewMenuViewBrowser.Index = 1
        Me.ViewMenuViewBrowser.Text = "View Browser"
        '
        'ViewMenuSearchInSource
        '
        Me.ViewMenuSearchInSource.Index = 2
        Me.ViewMenuSearchInSource.Text = "Search in Source"
        '
        'ClipMenu
        '
        Me.ClipMenu.Index = 2
        Me.ClipMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClipMenuDeletetoTOP, Me.ClipMenuDeletetoEnd, Me.ClipMenuFormat, Me.ClipMenuFont})
        Me.ClipMenu.Text = "Clipping"
        '
        'ClipMenuDeletetoTOP
        '
        Me.ClipMenuDeletetoTOP.Index = 0
        Me.ClipMenuDeletetoTOP.Text = "Delete to TOP"
        '
        'ClipMenuDeletetoEnd
        '
        Me.ClipMenuDeletetoEnd.Index = 1
        Me.ClipMenuDeletetoEnd.Text = "Delete to END"
        '
        'ClipMenuFormat
        '
        Me.ClipMenuFormat.Index = 2
        Me.ClipMenuFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClipMenuFormatBold, Me.ClipMenuFormatItalic, Me.ClipMenuFormatUnderline, Me.ClipMenuFormatLarger, Me.ClipMenuFormatSmaller})
        Me.ClipMenuFormat.Text = "Format Text"
        '
        'ClipMenuFormatBold
        '
        Me.ClipMenuFormatBold.Index = 0
        Me.ClipMenuFormatBold.Text = "Bold"
        '
        'ClipMenuFormatItalic
        '
        Me.ClipMenuFormatItalic.Index = 1
        Me.ClipMenuFormatItalic.Text = "Italic"
        '
        'ClipMenuFormatUnderline
        '
        Me.ClipMenuFormatUnderline.Index = 2
        Me.ClipMenuFormatUnderline.Text = "Underline"
        '
        'ClipMenuFormatLarger
        '
        Me.ClipMenuFormatLarger.Index = 3
        Me.ClipMenuFormatLarger.Text = "Larger"
        '
        'ClipMenuFormatSmaller
        '
        Me.ClipMenuFormatSmaller.Index = 4
        Me.ClipMenuFormatSmaller.Text = "Smaller"
        '
        'ClipMenuFont
        '
        Me.ClipMenuFont.Index = 3
        Me.ClipMenuFont.Text = "Font"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HelpMenuHelp, Me.HelpMenuAbout})
        Me.MenuItem1.Text = "Help"
        '
        'HelpMenuHelp
        '
        Me.HelpMenuHelp.Index = 0
        Me.HelpMenuHelp.Text = "Show HELP"
        '
        'HelpMenuAbout
        '
        Me.HelpMenuAbout.Index = 1
        Me.HelpMenuAbout.Text = "About"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar1
        '
        Me.StatusBar1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 647)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(1094, 24)
        Me.StatusBar1.TabIndex = 1
        Me.StatusBar1.Text = "StatusBar1"
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.Panel1)
        Me.PanelLeft.Controls.Add(Me.Splitter2)
        Me.PanelLeft.Controls.Add(Me.SiteTreeView)
        Me.PanelLeft.Controls.Add(Me.PanelLeftControl)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 70)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(216, 577)
        Me.PanelLeft.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LvMacroFavorites)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 389)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 188)
        Me.Panel1.TabIndex = 3
        '
        'LvMacroFavorites
        '
        Me.LvMacroFavorites.AllowDrop = True
        Me.LvMacroFavorites.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.LvMacroFavorites.ContextMenu = Me.ContextMenu1
        Me.LvMacroFavorites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvMacroFavorites.LargeImageList = Me.ImageList1
        Me.LvMacroFavorites.Location = New System.Drawing.Point(0, 0)
        Me.LvMacroFavorites.MultiSelect = False
        Me.LvMacroFavorites.Name = "LvMacroFavorites"
        Me.LvMacroFavorites.Size = New System.Drawing.Size(216, 188)
        Me.LvMacroFavorites.SmallImageList = Me.ImageList1
        Me.LvMacroFavorites.TabIndex = 1
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Macro and Quick Links"
        Me.ColumnHeader1.Width = 216
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ContextMenuRemoveFavorite, Me.ContextMenuEditMacro})
        '
        'ContextMenuRemoveFavorite
        '
        Me.ContextMenuRemoveFavorite.Index = 0
        Me.ContextMenuRemoveFavorite.Text = "Remove"
        '
        'ContextMenuEditMacro
        '
        Me.ContextMenuEditMacro.Index = 1
        Me.ContextMenuEditMacro.Text = "Edit Macro"
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 386)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(216, 3)
        Me.Splitter2.TabIndex = 2
        Me.Splitter2.TabStop = False
        '
        'SiteTreeView
        '
        Me.SiteTreeView.ContextMenu = Me.ContextMenu2
        Me.SiteTreeView.Dock = System.Windows.Forms.DockStyle.Top
        Me.SiteTreeView.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SiteTreeView.ImageList = Me.ImageList1
        Me.SiteTreeView.Location = New System.Drawing.Point(0, 30)
        Me.SiteTreeView.Name = "SiteTreeView"
        Me.SiteTreeView.Size = New System.Drawing.Size(216, 356)
        Me.SiteTreeView.TabIndex = 1
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SiteContextMenu_SetAs1st})
        '
        'SiteContextMenu_SetAs1st
        '
        Me.SiteContextMenu_SetAs1st.Index = 0
        Me.SiteContextMenu_SetAs1st.Text = "Set as 1st page"
        '
        'PanelLeftControl
        '
        Me.PanelLeftControl.Controls.Add(Me.PanelTreeControl)
        Me.PanelLeftControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLeftControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeftControl.Name = "PanelLeftControl"
        Me.PanelLeftControl.Size = New System.Drawing.Size(216, 30)
        Me.PanelLeftControl.TabIndex = 0
        '
        'PanelTreeControl
        '
        Me.PanelTreeControl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTreeControl.Controls.Add(Me.ButtonOrganize)
        Me.PanelTreeControl.Controls.Add(Me.ButtonAdd)
        Me.PanelTreeControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelTreeControl.Name = "PanelTreeControl"
        Me.PanelTreeControl.Size = New System.Drawing.Size(312, 32)
        Me.PanelTreeControl.TabIndex = 0
        '
        'ButtonOrganize
        '
        Me.ButtonOrganize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrganize.Location = New System.Drawing.Point(76, 2)
        Me.ButtonOrganize.Name = "ButtonOrganize"
        Me.ButtonOrganize.Size = New System.Drawing.Size(72, 23)
        Me.ButtonOrganize.TabIndex = 28
        Me.ButtonOrganize.Text = "Organize"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(0, 2)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(70, 23)
        Me.ButtonAdd.TabIndex = 27
        Me.ButtonAdd.Text = "Add Site"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(216, 70)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 577)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.PanelMacro)
        Me.PanelRight.Controls.Add(Me.PanelButtonBar)
        Me.PanelRight.Controls.Add(Me.PanelLLBEntry)
        Me.PanelRight.Controls.Add(Me.ClippingFileTypes)
        Me.PanelRight.Controls.Add(Me.PanelRightControl)
        Me.PanelRight.Controls.Add(Me.PanelPicSelection)
        Me.PanelRight.Controls.Add(Me.WebBrowser1)
        Me.PanelRight.Controls.Add(Me.SourceViewer)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Location = New System.Drawing.Point(219, 70)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(875, 577)
        Me.PanelRight.TabIndex = 4
        '
        'PanelMacro
        '
        Me.PanelMacro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelMacro.Controls.Add(Me.ButtonDateTest)
        Me.PanelMacro.Controls.Add(Me.ButtonMacroHelp)
        Me.PanelMacro.Controls.Add(Me.Label25)
        Me.PanelMacro.Controls.Add(Me.TextBoxMacroKeyWord)
        Me.PanelMacro.Controls.Add(Me.GroupBox1)
        Me.PanelMacro.Controls.Add(Me.LabelMacroURL)
        Me.PanelMacro.Controls.Add(Me.Label31)
        Me.PanelMacro.Controls.Add(Me.GroupBox5)
        Me.PanelMacro.Controls.Add(Me.ButtonMacroCancel)
        Me.PanelMacro.Controls.Add(Me.ButtonMacroSave)
        Me.PanelMacro.Controls.Add(Me.GroupBox3)
        Me.PanelMacro.Controls.Add(Me.GroupBox2)
        Me.PanelMacro.Controls.Add(Me.Label19)
        Me.PanelMacro.Controls.Add(Me.Label18)
        Me.PanelMacro.Controls.Add(Me.Label17)
        Me.PanelMacro.Controls.Add(Me.Label16)
        Me.PanelMacro.Controls.Add(Me.Label2)
        Me.PanelMacro.Controls.Add(Me.TextBoxMacroID)
        Me.PanelMacro.Controls.Add(Me.LabelMacroID)
        Me.PanelMacro.Location = New System.Drawing.Point(32, 48)
        Me.PanelMacro.Name = "PanelMacro"
        Me.PanelMacro.Size = New System.Drawing.Size(672, 472)
        Me.PanelMacro.TabIndex = 8
        Me.PanelMacro.Visible = False
        '
        'ButtonDateTest
        '
        Me.ButtonDateTest.Image = CType(resources.GetObject("ButtonDateTest.Image"), System.Drawing.Image)
        Me.ButtonDateTest.Location = New System.Drawing.Point(416, 432)
        Me.ButtonDateTest.Name = "ButtonDateTest"
        Me.ButtonDateTest.Size = New System.Drawing.Size(26, 26)
        Me.ButtonDateTest.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ButtonDateTest, "Test Date")
        '
        'ButtonMacroHelp
        '
        Me.ButtonMacroHelp.Image = CType(resources.GetObject("ButtonMacroHelp.Image"), System.Drawing.Image)
        Me.ButtonMacroHelp.Location = New System.Drawing.Point(456, 432)
        Me.ButtonMacroHelp.Name = "ButtonMacroHelp"
        Me.ButtonMacroHelp.Size = New System.Drawing.Size(26, 26)
        Me.ButtonMacroHelp.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.ButtonMacroHelp, "Help")
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(496, 376)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(152, 16)
        Me.Label25.TabIndex = 22
        Me.Label25.Text = "Key Word:"
        '
        'TextBoxMacroKeyWord
        '
        Me.TextBoxMacroKeyWord.Location = New System.Drawing.Point(496, 392)
        Me.TextBoxMacroKeyWord.Name = "TextBoxMacroKeyWord"
        Me.TextBoxMacroKeyWord.Size = New System.Drawing.Size(152, 22)
        Me.TextBoxMacroKeyWord.TabIndex = 21
        Me.TextBoxMacroKeyWord.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.cbMacro1TaskPerServer)
        Me.GroupBox1.Controls.Add(Me.nudMacroThreads)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.nudMacroRetries)
        Me.GroupBox1.Controls.Add(Me.nudMacroBuffSize)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(488, 240)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 128)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Download Parameters:"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(80, 96)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 16)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "Threads"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbMacro1TaskPerServer
        '
        Me.cbMacro1TaskPerServer.ForeColor = System.Drawing.Color.Black
        Me.cbMacro1TaskPerServer.Location = New System.Drawing.Point(16, 24)
        Me.cbMacro1TaskPerServer.Name = "cbMacro1TaskPerServer"
        Me.cbMacro1TaskPerServer.Size = New System.Drawing.Size(144, 16)
        Me.cbMacro1TaskPerServer.TabIndex = 22
        Me.cbMacro1TaskPerServer.Text = "1 task per server"
        '
        'nudMacroThreads
        '
        Me.nudMacroThreads.Location = New System.Drawing.Point(24, 96)
        Me.nudMacroThreads.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudMacroThreads.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMacroThreads.Name = "nudMacroThreads"
        Me.nudMacroThreads.Size = New System.Drawing.Size(56, 22)
        Me.nudMacroThreads.TabIndex = 27
        Me.nudMacroThreads.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMacroThreads.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(80, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 16)
        Me.Label32.TabIndex = 24
        Me.Label32.Text = "Buffer size"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(80, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 16)
        Me.Label33.TabIndex = 26
        Me.Label33.Text = "Retries"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudMacroRetries
        '
        Me.nudMacroRetries.Location = New System.Drawing.Point(24, 72)
        Me.nudMacroRetries.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudMacroRetries.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudMacroRetries.Name = "nudMacroRetries"
        Me.nudMacroRetries.Size = New System.Drawing.Size(56, 22)
        Me.nudMacroRetries.TabIndex = 25
        Me.nudMacroRetries.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMacroRetries.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nudMacroBuffSize
        '
        Me.nudMacroBuffSize.Increment = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudMacroBuffSize.Location = New System.Drawing.Point(8, 48)
        Me.nudMacroBuffSize.Maximum = New Decimal(New Integer() {32768, 0, 0, 0})
        Me.nudMacroBuffSize.Minimum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudMacroBuffSize.Name = "nudMacroBuffSize"
        Me.nudMacroBuffSize.Size = New System.Drawing.Size(72, 22)
        Me.nudMacroBuffSize.TabIndex = 23
        Me.nudMacroBuffSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudMacroBuffSize.Value = New Decimal(New Integer() {4096, 0, 0, 0})
        '
        'LabelMacroURL
        '
        Me.LabelMacroURL.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMacroURL.Location = New System.Drawing.Point(152, 40)
        Me.LabelMacroURL.Name = "LabelMacroURL"
        Me.LabelMacroURL.Size = New System.Drawing.Size(328, 23)
        Me.LabelMacroURL.TabIndex = 18
        Me.LabelMacroURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(32, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 17
        Me.Label31.Text = "URL:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.CheckBoxDLAll)
        Me.GroupBox5.Controls.Add(Me.GroupBox4)
        Me.GroupBox5.Controls.Add(Me.CheckBoxMacroACH)
        Me.GroupBox5.Controls.Add(Me.CheckBoxMacroAEX)
        Me.GroupBox5.Controls.Add(Me.CheckBoxMacroACL)
        Me.GroupBox5.Location = New System.Drawing.Point(488, 40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(168, 200)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Action:"
        '
        'CheckBoxDLAll
        '
        Me.CheckBoxDLAll.Location = New System.Drawing.Point(16, 32)
        Me.CheckBoxDLAll.Name = "CheckBoxDLAll"
        Me.CheckBoxDLAll.Size = New System.Drawing.Size(120, 24)
        Me.CheckBoxDLAll.TabIndex = 21
        Me.CheckBoxDLAll.Text = "Download All"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbMacroFormatHTML)
        Me.GroupBox4.Controls.Add(Me.rbMacroFormatRTF)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 80)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(136, 64)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Format"
        '
        'rbMacroFormatHTML
        '
        Me.rbMacroFormatHTML.Checked = True
        Me.rbMacroFormatHTML.Location = New System.Drawing.Point(40, 40)
        Me.rbMacroFormatHTML.Name = "rbMacroFormatHTML"
        Me.rbMacroFormatHTML.Size = New System.Drawing.Size(64, 16)
        Me.rbMacroFormatHTML.TabIndex = 1
        Me.rbMacroFormatHTML.TabStop = True
        Me.rbMacroFormatHTML.Text = "HTML"
        '
        'rbMacroFormatRTF
        '
        Me.rbMacroFormatRTF.Location = New System.Drawing.Point(40, 24)
        Me.rbMacroFormatRTF.Name = "rbMacroFormatRTF"
        Me.rbMacroFormatRTF.Size = New System.Drawing.Size(56, 16)
        Me.rbMacroFormatRTF.TabIndex = 0
        Me.rbMacroFormatRTF.Text = "RTF"
        '
        'CheckBoxMacroACH
        '
        Me.CheckBoxMacroACH.Location = New System.Drawing.Point(16, 168)
        Me.CheckBoxMacroACH.Name = "CheckBoxMacroACH"
        Me.CheckBoxMacroACH.Size = New System.Drawing.Size(128, 24)
        Me.CheckBoxMacroACH.TabIndex = 19
        Me.CheckBoxMacroACH.Text = "Auto-Chase"
        '
        'CheckBoxMacroAEX
        '
        Me.CheckBoxMacroAEX.Location = New System.Drawing.Point(16, 152)
        Me.CheckBoxMacroAEX.Name = "CheckBoxMacroAEX"
        Me.CheckBoxMacroAEX.Size = New System.Drawing.Size(128, 16)
        Me.CheckBoxMacroAEX.TabIndex = 18
        Me.CheckBoxMacroAEX.Text = "Auto-Explore"
        '
        'CheckBoxMacroACL
        '
        Me.CheckBoxMacroACL.Location = New System.Drawing.Point(16, 56)
        Me.CheckBoxMacroACL.Name = "CheckBoxMacroACL"
        Me.CheckBoxMacroACL.Size = New System.Drawing.Size(128, 24)
        Me.CheckBoxMacroACL.TabIndex = 17
        Me.CheckBoxMacroACL.Text = "Auto-Clip"
        '
        'ButtonMacroCancel
        '
        Me.ButtonMacroCancel.Location = New System.Drawing.Point(584, 432)
        Me.ButtonMacroCancel.Name = "ButtonMacroCancel"
        Me.ButtonMacroCancel.Size = New System.Drawing.Size(64, 23)
        Me.ButtonMacroCancel.TabIndex = 12
        Me.ButtonMacroCancel.Text = "Cancel"
        '
        'ButtonMacroSave
        '
        Me.ButtonMacroSave.Location = New System.Drawing.Point(496, 432)
        Me.ButtonMacroSave.Name = "ButtonMacroSave"
        Me.ButtonMacroSave.TabIndex = 11
        Me.ButtonMacroSave.Text = "Save"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.TextBoxEndGotoA)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.TextBoxEndFindNext)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.TextBoxEndString)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 240)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(464, 104)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Selection End"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(400, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 23)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "time(s)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEndGotoA
        '
        Me.TextBoxEndGotoA.Location = New System.Drawing.Point(352, 71)
        Me.TextBoxEndGotoA.Multiline = True
        Me.TextBoxEndGotoA.Name = "TextBoxEndGotoA"
        Me.TextBoxEndGotoA.Size = New System.Drawing.Size(40, 24)
        Me.TextBoxEndGotoA.TabIndex = 8
        Me.TextBoxEndGotoA.Text = ""
        Me.TextBoxEndGotoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(228, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 23)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Go to Next </A>:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(168, 72)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 23)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "time(s)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEndFindNext
        '
        Me.TextBoxEndFindNext.Location = New System.Drawing.Point(128, 71)
        Me.TextBoxEndFindNext.Multiline = True
        Me.TextBoxEndFindNext.Name = "TextBoxEndFindNext"
        Me.TextBoxEndFindNext.Size = New System.Drawing.Size(32, 24)
        Me.TextBoxEndFindNext.TabIndex = 5
        Me.TextBoxEndFindNext.Text = ""
        Me.TextBoxEndFindNext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 72)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 23)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Find Next:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxEndString
        '
        Me.TextBoxEndString.Location = New System.Drawing.Point(128, 32)
        Me.TextBoxEndString.Name = "TextBoxEndString"
        Me.TextBoxEndString.Size = New System.Drawing.Size(312, 22)
        Me.TextBoxEndString.TabIndex = 3
        Me.TextBoxEndString.Text = ""
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 23)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Search String:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.TextBoxStartGotoA)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TextBoxStartFindNext)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TextBoxStartString)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 128)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Selection Start"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(272, 104)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(184, 16)
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "Negative means backward."
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(400, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 23)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "time(s)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStartGotoA
        '
        Me.TextBoxStartGotoA.Location = New System.Drawing.Point(352, 71)
        Me.TextBoxStartGotoA.Multiline = True
        Me.TextBoxStartGotoA.Name = "TextBoxStartGotoA"
        Me.TextBoxStartGotoA.Size = New System.Drawing.Size(40, 24)
        Me.TextBoxStartGotoA.TabIndex = 8
        Me.TextBoxStartGotoA.Text = ""
        Me.TextBoxStartGotoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(228, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 23)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Go to Next <A>:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(168, 72)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 23)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "time(s)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxStartFindNext
        '
        Me.TextBoxStartFindNext.Location = New System.Drawing.Point(128, 71)
        Me.TextBoxStartFindNext.Multiline = True
        Me.TextBoxStartFindNext.Name = "TextBoxStartFindNext"
        Me.TextBoxStartFindNext.Size = New System.Drawing.Size(32, 24)
        Me.TextBoxStartFindNext.TabIndex = 5
        Me.TextBoxStartFindNext.Text = ""
        Me.TextBoxStartFindNext.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 23)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Find Next:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxStartString
        '
        Me.TextBoxStartString.Location = New System.Drawing.Point(128, 32)
        Me.TextBoxStartString.Name = "TextBoxStartString"
        Me.TextBoxStartString.Size = New System.Drawing.Size(312, 22)
        Me.TextBoxStartString.TabIndex = 3
        Me.TextBoxStartString.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 23)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Search String:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(56, 424)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(344, 40)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Exsample: 12/31/2006 ==> ##mm/##dd(+0)/##yyyy  or ##mm/##dd(-1)/##yyyy if today is" & _
        " Jan. 1, 2007"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(56, 352)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(424, 72)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "If search string contains date, replace the day with ##dd(-0), the Month (numeric" & _
        ") with ##mm, abbreviated month (Jan, Feb...) with ##mmm, fully spelled month wit" & _
        "h ##mmmm, 2digits year with ##yy and 4digits year with ##yyyy.  More in help."
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 352)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 23)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Note:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(256, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(144, 23)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Macro Editor"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Macro ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxMacroID
        '
        Me.TextBoxMacroID.Location = New System.Drawing.Point(144, 72)
        Me.TextBoxMacroID.Name = "TextBoxMacroID"
        Me.TextBoxMacroID.Size = New System.Drawing.Size(304, 22)
        Me.TextBoxMacroID.TabIndex = 2
        Me.TextBoxMacroID.Text = ""
        '
        'LabelMacroID
        '
        Me.LabelMacroID.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMacroID.Location = New System.Drawing.Point(152, 72)
        Me.LabelMacroID.Name = "LabelMacroID"
        Me.LabelMacroID.Size = New System.Drawing.Size(296, 23)
        Me.LabelMacroID.TabIndex = 19
        Me.LabelMacroID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelMacroID.Visible = False
        '
        'PanelButtonBar
        '
        Me.PanelButtonBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelButtonBar.Controls.Add(Me.ButtonSearchHTML)
        Me.PanelButtonBar.Controls.Add(Me.ButtonSaveMacro)
        Me.PanelButtonBar.Controls.Add(Me.ButtonPrevAS)
        Me.PanelButtonBar.Controls.Add(Me.ButtonNextAS)
        Me.PanelButtonBar.Controls.Add(Me.ButtonClearKeyWord)
        Me.PanelButtonBar.Controls.Add(Me.ButtonUndoSelection)
        Me.PanelButtonBar.Controls.Add(Me.ButtonConfirmSelection)
        Me.PanelButtonBar.Controls.Add(Me.ButtonViewSource)
        Me.PanelButtonBar.Controls.Add(Me.ButtonBackToBrowser)
        Me.PanelButtonBar.Controls.Add(Me.ButtonFindNextInSource)
        Me.PanelButtonBar.Controls.Add(Me.Button5)
        Me.PanelButtonBar.Controls.Add(Me.ButtonSearchInsource)
        Me.PanelButtonBar.Controls.Add(Me.ButtonMarkAsSelectLinkTo)
        Me.PanelButtonBar.Controls.Add(Me.ButtonMarkAsSelectLinkFrom)
        Me.PanelButtonBar.Controls.Add(Me.ButtonKeyWord)
        Me.PanelButtonBar.Controls.Add(Me.ButtonClip)
        Me.PanelButtonBar.Controls.Add(Me.ButtonExplorer)
        Me.PanelButtonBar.Location = New System.Drawing.Point(688, 32)
        Me.PanelButtonBar.Name = "PanelButtonBar"
        Me.PanelButtonBar.Size = New System.Drawing.Size(160, 400)
        Me.PanelButtonBar.TabIndex = 6
        '
        'ButtonSearchHTML
        '
        Me.ButtonSearchHTML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSearchHTML.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSearchHTML.Location = New System.Drawing.Point(0, 184)
        Me.ButtonSearchHTML.Name = "ButtonSearchHTML"
        Me.ButtonSearchHTML.Size = New System.Drawing.Size(156, 23)
        Me.ButtonSearchHTML.TabIndex = 49
        Me.ButtonSearchHTML.Text = "Search HTML elem."
        Me.ToolTip1.SetToolTip(Me.ButtonSearchHTML, "Search HTML element")
        '
        'ButtonSaveMacro
        '
        Me.ButtonSaveMacro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveMacro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonSaveMacro.Location = New System.Drawing.Point(0, 352)
        Me.ButtonSaveMacro.Name = "ButtonSaveMacro"
        Me.ButtonSaveMacro.Size = New System.Drawing.Size(156, 23)
        Me.ButtonSaveMacro.TabIndex = 48
        Me.ButtonSaveMacro.Text = "Save Macro"
        '
        'ButtonPrevAS
        '
        Me.ButtonPrevAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrevAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonPrevAS.Location = New System.Drawing.Point(0, 232)
        Me.ButtonPrevAS.Name = "ButtonPrevAS"
        Me.ButtonPrevAS.Size = New System.Drawing.Size(156, 23)
        Me.ButtonPrevAS.TabIndex = 46
        Me.ButtonPrevAS.Text = "Back to Prev Link"
        '
        'ButtonNextAS
        '
        Me.ButtonNextAS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNextAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonNextAS.Location = New System.Drawing.Point(0, 208)
        Me.ButtonNextAS.Name = "ButtonNextAS"
        Me.ButtonNextAS.Size = New System.Drawing.Size(156, 23)
        Me.ButtonNextAS.TabIndex = 44
        Me.ButtonNextAS.Text = "Go to Next Link"
        '
        'ButtonClearKeyWord
        '
        Me.ButtonClearKeyWord.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClearKeyWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonClearKeyWord.Location = New System.Drawing.Point(0, 69)
        Me.ButtonClearKeyWord.Name = "ButtonClearKeyWord"
        Me.ButtonClearKeyWord.Size = New System.Drawing.Size(156, 23)
        Me.ButtonClearKeyWord.TabIndex = 43
        Me.ButtonClearKeyWord.Text = "Clear Key Word"
        Me.ToolTip1.SetToolTip(Me.ButtonClearKeyWord, "Clear the KeyWord.")
        '
        'ButtonUndoSelection
        '
        Me.ButtonUndoSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonUndoSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonUndoSelection.Location = New System.Drawing.Point(0, 328)
        Me.ButtonUndoSelection.Name = "ButtonUndoSelection"
        Me.ButtonUndoSelection.Size = New System.Drawing.Size(156, 23)
        Me.ButtonUndoSelection.TabIndex = 42
        Me.ButtonUndoSelection.Text = "Undo Selection"
        '
        'ButtonConfirmSelection
        '
        Me.ButtonConfirmSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConfirmSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonConfirmSelection.Location = New System.Drawing.Point(0, 304)
        Me.ButtonConfirmSelection.Name = "ButtonConfirmSelection"
        Me.ButtonConfirmSelection.Size = New System.Drawing.Size(156, 23)
        Me.ButtonConfirmSelection.TabIndex = 41
        Me.ButtonConfirmSelection.Text = "Confirm Selection"
        '
        'ButtonViewSource
        '
        Me.ButtonViewSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonViewSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonViewSource.Location = New System.Drawing.Point(0, 92)
        Me.ButtonViewSource.Name = "ButtonViewSource"
        Me.ButtonViewSource.Size = New System.Drawing.Size(156, 23)
        Me.ButtonViewSource.TabIndex = 40
        Me.ButtonViewSource.Text = "View Source"
        Me.ToolTip1.SetToolTip(Me.ButtonViewSource, "Display HTML souce.")
        '
        'ButtonBackToBrowser
        '
        Me.ButtonBackToBrowser.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBackToBrowser.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonBackToBrowser.Location = New System.Drawing.Point(0, 115)
        Me.ButtonBackToBrowser.Name = "ButtonBackToBrowser"
        Me.ButtonBackToBrowser.Size = New System.Drawing.Size(156, 23)
        Me.ButtonBackToBrowser.TabIndex = 39
        Me.ButtonBackToBrowser.Text = "Return to Browser"
        Me.ToolTip1.SetToolTip(Me.ButtonBackToBrowser, "Retuen to the page on Browser")
        '
        'ButtonFindNextInSource
        '
        Me.ButtonFindNextInSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFindNextInSource.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonFindNextInSource.Location = New System.Drawing.Point(0, 161)
        Me.ButtonFindNextInSource.Name = "ButtonFindNextInSource"
        Me.ButtonFindNextInSource.Size = New System.Drawing.Size(156, 23)
        Me.ButtonFindNextInSource.TabIndex = 37
        Me.ButtonFindNextInSource.Text = "Search Next"
        Me.ToolTip1.SetToolTip(Me.ButtonFindNextInSource, "Search next Occurrence of the selected text on browser")
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button5.Location = New System.Drawing.Point(0, 376)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(156, 23)
        Me.Button5.TabIndex = 36
        Me.Button5.Text = "Help"
        '
        'ButtonSearchInsource
        '
        Me.ButtonSearchInsource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSearchInsource.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSearchInsource.Location = New System.Drawing.Point(0, 138)
        Me.ButtonSearchInsource.Name = "ButtonSearchInsource"
        Me.ButtonSearchInsource.Size = New System.Drawing.Size(156, 23)
        Me.ButtonSearchInsource.TabIndex = 34
        Me.ButtonSearchInsource.Text = "Search in Source"
        Me.ToolTip1.SetToolTip(Me.ButtonSearchInsource, "Search text on the browser in the HTML source.")
        '
        'ButtonMarkAsSelectLinkTo
        '
        Me.ButtonMarkAsSelectLinkTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMarkAsSelectLinkTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonMarkAsSelectLinkTo.Location = New System.Drawing.Point(0, 280)
        Me.ButtonMarkAsSelectLinkTo.Name = "ButtonMarkAsSelectLinkTo"
        Me.ButtonMarkAsSelectLinkTo.Size = New System.Drawing.Size(156, 23)
        Me.ButtonMarkAsSelectLinkTo.TabIndex = 33
        Me.ButtonMarkAsSelectLinkTo.Text = "Mark as END select"
        '
        'ButtonMarkAsSelectLinkFrom
        '
        Me.ButtonMarkAsSelectLinkFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMarkAsSelectLinkFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonMarkAsSelectLinkFrom.Location = New System.Drawing.Point(0, 256)
        Me.ButtonMarkAsSelectLinkFrom.Name = "ButtonMarkAsSelectLinkFrom"
        Me.ButtonMarkAsSelectLinkFrom.Size = New System.Drawing.Size(156, 23)
        Me.ButtonMarkAsSelectLinkFrom.TabIndex = 32
        Me.ButtonMarkAsSelectLinkFrom.Text = "Mark as STARTselect"
        '
        'ButtonKeyWord
        '
        Me.ButtonKeyWord.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonKeyWord.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonKeyWord.Location = New System.Drawing.Point(0, 46)
        Me.ButtonKeyWord.Name = "ButtonKeyWord"
        Me.ButtonKeyWord.Size = New System.Drawing.Size(156, 23)
        Me.ButtonKeyWord.TabIndex = 31
        Me.ButtonKeyWord.Text = "Add Key Word"
        Me.ToolTip1.SetToolTip(Me.ButtonKeyWord, "Select KeyWord on Web page or type it in the box above")
        '
        'ButtonClip
        '
        Me.ButtonClip.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonClip.Location = New System.Drawing.Point(0, 0)
        Me.ButtonClip.Name = "ButtonClip"
        Me.ButtonClip.Size = New System.Drawing.Size(156, 23)
        Me.ButtonClip.TabIndex = 2
        Me.ButtonClip.Text = "Clip Article"
        Me.ToolTip1.SetToolTip(Me.ButtonClip, "Clip article on Browser")
        '
        'ButtonExplorer
        '
        Me.ButtonExplorer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExplorer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonExplorer.Location = New System.Drawing.Point(0, 23)
        Me.ButtonExplorer.Name = "ButtonExplorer"
        Me.ButtonExplorer.Size = New System.Drawing.Size(156, 23)
        Me.ButtonExplorer.TabIndex = 1
        Me.ButtonExplorer.Text = "Link Explorer"
        Me.ToolTip1.SetToolTip(Me.ButtonExplorer, "Explore links on the web page")
        '
        'PanelLLBEntry
        '
        Me.PanelLLBEntry.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelLLBEntry.Controls.Add(Me.Label10)
        Me.PanelLLBEntry.Controls.Add(Me.ButtonLLBCancel)
        Me.PanelLLBEntry.Controls.Add(Me.ButtonLLB_OK)
        Me.PanelLLBEntry.Controls.Add(Me.TextBoxLLB)
        Me.PanelLLBEntry.Location = New System.Drawing.Point(72, 432)
        Me.PanelLLBEntry.Name = "PanelLLBEntry"
        Me.PanelLLBEntry.TabIndex = 5
        Me.PanelLLBEntry.Visible = False
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 16)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Please type link label:"
        '
        'ButtonLLBCancel
        '
        Me.ButtonLLBCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLLBCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonLLBCancel.Location = New System.Drawing.Point(108, 64)
        Me.ButtonLLBCancel.Name = "ButtonLLBCancel"
        Me.ButtonLLBCancel.Size = New System.Drawing.Size(64, 23)
        Me.ButtonLLBCancel.TabIndex = 42
        Me.ButtonLLBCancel.Text = "Cancel"
        '
        'ButtonLLB_OK
        '
        Me.ButtonLLB_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLLB_OK.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonLLB_OK.Location = New System.Drawing.Point(20, 64)
        Me.ButtonLLB_OK.Name = "ButtonLLB_OK"
        Me.ButtonLLB_OK.Size = New System.Drawing.Size(64, 23)
        Me.ButtonLLB_OK.TabIndex = 41
        Me.ButtonLLB_OK.Text = "OK"
        '
        'TextBoxLLB
        '
        Me.TextBoxLLB.Location = New System.Drawing.Point(16, 32)
        Me.TextBoxLLB.Name = "TextBoxLLB"
        Me.TextBoxLLB.Size = New System.Drawing.Size(168, 22)
        Me.TextBoxLLB.TabIndex = 0
        Me.TextBoxLLB.Text = ""
        '
        'ClippingFileTypes
        '
        Me.ClippingFileTypes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClippingFileTypes.Controls.Add(Me.CheckBoxHTML)
        Me.ClippingFileTypes.Controls.Add(Me.ButtonFileTypeCancelled)
        Me.ClippingFileTypes.Controls.Add(Me.ButtonFileTypeSelectionDone)
        Me.ClippingFileTypes.Controls.Add(Me.CheckBoxText)
        Me.ClippingFileTypes.Controls.Add(Me.CheckBoxPictures)
        Me.ClippingFileTypes.Controls.Add(Me.CheckBoxLinks)
        Me.ClippingFileTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClippingFileTypes.Location = New System.Drawing.Point(72, 32)
        Me.ClippingFileTypes.Name = "ClippingFileTypes"
        Me.ClippingFileTypes.Size = New System.Drawing.Size(120, 192)
        Me.ClippingFileTypes.TabIndex = 2
        Me.ClippingFileTypes.TabStop = False
        Me.ClippingFileTypes.Text = "Clipping:"
        Me.ClippingFileTypes.Visible = False
        '
        'CheckBoxHTML
        '
        Me.CheckBoxHTML.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxHTML.Location = New System.Drawing.Point(16, 24)
        Me.CheckBoxHTML.Name = "CheckBoxHTML"
        Me.CheckBoxHTML.Size = New System.Drawing.Size(70, 24)
        Me.CheckBoxHTML.TabIndex = 32
        Me.CheckBoxHTML.Text = "HTML"
        Me.ToolTip1.SetToolTip(Me.CheckBoxHTML, "Save clipped article as HTML file")
        '
        'ButtonFileTypeCancelled
        '
        Me.ButtonFileTypeCancelled.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFileTypeCancelled.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonFileTypeCancelled.ForeColor = System.Drawing.Color.Black
        Me.ButtonFileTypeCancelled.Location = New System.Drawing.Point(32, 166)
        Me.ButtonFileTypeCancelled.Name = "ButtonFileTypeCancelled"
        Me.ButtonFileTypeCancelled.Size = New System.Drawing.Size(64, 23)
        Me.ButtonFileTypeCancelled.TabIndex = 10
        Me.ButtonFileTypeCancelled.Text = "Cancel"
        '
        'ButtonFileTypeSelectionDone
        '
        Me.ButtonFileTypeSelectionDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFileTypeSelectionDone.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonFileTypeSelectionDone.ForeColor = System.Drawing.Color.Black
        Me.ButtonFileTypeSelectionDone.Location = New System.Drawing.Point(32, 134)
        Me.ButtonFileTypeSelectionDone.Name = "ButtonFileTypeSelectionDone"
        Me.ButtonFileTypeSelectionDone.Size = New System.Drawing.Size(64, 23)
        Me.ButtonFileTypeSelectionDone.TabIndex = 9
        Me.ButtonFileTypeSelectionDone.Text = "OK"
        '
        'CheckBoxText
        '
        Me.CheckBoxText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxText.Checked = True
        Me.CheckBoxText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxText.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxText.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxText.Location = New System.Drawing.Point(16, 62)
        Me.CheckBoxText.Name = "CheckBoxText"
        Me.CheckBoxText.Size = New System.Drawing.Size(96, 16)
        Me.CheckBoxText.TabIndex = 25
        Me.CheckBoxText.Text = "RTF Text"
        Me.ToolTip1.SetToolTip(Me.CheckBoxText, "Save clipped article as RTF file")
        '
        'CheckBoxPictures
        '
        Me.CheckBoxPictures.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxPictures.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxPictures.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPictures.Location = New System.Drawing.Point(32, 86)
        Me.CheckBoxPictures.Name = "CheckBoxPictures"
        Me.CheckBoxPictures.Size = New System.Drawing.Size(80, 16)
        Me.CheckBoxPictures.TabIndex = 31
        Me.CheckBoxPictures.Text = "Pictures"
        Me.ToolTip1.SetToolTip(Me.CheckBoxPictures, "Clip pictures on the web page")
        '
        'CheckBoxLinks
        '
        Me.CheckBoxLinks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxLinks.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxLinks.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxLinks.Location = New System.Drawing.Point(32, 110)
        Me.CheckBoxLinks.Name = "CheckBoxLinks"
        Me.CheckBoxLinks.Size = New System.Drawing.Size(64, 16)
        Me.CheckBoxLinks.TabIndex = 24
        Me.CheckBoxLinks.Text = "Links"
        Me.ToolTip1.SetToolTip(Me.CheckBoxLinks, "Clip links on the web page")
        '
        'PanelRightControl
        '
        Me.PanelRightControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRightControl.Controls.Add(Me.PanelBrowserControl)
        Me.PanelRightControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelRightControl.Name = "PanelRightControl"
        Me.PanelRightControl.Size = New System.Drawing.Size(875, 30)
        Me.PanelRightControl.TabIndex = 0
        '
        'PanelBrowserControl
        '
        Me.PanelBrowserControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelBrowserControl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBrowserControl.Controls.Add(Me.ButtonSearchHTM)
        Me.PanelBrowserControl.Controls.Add(Me.BtnSaveMacro)
        Me.PanelBrowserControl.Controls.Add(Me.ButtonHelp)
        Me.PanelBrowserControl.Controls.Add(Me.BtnToPrevA)
        Me.PanelBrowserControl.Controls.Add(Me.BtnToNextA)
        Me.PanelBrowserControl.Controls.Add(Me.BtnExplore)
        Me.PanelBrowserControl.Controls.Add(Me.BtnClip)
        Me.PanelBrowserControl.Controls.Add(Me.BtnUndoSelection)
        Me.PanelBrowserControl.Controls.Add(Me.BtnConfirmSelection)
        Me.PanelBrowserControl.Controls.Add(Me.BtnMarkAsTo)
        Me.PanelBrowserControl.Controls.Add(Me.BtnMarkAsFrom)
        Me.PanelBrowserControl.Controls.Add(Me.BtnFindNext)
        Me.PanelBrowserControl.Controls.Add(Me.BtnSearchInSource)
        Me.PanelBrowserControl.Controls.Add(Me.BtnViewBrowser)
        Me.PanelBrowserControl.Controls.Add(Me.BtnViewSource)
        Me.PanelBrowserControl.Controls.Add(Me.BtnClearKeyWord)
        Me.PanelBrowserControl.Controls.Add(Me.BtnSetKeyWord)
        Me.PanelBrowserControl.Controls.Add(Me.ButtonWebCancel)
        Me.PanelBrowserControl.Controls.Add(Me.ButtonGoHome)
        Me.PanelBrowserControl.Controls.Add(Me.ButtonGoForward)
        Me.PanelBrowserControl.Controls.Add(Me.ButtonGoBack)
        Me.PanelBrowserControl.Controls.Add(Me.ButtonBar)
        Me.PanelBrowserControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelBrowserControl.Name = "PanelBrowserControl"
        Me.PanelBrowserControl.Size = New System.Drawing.Size(875, 32)
        Me.PanelBrowserControl.TabIndex = 0
        '
        'ButtonSearchHTM
        '
        Me.ButtonSearchHTM.Image = CType(resources.GetObject("ButtonSearchHTM.Image"), System.Drawing.Image)
        Me.ButtonSearchHTM.Location = New System.Drawing.Point(217, 0)
        Me.ButtonSearchHTM.Name = "ButtonSearchHTM"
        Me.ButtonSearchHTM.Size = New System.Drawing.Size(26, 26)
        Me.ButtonSearchHTM.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.ButtonSearchHTM, "Search HTML element in source")
        '
        'BtnSaveMacro
        '
        Me.BtnSaveMacro.Image = CType(resources.GetObject("BtnSaveMacro.Image"), System.Drawing.Image)
        Me.BtnSaveMacro.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnSaveMacro.Location = New System.Drawing.Point(465, 0)
        Me.BtnSaveMacro.Name = "BtnSaveMacro"
        Me.BtnSaveMacro.Size = New System.Drawing.Size(26, 26)
        Me.BtnSaveMacro.TabIndex = 24
        Me.BtnSaveMacro.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.BtnSaveMacro, "Save Macro")
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Image = CType(resources.GetObject("ButtonHelp.Image"), System.Drawing.Image)
        Me.ButtonHelp.Location = New System.Drawing.Point(616, 0)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(26, 26)
        Me.ButtonHelp.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.ButtonHelp, "Help")
        '
        'BtnToPrevA
        '
        Me.BtnToPrevA.Image = CType(resources.GetObject("BtnToPrevA.Image"), System.Drawing.Image)
        Me.BtnToPrevA.Location = New System.Drawing.Point(274, 0)
        Me.BtnToPrevA.Name = "BtnToPrevA"
        Me.BtnToPrevA.Size = New System.Drawing.Size(26, 26)
        Me.BtnToPrevA.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.BtnToPrevA, "Back to Previous Link Element")
        '
        'BtnToNextA
        '
        Me.BtnToNextA.Image = CType(resources.GetObject("BtnToNextA.Image"), System.Drawing.Image)
        Me.BtnToNextA.Location = New System.Drawing.Point(248, 0)
        Me.BtnToNextA.Name = "BtnToNextA"
        Me.BtnToNextA.Size = New System.Drawing.Size(26, 26)
        Me.BtnToNextA.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.BtnToNextA, "Go to Next Link Element")
        '
        'BtnExplore
        '
        Me.BtnExplore.Image = CType(resources.GetObject("BtnExplore.Image"), System.Drawing.Image)
        Me.BtnExplore.Location = New System.Drawing.Point(434, 0)
        Me.BtnExplore.Name = "BtnExplore"
        Me.BtnExplore.Size = New System.Drawing.Size(26, 26)
        Me.BtnExplore.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.BtnExplore, "Link Explorer")
        '
        'BtnClip
        '
        Me.BtnClip.Image = CType(resources.GetObject("BtnClip.Image"), System.Drawing.Image)
        Me.BtnClip.Location = New System.Drawing.Point(62, 0)
        Me.BtnClip.Name = "BtnClip"
        Me.BtnClip.Size = New System.Drawing.Size(26, 26)
        Me.BtnClip.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.BtnClip, "Clip Article")
        '
        'BtnUndoSelection
        '
        Me.BtnUndoSelection.Image = CType(resources.GetObject("BtnUndoSelection.Image"), System.Drawing.Image)
        Me.BtnUndoSelection.Location = New System.Drawing.Point(398, 0)
        Me.BtnUndoSelection.Name = "BtnUndoSelection"
        Me.BtnUndoSelection.Size = New System.Drawing.Size(26, 26)
        Me.BtnUndoSelection.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.BtnUndoSelection, "Undo Selection")
        '
        'BtnConfirmSelection
        '
        Me.BtnConfirmSelection.Image = CType(resources.GetObject("BtnConfirmSelection.Image"), System.Drawing.Image)
        Me.BtnConfirmSelection.Location = New System.Drawing.Point(372, 0)
        Me.BtnConfirmSelection.Name = "BtnConfirmSelection"
        Me.BtnConfirmSelection.Size = New System.Drawing.Size(26, 26)
        Me.BtnConfirmSelection.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.BtnConfirmSelection, "Confirm Selection")
        '
        'BtnMarkAsTo
        '
        Me.BtnMarkAsTo.Image = CType(resources.GetObject("BtnMarkAsTo.Image"), System.Drawing.Image)
        Me.BtnMarkAsTo.Location = New System.Drawing.Point(336, 0)
        Me.BtnMarkAsTo.Name = "BtnMarkAsTo"
        Me.BtnMarkAsTo.Size = New System.Drawing.Size(26, 26)
        Me.BtnMarkAsTo.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.BtnMarkAsTo, "Mark as Select Links TO")
        '
        'BtnMarkAsFrom
        '
        Me.BtnMarkAsFrom.Image = CType(resources.GetObject("BtnMarkAsFrom.Image"), System.Drawing.Image)
        Me.BtnMarkAsFrom.Location = New System.Drawing.Point(310, 0)
        Me.BtnMarkAsFrom.Name = "BtnMarkAsFrom"
        Me.BtnMarkAsFrom.Size = New System.Drawing.Size(26, 26)
        Me.BtnMarkAsFrom.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.BtnMarkAsFrom, "Mark as Select Links FROM")
        '
        'BtnFindNext
        '
        Me.BtnFindNext.Image = CType(resources.GetObject("BtnFindNext.Image"), System.Drawing.Image)
        Me.BtnFindNext.Location = New System.Drawing.Point(181, 0)
        Me.BtnFindNext.Name = "BtnFindNext"
        Me.BtnFindNext.Size = New System.Drawing.Size(26, 26)
        Me.BtnFindNext.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.BtnFindNext, "Search Next")
        '
        'BtnSearchInSource
        '
        Me.BtnSearchInSource.Image = CType(resources.GetObject("BtnSearchInSource.Image"), System.Drawing.Image)
        Me.BtnSearchInSource.Location = New System.Drawing.Point(155, 0)
        Me.BtnSearchInSource.Name = "BtnSearchInSource"
        Me.BtnSearchInSource.Size = New System.Drawing.Size(26, 26)
        Me.BtnSearchInSource.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.BtnSearchInSource, "Search TEXT in Source")
        '
        'BtnViewBrowser
        '
        Me.BtnViewBrowser.Image = CType(resources.GetObject("BtnViewBrowser.Image"), System.Drawing.Image)
        Me.BtnViewBrowser.Location = New System.Drawing.Point(119, 0)
        Me.BtnViewBrowser.Name = "BtnViewBrowser"
        Me.BtnViewBrowser.Size = New System.Drawing.Size(26, 26)
        Me.BtnViewBrowser.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.BtnViewBrowser, "Return to Browser")
        '
        'BtnViewSource
        '
        Me.BtnViewSource.Image = CType(resources.GetObject("BtnViewSource.Image"), System.Drawing.Image)
        Me.BtnViewSource.Location = New System.Drawing.Point(93, 0)
        Me.BtnViewSource.Name = "BtnViewSource"
        Me.BtnViewSource.Size = New System.Drawing.Size(26, 26)
        Me.BtnViewSource.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.BtnViewSource, "View Source")
        '
        'BtnClearKeyWord
        '
        Me.BtnClearKeyWord.Image = CType(resources.GetObject("BtnClearKeyWord.Image"), System.Drawing.Image)
        Me.BtnClearKeyWord.Location = New System.Drawing.Point(26, 0)
        Me.BtnClearKeyWord.Name = "BtnClearKeyWord"
        Me.BtnClearKeyWord.Size = New System.Drawing.Size(26, 26)
        Me.BtnClearKeyWord.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.BtnClearKeyWord, "Clear Key Word")
        '
        'BtnSetKeyWord
        '
        Me.BtnSetKeyWord.Image = CType(resources.GetObject("BtnSetKeyWord.Image"), System.Drawing.Image)
        Me.BtnSetKeyWord.Location = New System.Drawing.Point(0, 0)
        Me.BtnSetKeyWord.Name = "BtnSetKeyWord"
        Me.BtnSetKeyWord.Size = New System.Drawing.Size(26, 26)
        Me.BtnSetKeyWord.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.BtnSetKeyWord, "Add Key Word")
        '
        'ButtonWebCancel
        '
        Me.ButtonWebCancel.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonWebCancel.ForeColor = System.Drawing.Color.Red
        Me.ButtonWebCancel.Location = New System.Drawing.Point(582, 0)
        Me.ButtonWebCancel.Name = "ButtonWebCancel"
        Me.ButtonWebCancel.Size = New System.Drawing.Size(26, 26)
        Me.ButtonWebCancel.TabIndex = 6
        Me.ButtonWebCancel.Text = "X"
        '
        'ButtonGoHome
        '
        Me.ButtonGoHome.Image = CType(resources.GetObject("ButtonGoHome.Image"), System.Drawing.Image)
        Me.ButtonGoHome.Location = New System.Drawing.Point(530, 0)
        Me.ButtonGoHome.Name = "ButtonGoHome"
        Me.ButtonGoHome.Size = New System.Drawing.Size(26, 26)
        Me.ButtonGoHome.TabIndex = 5
        '
        'ButtonGoForward
        '
        Me.ButtonGoForward.Image = CType(resources.GetObject("ButtonGoForward.Image"), System.Drawing.Image)
        Me.ButtonGoForward.Location = New System.Drawing.Point(556, 0)
        Me.ButtonGoForward.Name = "ButtonGoForward"
        Me.ButtonGoForward.Size = New System.Drawing.Size(26, 26)
        Me.ButtonGoForward.TabIndex = 4
        '
        'ButtonGoBack
        '
        Me.ButtonGoBack.Image = CType(resources.GetObject("ButtonGoBack.Image"), System.Drawing.Image)
        Me.ButtonGoBack.Location = New System.Drawing.Point(504, 0)
        Me.ButtonGoBack.Name = "ButtonGoBack"
        Me.ButtonGoBack.Size = New System.Drawing.Size(26, 26)
        Me.ButtonGoBack.TabIndex = 3
        '
        'ButtonBar
        '
        Me.ButtonBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBar.Location = New System.Drawing.Point(770, 2)
        Me.ButtonBar.Name = "ButtonBar"
        Me.ButtonBar.Size = New System.Drawing.Size(96, 23)
        Me.ButtonBar.TabIndex = 0
        Me.ButtonBar.Text = "ButtonBar"
        Me.ToolTip1.SetToolTip(Me.ButtonBar, "Show or Hide ButtonBar")
        '
        'PanelPicSelection
        '
        Me.PanelPicSelection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPicSelection.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelPicSelection.Controls.Add(Me.Label14)
        Me.PanelPicSelection.Controls.Add(Me.Label13)
        Me.PanelPicSelection.Controls.Add(Me.Label12)
        Me.PanelPicSelection.Controls.Add(Me.Label11)
        Me.PanelPicSelection.Controls.Add(Me.TextBoxPicMinH)
        Me.PanelPicSelection.Controls.Add(Me.TextBoxPicMinW)
        Me.PanelPicSelection.Controls.Add(Me.ButtonPicSelectionCancelled)
        Me.PanelPicSelection.Controls.Add(Me.ButtonPicselectionDone)
        Me.PanelPicSelection.Controls.Add(Me.Label9)
        Me.PanelPicSelection.Controls.Add(Me.Label8)
        Me.PanelPicSelection.Controls.Add(Me.Label4)
        Me.PanelPicSelection.Controls.Add(Me.OtherFileTypes)
        Me.PanelPicSelection.Controls.Add(Me.CheckBox3)
        Me.PanelPicSelection.Controls.Add(Me.CheckBox2)
        Me.PanelPicSelection.Controls.Add(Me.CheckBox1)
        Me.PanelPicSelection.Location = New System.Drawing.Point(192, 56)
        Me.PanelPicSelection.Name = "PanelPicSelection"
        Me.PanelPicSelection.Size = New System.Drawing.Size(190, 368)
        Me.PanelPicSelection.TabIndex = 4
        Me.PanelPicSelection.Visible = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(24, 216)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 40)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "Do not download pictures smaller than"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(112, 288)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 23)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "Height"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(32, 288)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 23)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "Width"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(88, 264)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 23)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "X"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxPicMinH
        '
        Me.TextBoxPicMinH.Location = New System.Drawing.Point(120, 264)
        Me.TextBoxPicMinH.Name = "TextBoxPicMinH"
        Me.TextBoxPicMinH.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxPicMinH.TabIndex = 47
        Me.TextBoxPicMinH.Text = ""
        '
        'TextBoxPicMinW
        '
        Me.TextBoxPicMinW.Location = New System.Drawing.Point(40, 264)
        Me.TextBoxPicMinW.Name = "TextBoxPicMinW"
        Me.TextBoxPicMinW.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxPicMinW.TabIndex = 46
        Me.TextBoxPicMinW.Text = ""
        '
        'ButtonPicSelectionCancelled
        '
        Me.ButtonPicSelectionCancelled.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPicSelectionCancelled.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPicSelectionCancelled.Location = New System.Drawing.Point(108, 320)
        Me.ButtonPicSelectionCancelled.Name = "ButtonPicSelectionCancelled"
        Me.ButtonPicSelectionCancelled.Size = New System.Drawing.Size(64, 23)
        Me.ButtonPicSelectionCancelled.TabIndex = 44
        Me.ButtonPicSelectionCancelled.Text = "Cancel"
        '
        'ButtonPicselectionDone
        '
        Me.ButtonPicselectionDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPicselectionDone.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPicselectionDone.Location = New System.Drawing.Point(12, 320)
        Me.ButtonPicselectionDone.Name = "ButtonPicselectionDone"
        Me.ButtonPicselectionDone.Size = New System.Drawing.Size(64, 23)
        Me.ButtonPicselectionDone.TabIndex = 43
        Me.ButtonPicselectionDone.Text = "OK"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 8)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "If you are not sure select all."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(20, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 16)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Picture file type"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 23)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Other:"
        '
        'OtherFileTypes
        '
        Me.OtherFileTypes.Location = New System.Drawing.Point(68, 128)
        Me.OtherFileTypes.Multiline = True
        Me.OtherFileTypes.Name = "OtherFileTypes"
        Me.OtherFileTypes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.OtherFileTypes.Size = New System.Drawing.Size(96, 56)
        Me.OtherFileTypes.TabIndex = 36
        Me.OtherFileTypes.Text = ""
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(52, 104)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox3.TabIndex = 35
        Me.CheckBox3.Text = ".BMP"
        '
        'CheckBox2
        '
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(52, 80)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox2.TabIndex = 34
        Me.CheckBox2.Text = ".GIF"
        '
        'CheckBox1
        '
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(52, 56)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox1.TabIndex = 33
        Me.CheckBox1.Text = ".JPG"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowDrop = True
        Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.ContainingControl = Me
        Me.WebBrowser1.Enabled = True
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 32)
        Me.WebBrowser1.OcxState = CType(resources.GetObject("WebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser1.Size = New System.Drawing.Size(880, 601)
        Me.WebBrowser1.TabIndex = 3
        '
        'SourceViewer
        '
        Me.SourceViewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SourceViewer.HideSelection = False
        Me.SourceViewer.Location = New System.Drawing.Point(0, 32)
        Me.SourceViewer.Name = "SourceViewer"
        Me.SourceViewer.Size = New System.Drawing.Size(867, 536)
        Me.SourceViewer.TabIndex = 7
        Me.SourceViewer.Text = "Source Viewer"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(1094, 671)
        Me.Controls.Add(Me.PanelRight)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.PanelTop)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form1"
        Me.Text = "Internet My-way"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelLeftControl.ResumeLayout(False)
        Me.PanelTreeControl.ResumeLayout(False)
        Me.PanelRight.ResumeLayout(False)
        Me.PanelMacro.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudMacroThreads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMacroRetries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMacroBuffSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.PanelButtonBar.ResumeLayout(False)
        Me.PanelLLBEntry.ResumeLayout(False)
        Me.ClippingFileTypes.ResumeLayout(False)
        Me.PanelRightControl.ResumeLayout(False)
        Me.PanelBrowserControl.ResumeLayout(False)
        Me.PanelPicSelection.ResumeLayout(False)
        CType(Me.WebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
