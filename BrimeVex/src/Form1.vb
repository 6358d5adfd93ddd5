' Declares the main window's state for a browser-based web clipping tool: designer-created
' controls, which include an ActiveX web browser, a source viewer, a site tree, a macro list and
' macro settings inputs, followed by plain fields. The fields hold the current page, the selection
' and search state, the macro parameters, the mode flags and the user and key values. Every field
' here is per-instance, with no initializers, so each one starts at its type's default (Nothing,
' 0, False or Date.MinValue) until other members of the partial class assign it. The Imports bring
' in the mshtml document interfaces, threading, cryptography, web mail and the wpg namespace for
' that code to use.
Imports mshtml
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Web.Mail
Imports BrimeVex.wpg
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Declared without New, so this stays Nothing until another member of the class assigns it.
    ''' </summary>
    Private FormSettings As FormSettingStore

    ''' <summary>
    ''' WithEvents lets handlers bind to each control through Handles clauses, and assigning a new
    ''' control to one of these fields moves those bindings to the new instance.
    ''' </summary>
    Friend WithEvents BtnViewSource As System.Windows.Forms.Button
    Friend WithEvents BtnViewBrowser As System.Windows.Forms.Button
    Friend WithEvents BtnClearKeyWord As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents BtnSearchInSource As System.Windows.Forms.Button
    Friend WithEvents BtnSetKeyWord As System.Windows.Forms.Button
    Friend WithEvents BtnExplore As System.Windows.Forms.Button
    Friend WithEvents ButtonExplorer As System.Windows.Forms.Button
    Friend WithEvents BtnClip As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonClip As System.Windows.Forms.Button
    Friend WithEvents BtnUndoSelection As System.Windows.Forms.Button
    Friend WithEvents BtnConfirmSelection As System.Windows.Forms.Button
    Friend WithEvents ButtonWebCancel As System.Windows.Forms.Button
    Friend WithEvents BtnMarkAsTo As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ButtonGoHome As System.Windows.Forms.Button
    Friend WithEvents BtnMarkAsFrom As System.Windows.Forms.Button
    Friend WithEvents BtnFindNext As System.Windows.Forms.Button
    Friend WithEvents ButtonGoForward As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonGoBack As System.Windows.Forms.Button
    Friend WithEvents FileMenuAddSite As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuOrganize As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonBar As System.Windows.Forms.Button
    Friend WithEvents FileMenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonDone As System.Windows.Forms.Button
    Friend WithEvents ViewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ViewMenuViewSource As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonClearKeyWord As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ViewMenuViewBrowser As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonUndoSelection As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Declared as a RichTextBox rather than a TextBox, so the control that shows page source can
    ''' carry per-range formatting as well as plain text.
    ''' </summary>
    Friend WithEvents SourceViewer As System.Windows.Forms.RichTextBox
    Friend WithEvents ViewMenuSearchInSource As System.Windows.Forms.MenuItem
    Friend WithEvents ClipMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonConfirmSelection As System.Windows.Forms.Button
    Friend WithEvents ClipMenuFormat As System.Windows.Forms.MenuItem
    Friend WithEvents ClipMenuFormatBold As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonMarkAsSelectLinkFrom As System.Windows.Forms.Button
    Friend WithEvents ClipMenuFormatItalic As System.Windows.Forms.MenuItem
    Friend WithEvents ClipMenuFormatUnderline As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonMarkAsSelectLinkTo As System.Windows.Forms.Button
    Friend WithEvents ClipMenuFormatLarger As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonSearchInsource As System.Windows.Forms.Button
    Friend WithEvents ClipMenuFormatSmaller As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonFindNextInSource As System.Windows.Forms.Button
    Friend WithEvents ClipMenuFont As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonBackToBrowser As System.Windows.Forms.Button
    Friend WithEvents ButtonNextAS As System.Windows.Forms.Button
    Friend WithEvents ButtonPrevAS As System.Windows.Forms.Button
    Friend WithEvents ButtonViewSource As System.Windows.Forms.Button
    Friend WithEvents CheckBoxHTML As System.Windows.Forms.CheckBox
    Friend WithEvents BtnToPrevA As System.Windows.Forms.Button
    Friend WithEvents ButtonKeyWord As System.Windows.Forms.Button
    Friend WithEvents BtnToNextA As System.Windows.Forms.Button
    Friend WithEvents FileMenuSaveSites As System.Windows.Forms.MenuItem
    Friend WithEvents ClipMenuDeletetoTOP As System.Windows.Forms.MenuItem
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ClipMenuDeletetoEnd As System.Windows.Forms.MenuItem
    Friend WithEvents PanelButtonBar As System.Windows.Forms.Panel
    Friend WithEvents HelpMenuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents HelpMenuAbout As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ListView whose SelectedItems collection is what a field like SelectedLinkItems, further
    ''' down, can hold.
    ''' </summary>
    Friend WithEvents LvMacroFavorites As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ButtonSaveMacro As System.Windows.Forms.Button
    Friend WithEvents BtnSaveMacro As System.Windows.Forms.Button
    Friend WithEvents PanelMacro As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPicMinH As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPicMinW As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPicselectionDone As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ButtonPicSelectionCancelled As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonLLB_OK As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ButtonLLBCancel As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLLB As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMacroID As System.Windows.Forms.TextBox
    Friend WithEvents PanelLLBEntry As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBoxStartString As System.Windows.Forms.TextBox
    Friend WithEvents PanelPicSelection As System.Windows.Forms.Panel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxStartGotoA As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents OtherFileTypes As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEndGotoA As System.Windows.Forms.TextBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEndFindNext As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFileTypeCancelled As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TextBoxEndString As System.Windows.Forms.TextBox
    ''' <summary>
    ''' An ActiveX browser hosted through the AxSHDocVw interop wrapper, so its events arrive
    ''' through that wrapper rather than through a managed WebBrowser control.
    ''' </summary>
    Friend WithEvents WebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents ButtonFileTypeSelectionDone As System.Windows.Forms.Button
    Friend WithEvents ClippingFileTypes As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSiteID As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents ButtonMacroSave As System.Windows.Forms.Button
    ''' <summary>
    ''' A TreeNode is tied to one TreeView at a time, which matters for the node field declared
    ''' further down.
    ''' </summary>
    Friend WithEvents SiteTreeView As System.Windows.Forms.TreeView
    Friend WithEvents ButtonMacroCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOrganize As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents TextBoxStartFindNext As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxPictures As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxLinks As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxText As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMacroAEX As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentURL As System.Windows.Forms.Label
    Friend WithEvents CheckBoxMacroACL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMacroACH As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ContextMenuRemoveFavorite As System.Windows.Forms.MenuItem
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelMacroURL As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMacroFormatRTF As System.Windows.Forms.RadioButton
    Friend WithEvents PanelBrowserControl As System.Windows.Forms.Panel
    Friend WithEvents rbMacroFormatHTML As System.Windows.Forms.RadioButton
    Friend WithEvents PanelTreeControl As System.Windows.Forms.Panel
    Friend WithEvents PanelRightControl As System.Windows.Forms.Panel
    Friend WithEvents PanelLeftControl As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cbMacro1TaskPerServer As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so moving it into the Integer macro fields below goes
    ''' through a narrowing conversion.
    ''' </summary>
    Friend WithEvents nudMacroBuffSize As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Like the other components here, created by the designer code, and ShowDialog on it returns
    ''' DialogResult.OK only when the user confirms a file name.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents nudMacroRetries As System.Windows.Forms.NumericUpDown
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents nudMacroThreads As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBoxPageEncoding As System.Windows.Forms.TextBox
    Friend WithEvents LabelMacroID As System.Windows.Forms.Label
    Friend WithEvents ContextMenuEditMacro As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonGO As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDLAll As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxSiteURL As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxKeyWord As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxMacroKeyWord As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents SiteContextMenu_SetAs1st As System.Windows.Forms.MenuItem
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These four buttons sit after the components field but inside the designer region, so they
    ''' are still created and wired in the same way as the controls above.
    ''' </summary>
    Friend WithEvents ButtonMacroHelp As System.Windows.Forms.Button
    Friend WithEvents ButtonSearchHTML As System.Windows.Forms.Button
    Friend WithEvents ButtonSearchHTM As System.Windows.Forms.Button
    Friend WithEvents ButtonDateTest As System.Windows.Forms.Button

#End Region

    ' these two fields are for keyword search used by wpg 

    Public PageTitle As String  ' the title of an article for clipping 

    ''' <summary>
    ''' Backing fields with a leading underscore; both start as Nothing, not as an empty string, so
    ''' a test such as _URL.Length would throw before the first assignment.
    ''' </summary>
    Private _URL As String
    Private _Encoding As String

    'thread status
    'NotStarted = 0
    'Running    = 1
    'Completed  = 2
    'Aborted    = 4
    'Suspended  = 8
    'WaitSleepJoin = 32
    Private status As Integer

    'Documents
    Private Doc As mshtml.IHTMLDocument ' it has only body 

    ''' <summary>
    ''' A public field that sits alongside PageTitle; the two are separate strings, and writing one
    ''' never changes the other.
    ''' </summary>
    Public WebPageTitle As String

    ' Helper classes

    'Component

    Private wp_ws As Integer    ' store web page size
    Private wp_wm As String     ' store web page matched mode



    ''' <summary>
    ''' Public String with no initializer, so any caller that reads it before it is assigned gets
    ''' Nothing.
    ''' </summary>
    Public ThePath As String ' PathToStorage


    Public HomePath As String

    ''' <summary>
    ''' Starts as Nothing, so a category test should treat Nothing as the case where no category is
    ''' open yet.
    ''' </summary>
    Private OpenedCat As String
    '' a calss to store key word for auto fill text box



    'Article

    Private thread1 As Thread

    ''' <summary>
    ''' Private Const values are fixed at compile time and inlined wherever they are used, so
    ''' changing one means rebuilding every use, and code cannot change it at run time.
    ''' </summary>
    Private Const SuperComputer As String = "~!@#$%^&*()_+="
    ''' <summary>
    ''' Inside a Visual Basic string literal the doubled "" stands for one double-quote character,
    ''' so this constant holds a single quote mark at that position, not two.
    ''' </summary>
    Private Const SuperUser As String = "<>?:""{}|,./;'[]\"
    Private Const SuperMail As String = "zZxXcCvVbBnNmM"


    ''' <summary>
    ''' Declared without New; whatever kind theProduct is decides whether this starts as Nothing or
    ''' as a default value.
    ''' </summary>
    Public theVersion As theProduct
    Public Version As String

    ''' <summary>
    ''' Date is a value type, so before it is assigned this holds Date.MinValue (midnight on
    ''' 1/1/0001), not Nothing.
    ''' </summary>
    Public Expiration As Date
    Public ComputerName As String
    Public Username As String
    Public MailAddress As String

    ''' <summary>
    ''' Visual Basic identifiers ignore case, so key4 below and a use written Key4 name the same
    ''' field; all four start as Nothing.
    ''' </summary>
    Public Key1 As String
    Public Key2 As String
    Public Key3 As String
    Public key4 As String

    ''' <summary>
    ''' A TreeNode kept at form level so it can be carried from one method to another; it is Nothing
    ''' until assigned.
    ''' </summary>
    Private node As TreeNode
    Private URLToSync As String     ' store the URL that is accessed by LaunchURL function.
    Private URLReady As String      ' not used

    Private PrevURL As String       ' e.g., "some URL queued w/ LaunchURL"
    Private PrevWPGrequest As String    ' e.g., "browsing"
    Private PrevBRZrequest As String    ' e.g., "exploration"

    ''' <summary>
    ''' A separate string from URLToSync and PrevURL, so each one changes only when it is assigned
    ''' directly.
    ''' </summary>
    Private URLOnBrowser As String

    ''' <summary>
    ''' Four independent Booleans, all False at start; nothing in these declarations stops more than
    ''' one from being True at once, so whatever assigns them decides whether the modes can overlap.
    ''' </summary>
    Private OnClipping As Boolean
    Private OnExplore As Boolean
    Private OnBrowsing As Boolean
    Private OnMacro As Boolean

    ' picture selection
    Private MinimumPictureHeight As Integer
    ''' <summary>
    ''' Both minimums start at 0, and a size test of the form value &gt;= 0 passes for every picture
    ''' until they are set, for example from TextBoxPicMinW and TextBoxPicMinH.
    ''' </summary>
    Private MinimumPictureWidth As Integer

    ' selectedPicture (<-- web page selection)
    Private PictureWidth As ArrayList
    ''' <summary>
    ''' ArrayList stores Object, so reading a height back needs a conversion such as CInt, and the
    ''' list is Nothing until it is created with New.
    ''' </summary>
    Private PictureHeight As ArrayList

    ''' <summary>
    ''' Three untyped ArrayLists, each Nothing until created; Add or Count on one that was never
    ''' created throws NullReferenceException.
    ''' </summary>
    Private SrcLinkItems As ArrayList
    Private HyperLinkItems As ArrayList
    Private HyperLinkText As ArrayList

    ''' <summary>
    ''' Single starts at 0, so scaling a font size by this factor before it is assigned gives size
    ''' 0, for example 12 * 0 = 0.
    ''' </summary>
    Private FontSizefactor As Single
    Private unDoText As String
    ''' <summary>
    ''' A coordinate pair, both 0 at start, which is the same as the default of indexPoint below.
    ''' </summary>
    Private locX As Integer
    Private locY As Integer

    'Article
    ' the return values.
    Private fName As String
    ''' <summary>
    ''' Inside this class the unqualified name dir refers to this field, which hides the Visual
    ''' Basic Dir function, so that function must be called as FileSystem.Dir here.
    ''' </summary>
    Private dir As String
    Private fPath As String
    '-----------------

    Private ArticleTitle As String

    ''' <summary>
    ''' Two separate flags rather than one, so at start both are False; nothing here keeps ThreadOn
    ''' and ThreadOff opposite to each other.
    ''' </summary>
    Private ThreadOn As Boolean
    Private ThreadOff As Boolean


    ''' <summary>
    ''' A start marker made of a search string, an occurrence count and a number of anchor-tag
    ''' moves, matching the fields from SelectionStartString down; the macro and interactive copies
    ''' are separate, so editing one set leaves the other unchanged.
    ''' </summary>
    Private MacroSelectionStartString As String
    Private MacroSelectionStartFindNext As Integer
    Private MacroSelectionStartAtagMoves As Integer

    ''' <summary>
    ''' The end marker, with the same three parts as the start marker; the name
    ''' MacroSelectionEndSAtagMoves differs in form from MacroSelectionStartAtagMoves and has to be
    ''' typed exactly as declared.
    ''' </summary>
    Private MacroSelectionEndString As String
    Private MacroSelectionEndFindNext As Integer
    Private MacroSelectionEndSAtagMoves As Integer

    ''' <summary>
    ''' Action switches, all False by default, so a macro whose fields are never filled in has every
    ''' action turned off.
    ''' </summary>
    Private MacroActionDownloadAll As Boolean
    Private MacroActionAutoClip As Boolean
    Private MacroClipAsRTF As Boolean

    Private MacroActionAutoExp As Boolean
    Private MacroActionAutoChase As Boolean
    Private MacroChaseLabel As String

    ''' <summary>
    ''' If these are filled from the NumericUpDown controls, CInt of the Decimal value rounds half
    ''' to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Macro1TaskPerServer As Boolean
    Private MacroBufferSize As Integer
    Private MacroNumRetries As Integer
    Private MacroNumThreads As Integer
    Private MacroKeyWord As String

    Private MacroSelectionString As String

    ''' <summary>
    ''' Starts as False until set; any code that reads it before setting it sees False.
    ''' </summary>
    Private AddMacro As Boolean

    ''' <summary>
    ''' A SelectedListViewItemCollection is a live view of its ListView's current selection, not a
    ''' copy, so its contents change when the user changes the selection.
    ''' </summary>
    Private SelectedLinkItems As ListView.SelectedListViewItemCollection
    Private Lv1SelectedLabel As String
    Private Lv1SelectedURL As String

    Private SourceHighlighted As Boolean
    ''' <summary>
    ''' A Char array that is Nothing until allocated; reading searchingWords.Length before that
    ''' throws.
    ''' </summary>
    Private searchingWords As Char()
    Private SearchingURL As String

    Private SearchString As String


    ''' <summary>
    ''' The interactive versions of the start and end markers; the FindNext and AtagMoves counts
    ''' start at 0.
    ''' </summary>
    Private SelectionStartString As String
    Private SelectionStartFindNext As Integer
    Private SelectionStartAtagMoves As Integer

    Private SelectionEndString As String
    Private SelectionEndFindNext As Integer
    Private SelectionEndSAtagMoves As Integer


    ''' <summary>
    ''' selIndexStart, selIndexEnd and selIndexLength below are three independent Integers, all 0 at
    ''' start; no declaration keeps selIndexLength equal to selIndexEnd minus selIndexStart (for
    ''' example 40 - 10 = 30), so code that changes one has to update the others itself.
    ''' </summary>
    Private SelectedBodyHTML As String
    Private selIndexStart As Integer
    Private selIndexEnd As Integer
    Private selIndexLength As Integer

    ''' <summary>
    ''' Both positions start at 0, which is also a valid first index in a string, so 0 by itself
    ''' does not show that a position has never been set.
    ''' </summary>
    Private Position1 As Integer
    Private Position2 As Integer

    ''' <summary>
    ''' Three coordinate pairs (posX/posY, posX1/posY1, posX2/posY2); each starts at (0, 0).
    ''' </summary>
    Private posX As Integer
    Private posY As Integer
    Private posX1 As Integer
    Private posY1 As Integer
    Private posX2 As Integer
    Private posY2 As Integer

    ''' <summary>
    ''' System.Drawing.Point is a structure, so assigning it copies the X and Y values, and changing
    ''' the copy leaves this field unchanged; its default is (0, 0).
    ''' </summary>
    Private indexPoint As System.Drawing.Point


    ''' <summary>
    ''' AStagPos and AEtagPos are a pair of positions; both start at 0, and no declaration keeps
    ''' AStagPos at or below AEtagPos.
    ''' </summary>
    Private AStagPos As Integer
    Private AEtagPos As Integer

    ''' <summary>
    ''' Declared without New, so it is Nothing until assigned, and any member call made through it
    ''' before then throws NullReferenceException.
    ''' </summary>
    Private FirstPage As FirstPageSetter


End Class
