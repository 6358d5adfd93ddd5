''' <summary>
''' Checks the per-site settings dialog and the small dialogs around it by building each form
''' directly, setting its controls and clicking its buttons. SiteProperty is opened for a site path
''' and writes the chosen folders, naming and file types into that Site on OK. Where persistence
''' matters, the sites are saved and read into a second Form1 to compare the reloaded values.
''' KeywordAlert, Licenser and Supervisor are driven on their own to check what they return or
''' refuse.
''' </summary>
Public Class SiteSetupTests
    <Fact>
    Public Sub SiteSetupFromTheOrganizerIsKeptAfterSaveAndNewStart()
        Dim folder As String = NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        ' HomePath points at the test's base directory so that a sample picture loads, unlike the
        ' next test, whose work folder has none.
        f.HomePath = AppDomain.CurrentDomain.BaseDirectory & Path.DirectorySeparatorChar
        f.sh.AddSite(Nothing, New Site("Site2", "http://127.0.0.1:8110/b.html", "Default", "Page B"))
        f.theVersion = Form1.theProduct.Professional
        CallMember(f, "ButtonOrganize_Click", Nothing, Nothing)
        Dim cs As ClipperSites = CType(GetMember(f, "cs"), ClipperSites)
        Assert.True(cs.Visible)
        cs.ListViewSites.FindItemWithText("Site2").Checked = True

        ' What "Site Setup" opens, shown here without its modal loop.
        Dim sp As New SiteProperty
        sp.mainForm = f
        ' The checked item's Tag holds the site's path in the tree, which SiteProperty uses to
        ' find the site.
        sp.SitePath = CStr(cs.ListViewSites.CheckedItems(0).Tag)
        sp.Show()
        Assert.NotNull(sp.PictureBoxSample.Image)
        sp.TextBoxTopFolder.Text = folder
        ' The combo's index is set straight from the enum value, so list order and enum values
        ' have to match.
        sp.Combo1stClip.SelectedIndex = SiteProperty.SubFolder.KeyWord
        sp.CheckBoxGIF.Checked = True
        sp.TextBoxOtherFileTypes.Text = "xyz"
        ' With Default ticked the same settings also go to DefaultSite, which is why the loop
        ' checks both sites.
        sp.CheckBoxDefault.Checked = True
        sp.ButtonOK.PerformClick()
        Assert.False(sp.Visible)
        f.FileMenuSaveSites_Click(Nothing, Nothing)

        Dim f2 As New Form1
        f2.LoadSiteTree()
        ' Site2 had no top folder, so Site Setup started it from the default's settings (JPG).
        For Each path As String In New String() {"TheRoot/Site2", "TheRoot/DefaultSite"}
            Dim s As Site = f2.sh(path)
            Assert.Equal(folder, s.TopFolder)
            Assert.Equal(SiteProperty.SubFolder.KeyWord, s.AutoClip1stSubFolder)
            ' Each type is kept in upper and lower case with a dot: the ticked GIF comes after
            ' JPG, and the typed "xyz" comes last.
            Assert.Equal(New String() {".JPG", ".jpg", ".GIF", ".gif", ".XYZ", ".xyz"}, s.DownloadFifleType)
        Next
    End Sub

    <Fact>
    Public Sub SiteSetupShowsAndKeepsTheSitesOwnDownloadSettings()
        Dim folder As String = NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        ' The work folder has no images/, so no sample picture loads.
        f.HomePath = folder & Path.DirectorySeparatorChar
        Dim st As New Site("Site3", "http://127.0.0.1:8110/c.html", "Default", "Page C")
        st.TopFolder = folder
        st.AutoDL1stSubFolder = SiteProperty.SubFolder.Category
        st.AutoEX1stSubFolder = SiteProperty.SubFolder.DateDate
        st.FileNamingADL = SiteProperty.FIleNaming.LinkLabel
        st.FileNamingAEX = SiteProperty.FIleNaming.KeyWord
        st.DownloadFifleType = New String() {".JPG", ".ZIP"}
        f.sh.AddSite(Nothing, st)

        Dim sp As New SiteProperty
        sp.mainForm = f
        sp.SitePath = "TheRoot/Site3"
        sp.Show()
        Assert.Equal("Category", sp.Combo1stADL.Text)
        Assert.Equal("Link label", sp.ComboFileNameADL.Text)
        ' Only types without a check box of their own are listed here, each followed by CrLf, so
        ' JPG does not appear.
        Assert.Equal(".ZIP" & vbCrLf, sp.TextBoxOtherFileTypes.Text)
        ' Next goes on through the samples whose pictures are missing.
        For i As Integer = 1 To 12
            CallMember(sp, "LinkLabelNext_LinkClicked", Nothing, Nothing)
        Next
        sp.ButtonOK.PerformClick()
        Assert.Equal(SiteProperty.SubFolder.Category, st.AutoDL1stSubFolder)
        Assert.Equal(SiteProperty.SubFolder.DateDate, st.AutoEX1stSubFolder)
        Assert.Equal(SiteProperty.FIleNaming.LinkLabel, st.FileNamingADL)
        Assert.Equal(SiteProperty.FIleNaming.KeyWord, st.FileNamingAEX)
        ' Saving adds the lower-case form of each type after its upper-case one.
        Assert.Equal(New String() {".JPG", ".jpg", ".ZIP", ".zip"}, st.DownloadFifleType)
    End Sub

    <Fact>
    Public Sub KeywordAlertChoiceIsUsedInTheClipPathAndTheMainWindowWorksAfterIt()
        Dim folder As String = NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        f.DefaultSite = f.sh("TheRoot/DefaultSite")
        ' The alert is expected to offer these labels, so index 1 picks "Dogs", which must appear
        ' in the clip path.
        f.DefaultSite.FavoriteLabels = New String() {"Cats", "Dogs"}
        Dim st As New Site("Site2", "http://127.0.0.1:8110/b.html", "Default", "Page B")
        st.TopFolder = folder
        st.AutoClip1stSubFolder = SiteProperty.SubFolder.KeyWord
        SetMember(f, "TheSite", st)
        ' Shown without its Load (the licence box, the first page), as the other tests join it.
        f.GetType().GetEvent("Load").RemoveEventHandler(f, [Delegate].CreateDelegate(GetType(EventHandler), f, "Form1_Load"))
        f.Show()

        Dim asked As Integer = 0
        Dim answer As Timer = Answering("KeywordAlert", Sub(frm)
                                                            Dim alert As KeywordAlert = CType(frm, KeywordAlert)
                                                            asked += 1
                                                            alert.ComboBox1.SelectedIndex = 1
                                                            alert.cbDontAsk.Checked = True
                                                            alert.Button1.PerformClick()
                                                        End Sub)
        CallMember(f, "GetClipFilePath", ".rtf")
        Assert.StartsWith(Path.Combine(folder, "Dogs"), CStr(GetMember(f, "fPath")))
        ' The main window must be enabled again once the alert is closed.
        Assert.True(f.Enabled)
        ' "Don't ask" holds: the next clip asks nothing more.
        CallMember(f, "GetClipFilePath", ".rtf")
        answer.Stop()
        ' After "Don't ask" is ticked, the second clip path is made without showing the alert
        ' again.
        Assert.Equal(1, asked)
        f.Hide()
    End Sub

    <Fact>
    Public Sub KeywordAlertRefusesAnEmptyKeyword()
        NewWorkFolder()
        Dim alert As New KeywordAlert
        alert.bossForm = New Form1
        alert.Show()
        alert.rbUseNew.Checked = True
        alert.Button1.PerformClick()
        Assert.True(alert.LabelError.Visible)
        Assert.True(alert.Visible)
        ' With "use new" chosen and no keyword typed, the alert shows its error, stays open and
        ' confirms no keyword.
        Assert.Null(alert.ConfirmedKeyword)
        alert.Close()
    End Sub

    <Fact>
    Public Sub LicenserAcceptsTheLicencesOwnKeys()
        NewWorkFolder()
        Dim lic As New Licenser
        lic.bossForm = New Form1
        lic.Version = "Professional"
        lic.CurrentVersion = Form1.theProduct.Unspecified.ToString
        lic.ComputerName = Environment.MachineName
        lic.Username = Environment.UserName
        lic.MailAddress = "user@127.0.0.1"
        lic.Key1 = "1111" : lic.Key2 = "2222" : lic.Key3 = "3333" : lic.key4 = "4444"
        lic.Show()
        ' Show fills the text boxes from the properties set above.
        Assert.Equal(Environment.MachineName, lic.tbComputerName.Text)
        lic.tbMailAddress.Text = "user@127.0.0.1"
        lic.tbKey1.Text = "1111" : lic.tbKey2.Text = "2222" : lic.tbKey3.Text = "3333" : lic.tbKey4.Text = "4444"
        lic.Button3.PerformClick()
        Assert.Equal(560, lic.Height)
        Assert.StartsWith("Electronic End User License Agreement", lic.RichTextBox1.Text)
        lic.Button1.PerformClick()
        Assert.False(lic.Visible)
        ' Accepting hides the form and leaves Version as it was set.
        Assert.Equal("Professional", lic.Version)
    End Sub

    <Fact>
    Public Sub SupervisorReturnsTheChosenEditions()
        Dim sv As New Supervisor
        sv.Show()
        ' The index is set from the enum, and OK is expected to return the same enum values.
        sv.ComboBoxProduct.SelectedIndex = Form1.theProduct.Professional
        sv.ComboBoxSite.SelectedIndex = Form1.theProduct.Standard
        sv.ButtonOK.PerformClick()
        Assert.Equal(Form1.theProduct.Professional, sv.licenseOnProduct)
        Assert.Equal(Form1.theProduct.Standard, sv.licenseOnSite)
    End Sub
End Class
