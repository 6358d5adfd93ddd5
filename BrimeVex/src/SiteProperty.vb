''' <summary>
''' A dialog that edits the saving settings of one Site. These are its ID, top folder, three
''' subfolder levels for clipped files and for downloaded files, file naming, date format, file
''' types, minimum picture size and favorite links. Load finds the Site in mainForm.sh under
''' SitePath and fills the controls, taking values from the default site when the top folder is
''' empty. OK writes the controls back into that same object, can copy the settings into the default
''' site, and redraws the main tree. The caller must set mainForm and SitePath before the form
''' loads, because Load uses both at once. A sample panel shows preview images from two rotating
''' queues, and Select copies the preset of the shown sample into the combos.
''' </summary>
Public Class SiteProperty
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ButtonOK is wired with AddHandler rather than Handles, so the call must come after
    ''' InitializeComponent, which creates the button; before it, the AddHandler would meet Nothing.
    ''' </summary>
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler ButtonOK.Click, AddressOf ButtonOK_Click_1
    End Sub

    ''' <summary>
    ''' Numbered choices for a subfolder level. This form never refers to these members; it stores
    ''' the combos' raw SelectedIndex values instead.
    ''' </summary>
    Public Enum SubFolder
        None = 0
        Category = 1
        KeyWord_Category = 2
        SiteID = 3
        KeyWord_SiteID = 4
        LinkLabel = 5
        KeyWord_LinkLabel = 6
        KeyWord = 7
        DateDate = 8
        KeyWord_Date = 9
        CategoryTree = 10
    End Enum

    ''' <summary>
    ''' ComboFileName_SelectedIndexChanged compares ComboFileNameClip.SelectedIndex with these
    ''' values, so the combo's items must stay in this order for the date format to be enabled at
    ''' the right choices.
    ''' </summary>
    Public Enum FIleNaming
        OriginalName = 0
        KeyWord_OriginalName = 1
        Date_OriginalName = 2
        LinkLabel = 3
        LinkLabel_Date = 4
        KeyWord = 5
        DateDate = 6
        KeyWord_Date = 7
        SiteID = 8
        SiteID_Date = 9
        SiteID_LinlLabel = 10
        SiteID_LinlLabel_Date = 11
        SiteID_KeyWord = 12
        SiteID_KeyWord_Date = 13
        Category_SiteID = 14
        Category_SiteID_Date = 15
        Category_SiteID_LinkLabel = 16
        Category_SiteID_LinkLabel_Date = 17
        Category_SiteID_KeyWord = 18
        Category_SiteID_KeyWord_Date = 19
        ArticleTitle = 20
        KeyWord_Article = 21
    End Enum
    ''' <summary>
    ''' This form does not refer to these members; the index of ComboDateFormat is stored raw as the
    ''' site's DateFormat.
    ''' </summary>
    Public Enum DatePattern
        yyyy_MM_dd = 0         '   2006-01-01
        yyyyMMdd = 1           '   20060101
        yy_MM_dd = 2           '   06-01-01
        yyMMdd = 3             '   060101
        yyyyMMMdd = 4          '  2006Jan01
        ggyy_MMMMdd = 5        '  ERAyy-MMdd
    End Enum

    Public Enum StartupPage
        WebPage = 0
        LinkExplore = 1
        MyFavorites = 2
    End Enum


    ''' <summary>
    ''' Load reads its position, sh and HomePath, and OK calls RedrawTree on it, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public mainForm As Form1
    ''' <summary>
    ''' The key used to look up the edited Site in mainForm.sh.
    ''' </summary>
    Public SitePath As String
    ''' <summary>
    ''' Load fills it and OK writes into it in place, so a Site found in sh is changed directly.
    ''' </summary>
    Dim theSite As Site
    ''' <summary>
    ''' Queues of sample names, rotated one step per call of ComboBoxSampleFor_SelectedIndexChanged;
    ''' each name is both an image file name and a Case label in LinkLabelSelect_LinkClicked.
    ''' </summary>
    Dim ACLSampleQue As New Queue
    Dim ADLSampleQue As New Queue
    ''' <summary>
    ''' The name of the sample last shown; LinkLabelSelect_LinkClicked reads it to pick which preset
    ''' to apply.
    ''' </summary>
    Dim ACLSample As String
    Dim ADLSample As String
    Dim AEXSample As String

    Private Sub SiteProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = mainForm.Top + mainForm.Height / 2 - Me.Height / 2        'center the form
        Me.Left = mainForm.Left + mainForm.Width / 2 - Me.Width / 2
        ' The order of Enqueue calls is the order in which samples appear. The second queue holds
        ' the AEX names even though it is called ADLSampleQue.
        ACLSampleQue.Enqueue("ACL01")
        ACLSampleQue.Enqueue("ACL01A")
        ACLSampleQue.Enqueue("ACL02")
        ACLSampleQue.Enqueue("ACL03A")
        ACLSampleQue.Enqueue("ACL03")
        ACLSampleQue.Enqueue("ACL04")
        ACLSampleQue.Enqueue("ACL04A")
        ACLSampleQue.Enqueue("ACL04B")
        ACLSampleQue.Enqueue("ACL05")
        ACLSampleQue.Enqueue("ACL06")
        ACLSampleQue.Enqueue("ACL99")
        ADLSampleQue.Enqueue("AEX01")
        ADLSampleQue.Enqueue("AEX02")
        ADLSampleQue.Enqueue("AEX03")
        ADLSampleQue.Enqueue("AEX04")
        ADLSampleQue.Enqueue("AEX05")
        ADLSampleQue.Enqueue("AEX06")
        ADLSampleQue.Enqueue("AEX07")
        ADLSampleQue.Enqueue("AEX08")
        ADLSampleQue.Enqueue("AEX09")
        ADLSampleQue.Enqueue("AEX99")
        ' The sample handlers match on this exact text, so it must equal the Case labels there.
        ComboBoxSampleFor.Text = "For Clipped Files"
        PanelConfigSample.BringToFront()

        ' When no Site is stored under SitePath, a new Site is edited instead, and OK writes into
        ' that new object.
        theSite = mainForm.sh.Item(Me.SitePath)
        If theSite Is Nothing Then
            theSite = New Site
        End If
        ' The placeholder goes into the text box, and OK copies the box back, so an untouched
        ' placeholder is saved as the ID "Site ID".
        If theSite.ID Is Nothing Then
            TextBoxSiteID.Text = "Site ID"
        Else
            TextBoxSiteID.Text = theSite.ID
        End If
        If theSite.URL Is Nothing Then

            LabelSiteURL.Text = "Site URL"
        Else
            LabelSiteURL.Text = theSite.URL
        End If
        LabelSiteTitle.Text = theSite.Title
        LabelSiteEncoding.Text = theSite.Encoding
        ' For a String, = Nothing is true for both Nothing and "", so a site with an empty top
        ' folder takes every setting GetDefault copies, overwriting its own.
        If theSite.TopFolder = Nothing Then
            Me.GetDefault(theSite)
        End If

        TextBoxTopFolder.Text = theSite.TopFolder
        ' Assigning SelectedIndex throws ArgumentOutOfRangeException if a stored value is below -1
        ' or past the last item, so stored values must fit each combo's item count.
        Combo1stClip.SelectedIndex = theSite.AutoClip1stSubFolder
        Combo2ndClip.SelectedIndex = theSite.AutoClip2ndSubFolder
        Combo3rdClip.SelectedIndex = theSite.AutoClip3rdSubFolder
        Combo1stADL.SelectedIndex = theSite.AutoDL1stSubFolder
        Combo2ndADL.SelectedIndex = theSite.AutoDL2ndSubFolder
        Combo3rdADL.SelectedIndex = theSite.AutoDL3rdSubFolder

        ' The ADL combos stand for the AEX settings too, and show the AutoDL and FileNamingADL
        ' values. Each Tag keeps the index shown, so OK changes an AEX setting only where its
        ' combo was changed.
        Combo1stADL.Tag = Combo1stADL.SelectedIndex
        Combo2ndADL.Tag = Combo2ndADL.SelectedIndex
        Combo3rdADL.Tag = Combo3rdADL.SelectedIndex
        ComboFileNameClip.SelectedIndex = theSite.FileNamingClip
        ComboFileNameADL.SelectedIndex = theSite.FileNamingADL
        ComboFileNameADL.Tag = ComboFileNameADL.SelectedIndex
        ComboDateFormat.SelectedIndex = theSite.DateFormat

        ' All boxes start unchecked, so only types found in DownloadFifleType end up ticked; a
        ' Nothing list leaves them all clear.
        CheckBoxBMP.Checked = False
        CheckBoxJPG.Checked = False
        CheckBoxGIF.Checked = False
        CheckBoxHTM.Checked = False
        CheckBoxAVI.Checked = False
        CheckBoxWMV.Checked = False
        CheckBoxRM.Checked = False
        CheckBoxMPEG.Checked = False
        CheckBoxQT.Checked = False
        CheckBoxMP3.Checked = False
        CheckBoxMP4.Checked = False
        CheckBoxWAV.Checked = False
        TextBoxOtherFileTypes.Text = ""


        If theSite.DownloadFifleType IsNot Nothing Then
            Dim i As Integer
            ' Matching ignores case through ToUpper. Entries not matching a checkbox go to the
            ' "Others" box, one per line, and an upper and lower case pair shows once.
            For i = 0 To theSite.DownloadFifleType.Length - 1
                ' The ElseIf chain stops at the first match, and matching is exact after ToUpper,
                ' so ".jpeg" does not tick the JPG box and goes to the other types box.
                If theSite.DownloadFifleType(i).ToUpper = ".JPG" Then
                    CheckBoxJPG.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".GIF" Then
                    CheckBoxGIF.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".HTM" Then
                    CheckBoxHTM.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".BMP" Then
                    CheckBoxBMP.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".AVI" Then
                    CheckBoxAVI.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".WMV" Then
                    CheckBoxWMV.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".RM" Then
                    CheckBoxRM.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".MPEG" Then
                    CheckBoxMPEG.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".QT" Then
                    CheckBoxQT.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".MP3" Then
                    CheckBoxMP3.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".MP4" Then
                    CheckBoxMP4.Checked = True
                ElseIf theSite.DownloadFifleType(i).ToUpper = ".WAV" Then
                    CheckBoxWAV.Checked = True
                ElseIf Array.IndexOf(TextBoxOtherFileTypes.Lines, theSite.DownloadFifleType(i).ToUpper) < 0 Then
                    TextBoxOtherFileTypes.AppendText(theSite.DownloadFifleType(i).ToUpper & vbCrLf)
                End If

            Next
        End If


        ' The width is split into sixths, with five for the label and one for the URL. For
        ' example, a width of 600 gives wid 100, so the columns are 500 and 100.
        Dim wid As Integer = Me.ListView1.Width / 6
        Me.ListView1.Columns.Add("Link Label", wid * 5, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("URL", wid, HorizontalAlignment.Left)


        Dim index As Integer
        If theSite.FavoriteLabels IsNot Nothing Then
            ' FavoriteLinks is read by the same index, so it needs at least as many entries as
            ' FavoriteLabels. Items(index) matches the array index only because the list starts
            ' empty.
            For index = 0 To theSite.FavoriteLabels.Length - 1
                ListView1.Items.Add(theSite.FavoriteLabels(index))
                ListView1.Items(index).SubItems.Add(theSite.FavoriteLinks(index))
            Next
        End If
        ' The checkboxes mark favorites for ButtonRemove_Click to delete.
        Me.ListView1.CheckBoxes = True
        Me.ListView1.View = View.Details
        Me.TextBoxPicMinW.Text = theSite.MinimumPictureWidth
        Me.TextBoxPicMinH.Text = theSite.MinimumPictureHeight
        ' Cleared on each load, so the default site changes only when the box is ticked in this
        ' session.
        Me.CheckBoxDefault.Checked = False
    End Sub


    ''' <summary>
    ''' Copies the save settings of the site stored under "TheRoot" plus a separator plus
    ''' "DefaultSite" into theSite. ID, URL, title and favorites are not copied. If no default site
    ''' exists, theSite is left as it was, so its TopFolder stays empty. The file type array is
    ''' assigned, not cloned, so both sites hold the same array until OK replaces theSite's.
    ''' </summary>
    Public Sub GetDefault(ByVal theSite As Site)

        Dim defaultSite As Site = mainForm.sh.Item(System.String.Concat("TheRoot", System.IO.Path.DirectorySeparatorChar, "DefaultSite"))

        If defaultSite IsNot Nothing Then
            theSite.AutoClip1stSubFolder = defaultSite.AutoClip1stSubFolder
            theSite.AutoClip2ndSubFolder = defaultSite.AutoClip2ndSubFolder
            theSite.AutoClip3rdSubFolder = defaultSite.AutoClip3rdSubFolder
            theSite.AutoDL1stSubFolder = defaultSite.AutoDL1stSubFolder
            theSite.AutoDL2ndSubFolder = defaultSite.AutoDL2ndSubFolder
            theSite.AutoDL3rdSubFolder = defaultSite.AutoDL3rdSubFolder
            theSite.AutoEX1stSubFolder = defaultSite.AutoEX1stSubFolder
            theSite.AutoEX2ndSubFolder = defaultSite.AutoEX2ndSubFolder
            theSite.AutoEX3rdSubFolder = defaultSite.AutoEX3rdSubFolder
            theSite.DateFormat = defaultSite.DateFormat
            theSite.DownloadFifleType = defaultSite.DownloadFifleType
            theSite.FileNamingClip = defaultSite.FileNamingClip
            theSite.FileNamingADL = defaultSite.FileNamingADL
            theSite.FileNamingAEX = defaultSite.FileNamingAEX
            theSite.MinimumPictureHeight = defaultSite.MinimumPictureHeight
            theSite.MinimumPictureWidth = defaultSite.MinimumPictureWidth
            theSite.TopFolder = defaultSite.TopFolder
        End If

    End Sub

    ''' <summary>
    ''' The reverse of Load: every field goes back into the site, and with "use as default" ticked
    ''' the save settings go into the default site too (the reverse of GetDefault).
    ''' </summary>
    Private Sub ButtonOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The ID is taken as typed, with no check for empty or duplicate values.
        theSite.ID = TextBoxSiteID.Text
        theSite.TopFolder = TextBoxTopFolder.Text
        theSite.AutoClip1stSubFolder = Combo1stClip.SelectedIndex
        theSite.AutoClip2ndSubFolder = Combo2ndClip.SelectedIndex
        theSite.AutoClip3rdSubFolder = Combo3rdClip.SelectedIndex
        theSite.AutoDL1stSubFolder = Combo1stADL.SelectedIndex
        theSite.AutoDL2ndSubFolder = Combo2ndADL.SelectedIndex
        theSite.AutoDL3rdSubFolder = Combo3rdADL.SelectedIndex
        ' Tag holds the index shown at load. For example, if AutoEX1st is 4 and AutoDL1st is 2,
        ' the combo shows 2; picking 3 sets both to 3, while leaving it at 2 keeps AutoEX1st at 4.
        ' Choosing a preset with Select also counts as a change.
        If Combo1stADL.SelectedIndex <> Combo1stADL.Tag Then theSite.AutoEX1stSubFolder = Combo1stADL.SelectedIndex
        If Combo2ndADL.SelectedIndex <> Combo2ndADL.Tag Then theSite.AutoEX2ndSubFolder = Combo2ndADL.SelectedIndex
        If Combo3rdADL.SelectedIndex <> Combo3rdADL.Tag Then theSite.AutoEX3rdSubFolder = Combo3rdADL.SelectedIndex
        theSite.FileNamingClip = ComboFileNameClip.SelectedIndex
        theSite.FileNamingADL = ComboFileNameADL.SelectedIndex
        If ComboFileNameADL.SelectedIndex <> ComboFileNameADL.Tag Then theSite.FileNamingAEX = ComboFileNameADL.SelectedIndex
        theSite.DateFormat = ComboDateFormat.SelectedIndex
        ' Val reads only the leading number, so "12px" gives 12 and "abc" gives 0. CInt rounds
        ' half to even, so "12.5" gives 12, and a value beyond the Integer range throws
        ' OverflowException.
        theSite.MinimumPictureWidth = CInt(Val(TextBoxPicMinW.Text))
        theSite.MinimumPictureHeight = CInt(Val(TextBoxPicMinH.Text))

        ' Each type is stored as an upper and a lower case pair, as Load reads them.
        Dim types As New ArrayList
        ' The caption of each box becomes the stored type, and Load recognises it only when its
        ' upper case equals a fixed string such as ".JPG", so the captions must read as those
        ' extensions.
        Dim boxes() As CheckBox = {CheckBoxJPG, CheckBoxGIF, CheckBoxHTM, CheckBoxBMP, CheckBoxAVI, CheckBoxWMV, CheckBoxRM, CheckBoxMPEG, CheckBoxQT, CheckBoxMP3, CheckBoxMP4, CheckBoxWAV}
        For Each cb As CheckBox In boxes
            If cb.Checked Then
                types.Add(cb.Text.ToUpper)
                types.Add(cb.Text.ToLower)
            End If
        Next
        For Each fileType As String In TextBoxOtherFileTypes.Lines
            ' Blank lines and single characters are dropped, and a missing dot is added, so "png"
            ' becomes ".PNG" and ".png". Duplicate lines are not removed here; Load collapses them
            ' when it reads the list back.
            If fileType.Trim.Length > 1 Then
                If fileType.StartsWith(".") = False Then fileType = "." & fileType
                types.Add(fileType.ToUpper)
                types.Add(fileType.ToLower)
            End If
        Next
        ' With nothing ticked or typed, this is an empty String array, not Nothing.
        theSite.DownloadFifleType = types.ToArray(GetType(String))

        ' With no items, an upper bound of -1 gives empty arrays, so saving an empty favorites
        ' list is valid.
        Dim labels(ListView1.Items.Count - 1) As String
        Dim links(ListView1.Items.Count - 1) As String
        For index As Integer = 0 To ListView1.Items.Count - 1
            labels(index) = ListView1.Items(index).Text
            ' Every item needs a second subitem for its URL; Load adds one to each item.
            links(index) = ListView1.Items(index).SubItems(1).Text
        Next
        theSite.FavoriteLabels = labels
        theSite.FavoriteLinks = links

        ' The default site is copied only when the box is ticked and that site exists. It receives
        ' the values already written above, including AEX settings left unchanged.
        Dim defaultSite As Site = mainForm.sh.Item(System.String.Concat("TheRoot", System.IO.Path.DirectorySeparatorChar, "DefaultSite"))
        If CheckBoxDefault.Checked AndAlso defaultSite IsNot Nothing Then
            defaultSite.AutoClip1stSubFolder = theSite.AutoClip1stSubFolder
            defaultSite.AutoClip2ndSubFolder = theSite.AutoClip2ndSubFolder
            defaultSite.AutoClip3rdSubFolder = theSite.AutoClip3rdSubFolder
            defaultSite.AutoDL1stSubFolder = theSite.AutoDL1stSubFolder
            defaultSite.AutoDL2ndSubFolder = theSite.AutoDL2ndSubFolder
            defaultSite.AutoDL3rdSubFolder = theSite.AutoDL3rdSubFolder
            defaultSite.AutoEX1stSubFolder = theSite.AutoEX1stSubFolder
            defaultSite.AutoEX2ndSubFolder = theSite.AutoEX2ndSubFolder
            defaultSite.AutoEX3rdSubFolder = theSite.AutoEX3rdSubFolder
            defaultSite.DateFormat = theSite.DateFormat
            defaultSite.DownloadFifleType = theSite.DownloadFifleType
            defaultSite.FileNamingClip = theSite.FileNamingClip
            defaultSite.FileNamingADL = theSite.FileNamingADL
            defaultSite.FileNamingAEX = theSite.FileNamingAEX
            defaultSite.MinimumPictureHeight = theSite.MinimumPictureHeight
            defaultSite.MinimumPictureWidth = theSite.MinimumPictureWidth
            defaultSite.TopFolder = theSite.TopFolder
        End If
        ' Called after all writes, so the main form's tree is rebuilt from the updated site.
        mainForm.RedrawTree()
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Removing an item shifts the later items down and lowers Count, so each pass stops after one
    ''' removal and scans again. For items A (checked), B and C (checked), pass one removes A, pass
    ''' two removes C, now at index 1, and pass three finds none and ends.
    ''' </summary>
    Private Sub ButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemove.Click
        If ListView1.Items Is Nothing Then
            Return
        End If
        Dim index As Integer
        Dim hadrem As Integer = 0
        Do 'do until no favorites were removed
            hadrem = 0
            For index = 0 To ListView1.Items.Count - 1
                If ListView1.Items.Item(index).Checked = True Then
                    ListView1.Items.Item(index).Remove()
                    hadrem += 1
                    Exit For 'only go through once and when list changed, restart enumeration
                End If
            Next

        Loop While hadrem <> 0
    End Sub

    ''' <summary>
    ''' Only OK writes the controls back. Values that GetDefault copied into theSite during Load
    ''' stay there even after Cancel.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The text box changes only when the folder dialog returns OK.
    ''' </summary>
    Private Sub ButtonSetFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetFolder.Click
        With Me.FolderBrowserDialog1
            If .ShowDialog = DialogResult.OK Then
                TextBoxTopFolder.Text = .SelectedPath
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both naming combos run this handler, but it tests only the clip naming index. It enables the
    ''' date format for the five listed date choices and never disables it, so other choices leave
    ''' Enabled as it was.
    ''' </summary>
    Private Sub ComboFileName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFileNameClip.SelectedIndexChanged, ComboFileNameADL.SelectedIndexChanged
        Select Case ComboFileNameClip.SelectedIndex
            Case FIleNaming.SiteID_Date
                ComboDateFormat.Enabled = True
            Case FIleNaming.Category_SiteID_Date
                ComboDateFormat.Enabled = True
            Case FIleNaming.LinkLabel_Date
                ComboDateFormat.Enabled = True
            Case FIleNaming.SiteID_LinlLabel_Date
                ComboDateFormat.Enabled = True
            Case FIleNaming.Category_SiteID_LinkLabel_Date
                ComboDateFormat.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Hides the sample panel and puts it behind the other controls, returning to the settings.
    ''' </summary>
    Private Sub LinkLabelMyself_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelMyself.LinkClicked
        PanelConfigSample.Visible = False
        PanelConfigSample.SendToBack()

    End Sub

    ''' <summary>
    ''' Shows the sample panel on top of the settings.
    ''' </summary>
    Private Sub ButtonSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSample.Click
        PanelConfigSample.Visible = True
        PanelConfigSample.BringToFront()

    End Sub

    ''' <summary>
    ''' Each call moves the chosen queue one step. For example, the first call shows ACL01 and
    ''' leaves ACL01A at the head with ACL01 at the tail. Text matching neither label shows nothing.
    ''' </summary>
    Private Sub ComboBoxSampleFor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSampleFor.SelectedIndexChanged
        Dim exClip, exDownload As Exception

        Select Case ComboBoxSampleFor.Text
            Case "For Clipped Files"
                ' Each call rotates the queue by one. The sample goes back on the tail even if its
                ' image is missing, so the queue never runs empty.
                ACLSample = ACLSampleQue.Dequeue
                ACLSampleQue.Enqueue(ACLSample)
                Try
                    ' HomePath must end with a path separator, because "images" and a separator are appended
                    ' directly.
                    Me.PictureBoxSample.Image = Image.FromFile(mainForm.HomePath & "images" & System.IO.Path.DirectorySeparatorChar & ACLSample & ".jpg")
                Catch exClip
                    Me.PictureBoxSample.Image = Nothing
                    Debug.WriteLine("SampleImage not found = " & ACLSample)
                End Try
            Case "For Downloaded Files"
                ' The same rotation as the clipped branch, applied to the download queue.
                ADLSample = ADLSampleQue.Dequeue
                ADLSampleQue.Enqueue(ADLSample)
                Try
                    Me.PictureBoxSample.Image = Image.FromFile(mainForm.HomePath & "images" & System.IO.Path.DirectorySeparatorChar & ADLSample & ".jpg")
                Catch exDownload
                    Me.PictureBoxSample.Image = Nothing
                    Debug.WriteLine("SampleImage not found = " & ADLSample)
                End Try

        End Select

    End Sub

    Private Sub LinkLabelNext_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelNext.LinkClicked
        ' Runs the selection handler again, which shows the next sample of the current kind.
        ComboBoxSampleFor_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub LinkLabelSelect_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelSelect.LinkClicked
        ' Applies the preset of the sample on show by setting the combo texts, so the combos' item
        ' texts must match these strings exactly. After a clipped preset, the view switches to
        ' downloaded files; after a downloaded preset, the panel closes. If no sample has been
        ' shown yet, no Case matches and the combos are unchanged.
        Select Case ComboBoxSampleFor.Text
            Case "For Clipped Files"
                ComboBoxSampleFor.Text = "For Downloaded Files"
                Select Case ACLSample
                    Case "ACL01"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "SiteID"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Article title"
                    Case "ACL01A"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "SiteID"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Date + Article"
                    Case "ACL02"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "SiteID"
                        Combo3rdClip.Text = "Date"
                        ComboFileNameClip.Text = "Article title"
                    Case "ACL03"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "Date"
                        Combo3rdClip.Text = "SiteID"
                        ComboFileNameClip.Text = "Article title"
                    Case "ACL03A"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "Date"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Site ID + Article title"
                    Case "ACL04"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "SiteID"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "KeyWord + Article Title"
                    Case "ACL04A"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "SiteID"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Key Word + Date"
                    Case "ACL04B"
                        Combo1stClip.Text = "KeyWord + Category"
                        Combo2ndClip.Text = "SiteID"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Article title"
                    Case "ACL05"
                        Combo1stClip.Text = "Date"
                        Combo2ndClip.Text = "None"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Site ID + Article title"
                    Case "ACL06"
                        Combo1stClip.Text = "Category Tree"
                        Combo2ndClip.Text = "Date"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Site ID + Article title"
                    ' This preset sets the same values as ACL01.
                    Case "ACL99"
                        Combo1stClip.Text = "Category"
                        Combo2ndClip.Text = "SiteID"
                        Combo3rdClip.Text = "None"
                        ComboFileNameClip.Text = "Article title"

                End Select

            Case "For Downloaded Files"
                PanelConfigSample.Visible = False
                PanelConfigSample.SendToBack()
                Select Case ADLSample
                    ' Changing the ADL combos here also changes their SelectedIndex away from the
                    ' Tag set in Load, so OK will write the AEX settings too.
                    Case "AEX01"
                        Combo1stADL.Text = "Category"
                        Combo2ndADL.Text = "SiteID"
                        Combo3rdADL.Text = "Link Label"
                        ComboFileNameADL.Text = "Original File Name from Web"
                    Case "AEX02"
                        Combo1stADL.Text = "Category"
                        Combo2ndADL.Text = "SiteID"
                        Combo3rdADL.Text = "None"
                        ComboFileNameADL.Text = "Link Label"
                    Case "AEX03"
                        Combo1stADL.Text = "Category"
                        Combo2ndADL.Text = "Key Word"
                        Combo3rdADL.Text = "None"
                        ComboFileNameADL.Text = "Date"
                    Case "AEX04"
                        Combo1stADL.Text = "Category"
                        Combo2ndADL.Text = "SiteID"
                        Combo3rdADL.Text = "Key Word"
                        ComboFileNameADL.Text = "Link label"
                    Case "AEX05"
                        Combo1stADL.Text = "Category"
                        Combo2ndADL.Text = "SiteID"
                        Combo3rdADL.Text = "None"
                        ComboFileNameADL.Text = "Original File Name from Web"
                    Case "AEX06"
                        Combo1stADL.Text = "Category"
                        Combo2ndADL.Text = "Key Word"
                        Combo3rdADL.Text = "None"
                        ComboFileNameADL.Text = "Link label"
                    Case "AEX07"
                        Combo1stADL.Text = "Link Label"
                        Combo2ndADL.Text = "None"
                        Combo3rdADL.Text = "None"
                        ComboFileNameADL.Text = "Date"
                    Case "AEX08"
                        Combo1stADL.Text = "Date"
                        Combo2ndADL.Text = "Key Word"
                        Combo3rdADL.Text = "None"
                        ComboFileNameADL.Text = "Link label"
                    Case "AEX09"
                        Combo1stADL.Text = "Category Tree"
                        Combo2ndADL.Text = "Key Word"
                        Combo3rdADL.Text = "None"
                        ComboFileNameADL.Text = "Original File Name from Web"
                    Case "AEX99"
                        Combo1stADL.Text = "Category"
                        Combo2ndADL.Text = "SiteID"
                        Combo3rdADL.Text = "Link Label"
                        ComboFileNameADL.Text = "Original File Name from Web"
                End Select
        End Select
    End Sub
End Class
