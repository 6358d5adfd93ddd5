' Runs the main window's startup: it restores saved window settings, wires the clipper and
' link-explorer panels into the form, loads the encrypted site tree, reads the encrypted license,
' settles the product version and trial expiry, and then opens either the saved first page or a
' fixed product page. The shared Rijndael object links the steps. LoadSiteTree sets its key from
' site.bin, and the license and the save routine both reuse that key, each with an IV stored at
' the front of its own file. Later code depends on form-wide state set here, such as TheRoot,
' TheSite, cp, theVersion and the browsing flags.
Imports System
Imports System.ComponentModel
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.Text
Imports System.Web


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Starts in the SiteDecoded status; the handlers that WithEvents allows live elsewhere in the
    ''' partial class.
    ''' </summary>
    Private WithEvents wp As New WebPage(WebPage.wpStatus.SiteDecoded)
    Public WithEvents sh As New SiteHandler
#End Region

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Window settings are kept in the registry under this key, separately for each form name,
        ' and are applied to this form at once.
        FormSettings = New FormSettingStore("Software\BrimeVex-InternetClipper\", Name)
        FormSettings.ApplySettings(Me)

        ' Must run before anything can raise sh.TreeUpdated, because that event is wired to
        ' RedrawTree inside AddComponents.
        AddComponents()

        Dim i As Integer
        Dim MyCurDir As String
        Dim Expire As DateTime
        MyCurDir = Directory.GetCurrentDirectory
        i = MyCurDir.LastIndexOf(Path.DirectorySeparatorChar)

        WebBrowser1.Height = PanelRight.Height - 30
        ' The working directory with a trailing separator. LoadSiteTree and the save routine open
        ' bare file names, which resolve against this same directory.
        HomePath = MyCurDir & Path.DirectorySeparatorChar
        PanelButtonBar.Visible = False
        PanelButtonBar.Hide()

        ' Must come before the license is read: it loads the Rijndael key that the license
        ' decryption below also uses. A false result means site.bin was missing, and the rest of
        ' startup is skipped.
        If LoadSiteTree() = False Then Exit Sub
        TheRoot = sh.Category("TheRoot")

        ' Comparing a Date with Nothing checks for the default value, so a tree that never
        ' recorded a start date gets today.
        If TheRoot.DateStarted = Nothing Then
            TheRoot.DateStarted = Today()
        End If

        ' A missing license is not fatal. The program carries on with the Unspecified version.
        If File.Exists(HomePath & "License.dat") = False Then
            MsgBox("License file is missing.")
            theVersion = theProduct.Unspecified
            TheRoot.ProductVersion = theProduct.Unspecified
        Else
            ' The file's first bytes, as many as the IV length, are the clear IV. The rest is
            ' ciphertext decrypted with the key loaded from site.bin.
            Dim fsLicense As New FileStream(HomePath & "License.dat", FileMode.Open)
            Dim LicenseIV(Rijndael.IV.Length - 1) As Byte
            fsLicense.Read(LicenseIV, 0, LicenseIV.Length)
            Rijndael.IV = LicenseIV
            Dim tform As ICryptoTransform
            tform = Rijndael.CreateDecryptor()
            Dim csread As New CryptoStream(fsLicense, tform, CryptoStreamMode.Read)
            Dim srdr As New StreamReader(csread)

            ' The decrypted license is read line by line in a fixed order: version, expiration
            ' date, computer name, user name, mail address, then four keys.
            Version = srdr.ReadLine
            Dim ExpirationInString As String = srdr.ReadLine
            ' The date is parsed with en-CA rules, so the text must follow that culture's format
            ' to parse. On failure the current time is used, after showing the bad text.
            Dim myculture As New System.Globalization.CultureInfo("en-CA")
            Try
                Expire = DateTime.Parse(ExpirationInString, myculture)
            Catch ex As Exception
                MsgBox(ex.Message & "=>" & ExpirationInString)
                Expire = DateTime.Now
            End Try

            Expiration = Expire
            ComputerName = srdr.ReadLine
            Username = srdr.ReadLine
            MailAddress = srdr.ReadLine
            Key1 = srdr.ReadLine
            Key2 = srdr.ReadLine
            Key3 = srdr.ReadLine
            key4 = srdr.ReadLine
            srdr.Close()

            'Special conditions
            If ComputerName = SuperComputer Then SpecialComputer = True
            If Username = SuperUser Then SoecialUser = True
            If MailAddress = SuperMail Then SpecialEmail = True
            ' When either registered name equals its special value, both are replaced by this
            ' machine's and this user's names, so the machine check below compares equal.
            If (ComputerName = SuperComputer) Or (Username = SuperUser) Then
                ComputerName = System.Environment.MachineName : Username = Environment.UserName
            End If
            If SpecialEmail = True Then MailAddress = "No need to enter"

            ' End stops the whole process at once; no further startup code runs.
            If (Not ComputerName = Environment.MachineName) AndAlso _
               (Not ComputerName = SuperComputer) AndAlso _
               (Not Username = SuperUser) _
               Then MsgBox("Registered computer name does not match with your environment.") : End

            Dim pv As theProduct
            ' A version string outside these six leaves pv at the enum's default value.
            Select Case Version
                Case "Trial" : pv = theProduct.Trial
                Case "Standard" : pv = theProduct.Standard
                Case "Upgrade" : pv = theProduct.Upgrade
                Case "Professional" : pv = theProduct.Professional
                Case "Commercial" : pv = theProduct.Commercial
                Case "Supervisor" : pv = theProduct.SuperVisor
            End Select
            ' For this user the license version is written straight into the tree. Otherwise the
            ' licensing dialog is shown only when the version stored in the tree differs from the
            ' license file.
            If Username = SuperUser Then
                TheRoot.ProductVersion = pv
            End If
            If Not Username = SuperUser Then
                If Not TheRoot.ProductVersion = pv Then
                    Dim LicenseKey As New Licenser
                    LicenseKey.bossForm = Me
                    LicenseKey.Version = Version
                    LicenseKey.Expiration = Expiration
                    LicenseKey.ComputerName = ComputerName
                    LicenseKey.Username = Username
                    LicenseKey.MailAddress = MailAddress
                    LicenseKey.Key1 = Key1
                    LicenseKey.Key2 = Key2
                    LicenseKey.Key3 = Key3
                    LicenseKey.key4 = key4
                    LicenseKey.CurrentVersion = TheRoot.ProductVersion.ToString
                    ' Modal. The dialog's Version property afterwards chooses the branch below,
                    ' and "Cancel" leaves theVersion and the tree untouched.
                    LicenseKey.ShowDialog()

                    Licensee = LicenseKey.Username

                    Select Case LicenseKey.Version
                        Case "Trial" : theVersion = theProduct.Trial
                            TheRoot.ProductVersion = theVersion
                            ' Only a trial takes an expiry date back from the dialog, and that
                            ' date replaces the one read from the license file.
                            Expire = LicenseKey.Expiration
                        Case "Standard" : theVersion = theProduct.Standard
                            TheRoot.ProductVersion = theVersion
                        Case "Upgrade" : theVersion = theProduct.Upgrade
                            TheRoot.ProductVersion = theVersion
                        Case "Professional" : theVersion = theProduct.Professional
                            TheRoot.ProductVersion = theVersion
                        Case "Commercial" : theVersion = theProduct.Commercial
                        ' A supervisor license opens a second modal dialog. It returns two values:
                        ' one for the running product and one stored in the tree.
                        Case "Supervisor" : Dim LicenseSV As New Supervisor : LicenseSV.bossForm = Me : LicenseSV.ShowDialog()
                            theVersion = LicenseSV.licenseOnProduct : TheRoot.ProductVersion = LicenseSV.licenseOnSite
                        Case "Cancel"
                    End Select
                Else : theVersion = TheRoot.ProductVersion
                End If
            End If
        End If

        Dim TodayTime As DateTime
        ' The trial check compares the current UTC time with Expire. A trial expiring 2 days ago
        ' shows the expired About box and drops both versions to Unspecified; otherwise the expiry
        ' date is only announced.
        If theVersion = theProduct.Trial Then
            TodayTime = DateTime.Now
            Dim Now As DateTime = TodayTime.ToUniversalTime
            If Now > Expire Then
                Dim About As New FormAbout
                About.bossForm = Me
                About.Expired = True
                About.Version = theVersion.ToString
                About.Licensee = Licensee
                About.ShowDialog()
                theVersion = theProduct.Unspecified
                TheRoot.ProductVersion = theProduct.Unspecified
                MsgBox("You can continue to use the product, but some features will not work.")
            Else
                MsgBox("Thank you for participating product trial. Trial period will expire at UTC " & Expire.ToLongDateString)
            End If
        End If

        ' Builds the tree view only now, so it reflects any version change written into TheRoot
        ' above.
        sh.BuildSiteTreeView(mySites, SiteTreeView)
        LvMacroFavorites.View = View.Details

        ' The DefaultSite entry must exist. Without it the tree is treated as damaged and the
        ' program ends after the restore instructions.
        DefaultSite = sh("TheRoot\DefaultSite")
        If Not DefaultSite Is Nothing Then
            DefaultSite.URL = "http://vendor.example/BrimeVex/product_version.htm"
            If Not DefaultSite.FavoriteLabels Is Nothing Then
                Dim i2 As Integer
                For i2 = 0 To DefaultSite.FavoriteLabels.Length - 1
                    ComboBoxKeyWord.Items.Add(DefaultSite.FavoriteLabels(i2))
                    Try
                        ' Each label goes into the combo box before the Add. The empty Catch keeps
                        ' the loop running when Add rejects a label, for example a repeated one,
                        ' which then still appears in the combo box.
                        KeyWordHash.Add(DefaultSite.FavoriteLabels(i2), "KeyWord")
                    Catch exx As Exception
                    End Try
                Next
            End If
        Else
            MsgBox("Your site database is damaged. Please restore from the most recent backup." + vbCrLf + vbCrLf + _
                       "1. Go to the installed directry that is " & HomePath + vbCrLf + _
                       "2. Delete file named 'SiteTree.dat'." + vbCrLf + _
                       "3. Rename the most recent 'SiteTree_bkupXXX.dat to 'SiteTree.dat." + vbCrLf + _
                       "    where XXX is the day of the week." + vbCrLf + _
                       "4. Restart the application.")
            End

        End If


        ' Resets the browsing and clipping state so the first navigation starts with no pending or
        ' previous request.
        ThreadOn = False
        ThreadOff = True
        URLToSync = Nothing
        URLReady = Nothing
        PrevWPGrequest = Nothing
        PrevBRZrequest = Nothing
        URLOnBrowser = Nothing
        PrevURL = Nothing
        OnClipping = False
        OnExplore = False
        OnBrowsing = False

        ButtonGO.Enabled = False

        ' The first-page choice is read from its own registry value. When none is saved, the fixed
        ' product page is shown instead.
        FirstPage = New FirstPageSetter("Software\BrimeVex-InternetClipper\", "FirstNode")
        FirstPage.RetrieveFirstNodePth()

        If FirstPage.FirstNodePath Is Nothing Then
            WebBrowser1.Navigate("http://vendor.example/BrimeVex/product_version.htm")
        Else
            ShowFirstPage(FirstPage.FirstNodePath)
        End If


    End Sub 'Form1_Load

    ''' <summary>
    ''' The start's load of the site tree: the key from site.bin, then SiteTree.dat decrypted into
    ''' mySites and handed to sh. False when site.bin is missing.
    ''' </summary>
    Friend Function LoadSiteTree() As Boolean
        ' Reads exactly as many bytes as the current key length and uses them as the new Rijndael
        ' key, so site.bin must hold at least that many bytes.
        If File.Exists("site.bin") = True Then
            Dim sbinFile As New FileStream("site.bin", FileMode.Open)
            Dim SiteIV(Rijndael.Key.Length - 1) As Byte
            sbinFile.Read(SiteIV, 0, SiteIV.Length)
            Rijndael.Key = SiteIV
            sbinFile.Close()
        Else
            MsgBox("Cannot find 'site.bin' file.")
            Return False
        End If

        Try
            Dim ser As New XmlSerializer(GetType(Category))
            Dim fsSite As New FileStream("SiteTree.dat", FileMode.Open)
            ' SiteTree.dat has the same layout as the license: a clear IV first, then ciphertext,
            ' here the encrypted XML of a Category tree.
            Dim SiteIV(Rijndael.IV.Length - 1) As Byte
            fsSite.Read(SiteIV, 0, SiteIV.Length)
            Rijndael.IV = SiteIV
            Dim tform As ICryptoTransform
            tform = Rijndael.CreateDecryptor()
            Dim csread As New CryptoStream(fsSite, tform, CryptoStreamMode.Read)
            Dim ms As New MemoryStream()
            ' Decrypts the whole file into memory first, so a decryption error surfaces here
            ' rather than partway through deserializing.
            Call CopyData(csread, ms)

            ser = New XmlSerializer(GetType(Category))
            ' Copying left the position at the end, so the stream must be rewound or Deserialize
            ' would find no data.
            ms.Seek(0, SeekOrigin.Begin)
            mySites = CType(ser.Deserialize(ms), Category)
            csread.Close()
            ms.Close()
            fsSite.Close()
        Catch ex As Exception
            ' Any failure while opening, decrypting or parsing ends up here. The program then
            ' ends, so this path never returns False.
            MsgBox("Cannot load 'site tree'. Error code: " + ex.Message)
            MsgBox("Your site database is damaged. Please restore from the most recent backup." + vbCrLf + vbCrLf + _
                   "1. Go to the installed directry that is " & HomePath + vbCrLf + _
                   "2. Delete file named 'SiteTree.dat'." + vbCrLf + _
                   "3. Rename the most recent 'SiteTree_bkupXXX.dat to 'SiteTree.dat." + vbCrLf + _
                   "    where XXX is the day of the week." + vbCrLf + _
                   "4. Restart the application.")

            End
        End Try

        ' Handing the tree to sh is what allows saving later: the save routine does nothing while
        ' TreeTop is Nothing.
        sh.TreeTop = mySites
        Return True
    End Function

    ''' <summary>
    ''' The clipper and link-explorer objects own their panels and controls. Here the panels are
    ''' placed into the form's right-hand panels, hidden until needed, and their control events are
    ''' routed to handlers on this form.
    ''' </summary>
    Private Sub AddComponents()
        ' A finished download is passed to GotPicture, and any change to the site tree rebuilds
        ' the tree view through RedrawTree.
        AddHandler downLoader.DownloadFinished, AddressOf GotPicture
        AddHandler sh.TreeUpdated, AddressOf RedrawTree

        With Clipper
            PanelRight.Controls.Add(.PanelTextClipper)
            .PanelTextClipper.Hide()
            PanelRightControl.Controls.Add(.PanelClipperControl)
            .PanelClipperControl.Hide()

            AddHandler .ButtonTextFlip.Click, AddressOf ButtonTextFlip_Click
            AddHandler .ButtonTextBold.Click, AddressOf ButtonTextBold_Click
            AddHandler .ButtonTextItalic.Click, AddressOf ButtonTextItalic_Click
            AddHandler .ButtonTextULine.Click, AddressOf ButtonTextULine_Click
            AddHandler .ButtonTextLarger.Click, AddressOf ButtonTextLarger_Click
            AddHandler .ButtonTextSmaller.Click, AddressOf ButtonTextSmaller_Click
            AddHandler .ButtonFont.Click, AddressOf ButtonFont_Click
            AddHandler .ButtonTextCancel.Click, AddressOf ButtonTextCancel_Click
            AddHandler .ButtonPicNext.Click, AddressOf ButtonFileNext_Click
            AddHandler .ButtonPicPrev.Click, AddressOf ButtonFilePrev_Click
            AddHandler .PictureBox1.Click, AddressOf PictureBox1_Click
            AddHandler .ListBox2.SelectedIndexChanged, AddressOf ListBox2_SelectedIndexChanged
            AddHandler .ListBox2.DoubleClick, AddressOf ListBox2_DoubleClick
            AddHandler .ButtonFormatBar.Click, AddressOf ButtonFormatBar_Click
            AddHandler .ButtonDeleteToTop.Click, AddressOf ButtonDeleteToTop_Click
            AddHandler .ButtonDeleteToEnd.Click, AddressOf ButtonDeleteToEnd_Click
            AddHandler .ButtonUndoDelete.Click, AddressOf ButtonUndoDelete_Click
            AddHandler .ButtonCopyPicture.Click, AddressOf ButtonCopyPicture_Click
            AddHandler .ButtonPastePicture.Click, AddressOf ButtonPastePicture_Click
            AddHandler .ButtonCopyLinks.Click, AddressOf ButtonCopyLinks_Click
            AddHandler .ButtonPasteLinks.Click, AddressOf ButtonPasteLinks_Click
            AddHandler .RichTextBox1.MouseDown, AddressOf RichTextBox1_MouseDown
            AddHandler .PictureBox1.MouseMove, AddressOf PictureBox1_MouseMove
            AddHandler .RichTextBox1.DragEnter, AddressOf RichTextBox1_DragEnter
            AddHandler .RichTextBox1.DragDrop, AddressOf RichTextBox1_DragDrop
            AddHandler .ButtonTextHelp.Click, AddressOf ButtonTextHelp_Click
        End With

        With LExplorer
            PanelRight.Controls.Add(.PanelLinkExplorer)
            PanelRightControl.Controls.Add(.PanelLinkController)
            .PanelLinkExplorer.Hide()
            .PanelLinkController.Hide()
            AddHandler .ListView1.SelectedIndexChanged, AddressOf ListView1_SelectedIndexChanged

            AddHandler .ButtonToFavorites.Click, AddressOf ButtonToFavorites_Click
            AddHandler .ButtonToAutoDL.Click, AddressOf ButtonToAutoDL_Click
            AddHandler .ButtonLinkFlip.Click, AddressOf ButtonLinkFlip_Click
            AddHandler .LinkLabelAutoClipGO.LinkClicked, AddressOf LinkLabelAutoClipGO_LinkClicked
            AddHandler .LinkLabelADLgo.LinkClicked, AddressOf LinkLabelADLgo_LinkClicked
            AddHandler .LinkLabelAEXgo.LinkClicked, AddressOf LinkLabelAEXgo_LinkClicked
            AddHandler .ButtonClearAll.Click, AddressOf ButtonClearAll_Click
            AddHandler .ButtonCheckAll.Click, AddressOf ButtonCheckAll_Click
            AddHandler .ButtonSortByType.Click, AddressOf ButtonSortByType_Click
            AddHandler .ButtonDLAllFiles.Click, AddressOf ButtonDLAllFiles_Click
            AddHandler .ListView1.ColumnClick, AddressOf ListView1_ColumnClick
            AddHandler .ListView1.MouseMove, AddressOf ListView1_MouseMove
            AddHandler .MenuItem1.Click, AddressOf MenuItem1_Click
            AddHandler .MenuItem5.Click, AddressOf MenuItem5_Click
            AddHandler .MenuItem6.Click, AddressOf MenuItem6_Click
            AddHandler .MenuItem7.Click, AddressOf MenuItem7_Click
            AddHandler .MenuItem8.Click, AddressOf MenuItem8_Click
            AddHandler .MenuItem9.Click, AddressOf MenuItem9_Click
            AddHandler .MenuItem10.Click, AddressOf MenuItem10_Click
            AddHandler .MenuItem11.Click, AddressOf MenuItem11_Click
            AddHandler .MenuItem12.Click, AddressOf MenuItem12_Click
            AddHandler .MenuItem13.Click, AddressOf MenuItem13_Click
            AddHandler .ListViewACL.DragDrop, AddressOf ListViewFav_DragDrop
            AddHandler .ListViewACL.DragEnter, AddressOf ListViewFav_DragEnter
            AddHandler .ListViewDL.DragEnter, AddressOf ListViewDL_DragEnter
            AddHandler .ListViewDL.DragDrop, AddressOf ListViewDL_DragDrop
            AddHandler .ListViewAEX.DragEnter, AddressOf ListViewAEX_DragEnter
            AddHandler .ListViewAEX.DragDrop, AddressOf ListViewAEX_DragDrop
            AddHandler .ButtonAutoExplore.Click, AddressOf ButtonAutoExpGO_Click
            AddHandler .MenuItemToAutoChase.Click, AddressOf MenuItemToAutoChase_Click
            AddHandler .MenuItemAutoChase.Click, AddressOf MenuItemAutoChase_Click
            AddHandler .MenuItemViewImage.Click, AddressOf MenuItemViewImage_Click
            AddHandler .ButtonLinkHelp.Click, AddressOf ButtonLinkHelp_Click
        End With

    End Sub 'AddComponents

    ''' <summary>
    ''' Rebuilds the whole view from mySites rather than patching single nodes.
    ''' </summary>
    Public Sub RedrawTree()
        sh.BuildSiteTreeView(mySites, SiteTreeView)
    End Sub

    Private Sub ButtonGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGO.Click
        ' Starts a brand-new page from the typed address. The encoding is reset to "Default" and
        ' the earlier title and HTML are cleared before navigating.
        cp.URL = TextBoxSiteURL.Text
        cp.Encoding = "Default"
        cp.Title = Nothing
        cp.HTML = Nothing
        PageController(cp.URL, PageRequest.NewURL)
        ButtonGO.Enabled = False

        ' Runs after the navigation request, so the site entry is validated only after the page
        ' load has been started.
        TheSite = ValidateNewSite()

        LabelSiteID.Text = TheSite.ID
        LvMacroFavorites.Items.Clear()
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' FirstPath is relative to the root category. For example, "News\Daily" becomes
    ''' "TheRoot\News\Daily" with the Windows separator.
    ''' </summary>
    Private Sub ShowFirstPage(ByVal FirstPath As String)
        sh.FullPath = "TheRoot" & Path.DirectorySeparatorChar & FirstPath
        ThePath = "TheRoot" & Path.DirectorySeparatorChar & FirstPath
        ' A path lookup may either throw or return Nothing. Both cases fall back to the product
        ' page without changing cp.
        Try
            TheSite = sh("TheRoot" & Path.DirectorySeparatorChar & FirstPath)
        Catch ex As Exception
            MsgBox("The first page site not found: " & FirstPath)
            WebBrowser1.Navigate("http://vendor.example/BrimeVex/product_version.htm")
            Exit Sub
        End Try

        If TheSite Is Nothing Then
            MsgBox("The first page site not found: " & FirstPath)
            WebBrowser1.Navigate("http://vendor.example/BrimeVex/product_version.htm")
            Exit Sub
        End If


        LvMacroFavorites.Items.Clear()

        LabelSiteID.Text = TheSite.ID

        If Not TheSite.Title Is Nothing Then
            Me.Text = "Internet My-way - " & TheSite.Title
        Else
            Me.Text = "Internet My-way"
        End If

        TextBoxPageEncoding.Text = TheSite.Encoding
        cp.URL = TheSite.URL
        cp.Encoding = TheSite.Encoding
        cp.Title = TheSite.Title

        LvMacroFavorites.Items.Clear()
        ' The favorites list is filled when the site has macros, or when it has none but has at
        ' least one favorite link.
        If TheSite.Macros Is Nothing OrElse TheSite.Macros.Length < 1 Then
            If Not TheSite.FavoriteLinks Is Nothing Then
                If TheSite.FavoriteLinks.Length >= 1 Then ShowFavoriteLinks()
            End If
        Else
            ShowFavoriteLinks()
        End If

        ' Navigates last, after cp holds the site's URL, encoding and title.
        PageController(cp.URL, PageRequest.NewURL)

    End Sub ':ShowFirstPage

    Private Sub SiteTreeView_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SiteTreeView.AfterSelect

        node = e.Node

        ' Image index 3 marks a site node. Any other node is a category, and only its path is
        ' remembered in OpenedCat.
        If e.Node.ImageIndex = 3 Then
            ' The node path uses the tree view's own separator under the TheRoot prefix, the same
            ' form ShowFirstPage builds for the saved first page.
            sh.FullPath = "TheRoot" & Path.DirectorySeparatorChar & e.Node.FullPath
            ThePath = "TheRoot" & Path.DirectorySeparatorChar & e.Node.FullPath
            TheSite = sh("TheRoot" & Path.DirectorySeparatorChar & e.Node.FullPath)
            LvMacroFavorites.Items.Clear()

            LabelSiteID.Text = TheSite.ID
            If Not TheSite.Title Is Nothing Then
                Me.Text = "Internet My-way - " & TheSite.Title
            Else
                Me.Text = "Internet My-way"
            End If

            TextBoxPageEncoding.Text = TheSite.Encoding
            cp.URL = TheSite.URL
            cp.Encoding = TheSite.Encoding
            cp.Title = TheSite.Title

            LvMacroFavorites.Items.Clear()
            If TheSite.Macros Is Nothing OrElse TheSite.Macros.Length < 1 Then
                If Not TheSite.FavoriteLinks Is Nothing Then
                    If TheSite.FavoriteLinks.Length >= 1 Then ShowFavoriteLinks()
                End If
            Else
                ShowFavoriteLinks()
            End If

            PageController(cp.URL, PageRequest.NewURL)
        Else
            OpenedCat = "TheRoot" & Path.DirectorySeparatorChar & e.Node.FullPath
        End If
    End Sub 'SiteTreeView_AfterSelect

    Private Sub SiteContextMenu_SetAs1st_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SiteContextMenu_SetAs1st.Click
        ' The node last selected in the tree; its path below TheRoot is what ShowFirstPage opens.
        FirstPage.FirstNodePath = node.FullPath
        FirstPage.SaveFirstNodePth()
    End Sub


    ''' <summary>
    ''' StopClippingAsked stops a second prompt while one is open; a call during that time returns
    ''' at once. The flag is cleared on both answers.
    ''' </summary>
    Private Sub Ask4Quitting(ByVal op As String)

        If StopClippingAsked = True Then Exit Sub

        StopClippingAsked = True
        Dim res As Microsoft.VisualBasic.MsgBoxResult
        res = MsgBox("Do you want to stop " & op & "?", MsgBoxStyle.YesNo)

        If res = MsgBoxResult.Yes Then
            ' Only "clipping" cancels the text clipper. Any other op ends link exploring.
            If op = "clipping" Then
                ButtonTextCancel_Click(Nothing, Nothing)
            Else
                ButtonLinkDone_Click(Nothing, Nothing)
            End If
            StopClippingAsked = False

        Else
            ' Answering No returns the browser to URLToSync, the page the current operation
            ' belongs to.
            WebBrowser1.Navigate(URLToSync)
            StopClippingAsked = False
        End If

    End Sub

    ''' <summary>
    ''' Copies in 4096-byte chunks until Read returns 0. For 10000 bytes the writes are 4096, 4096
    ''' and 1808 bytes.
    ''' </summary>
    Private Sub CopyData(ByVal FromStream As Stream, ByVal ToStream As Stream)
        Dim buffer(4095) As Byte
        Dim bytesRead As Integer = FromStream.Read(buffer, 0, buffer.Length)
        While bytesRead > 0
            ToStream.Write(buffer, 0, bytesRead)
            bytesRead = FromStream.Read(buffer, 0, buffer.Length)
        End While
    End Sub

    ''' <summary>
    ''' The reverse of the load: the old SiteTree.dat is kept as SiteTree_bkup(day of week).dat,
    ''' then a new IV and the encrypted XML of mySites are written. Nothing is written when the
    ''' load left early, so the real tree is never overwritten.
    ''' </summary>
    Public Sub FileMenuSaveSites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileMenuSaveSites.Click
        If sh.TreeTop Is Nothing Then Exit Sub
        If File.Exists("SiteTree.dat") Then
            ' The copy overwrites the backup named for today's weekday, for example
            ' SiteTree_bkupMonday.dat, so at most seven backups exist and each is reused a week
            ' later.
            File.Copy("SiteTree.dat", "SiteTree_bkup" & Today.DayOfWeek.ToString & ".dat", True)
        End If
        ' Each save gets a fresh IV, written in clear ahead of the ciphertext. The key is still
        ' the one read from site.bin, so LoadSiteTree can read the file back.
        Rijndael.GenerateIV()
        Dim fsSite As New FileStream("SiteTree.dat", FileMode.Create)
        fsSite.Write(Rijndael.IV, 0, Rijndael.IV.Length)
        Dim cswrite As New CryptoStream(fsSite, Rijndael.CreateEncryptor(), CryptoStreamMode.Write)
        Dim ser As New XmlSerializer(GetType(Category))
        ser.Serialize(cswrite, mySites)
        ' Closing the crypto stream writes the final padded block, so it must happen before the
        ' file stream is closed.
        cswrite.Close()
        fsSite.Close()
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click, HelpMenuHelp.Click, Button5.Click
        Dim frmOnePageBrowser As New BrimeVex.OnePageBrowser
        ' The help page is read from the program's directory and opened in a separate window that
        ' is not modal.
        frmOnePageBrowser.PageToView = HomePath & "Help.htm"
        frmOnePageBrowser.Show()
    End Sub

    Private Sub HelpMenuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMenuAbout.Click
        Dim About As New FormAbout
        About.bossForm = Me
        About.Expired = False
        About.Version = theVersion.ToString
        About.Licensee = Licensee
        ' Not modal: OK hides the form, and the main window stays usable meanwhile.
        About.Show()
    End Sub

    Private Sub ButtonTextHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmOnePageBrowser As New BrimeVex.OnePageBrowser
        ' The anchor jumps to the text-clipper section of the same help page.
        frmOnePageBrowser.PageToView = HomePath & "Help.htm#_textClipper"
        frmOnePageBrowser.Show()
    End Sub

    Private Sub ButtonLinkHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmOnePageBrowser As New BrimeVex.OnePageBrowser
        ' The anchor jumps to the link-explorer section of the same help page.
        frmOnePageBrowser.PageToView = HomePath & "Help.htm#_linkExplorer"
        frmOnePageBrowser.Show()
    End Sub

End Class 'Form1
