' Gathers links from the page in the browser, stores macros and quick links, and hands queued
' links to an AutoDownloader window. Double-clicking a macro in LvMacroFavorites copies its
' settings into the form's Macro* fields and passes its page to PageController with
' PageRequest.ExecuteMacro. ExecuteMacro reads those fields, uses DateGenerator to expand date
' tokens in the search strings, and replays the form's own button handlers. The OnMacro flag is
' shared state: it must stay True until LinkLabelAEXgo_LinkClicked has run, so that the macro's
' buffer, retry, thread and RTF settings reach the downloader. The other handlers preview, remove
' or path-check rows in the explorer's ACL, DL and AEX lists, and keep URLtoClip and URLtoExplore
' in step with those lists.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports mshtml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "


#End Region



    ''' <summary>
    ''' Moves every queued row from the explorer's three lists into a new AutoDownloader. Each row
    ''' is read as label (sub-item 0), link (1), site ID (3) and full path (4), and every entry is
    ''' tagged with the current WebPageTitle. The lists, URLtoClip and URLtoExplore are then
    ''' emptied, so each row is handed over only once. If nothing is queued and no macro is running,
    ''' the downloader is created but never shown.
    ''' </summary>
    Private Sub LinkLabelAEXgo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim ADl As New AutoDownloader
            Dim autoChase As Boolean
            Dim AutoDLShouldBeShown As Boolean = False
            Dim ALi As System.Windows.Forms.ListViewItem
            ADl.mainForm = Me
            With Me.LExplorer
                autoChase = False
                ' CheckKeyWord runs once for each non-empty list, before its rows are copied.
                ' ListViewAEX rows fill the ADL* lists under "ADL", and ListViewDL rows fill the
                ' AEX* lists under "AEX", so list names and keyword tags do not match one to one.
                If .ListViewAEX.Items.Count > 0 Then
                    CheckKeyWord("ADL")
                    AutoDLShouldBeShown = True
                End If
                For Each ALi In .ListViewAEX.Items
                    ADl.ADLlabels.Add(ALi.SubItems(0).Text)
                    ADl.ADLlinks.Add(ALi.SubItems(1).Text)
                    ADl.ADLfullPaths.Add(ALi.SubItems(4).Text)
                    ADl.ADLsiteIDs.Add(ALi.SubItems(3).Text)
                    ADl.ADLSiteTitle.Add(WebPageTitle)
                Next
                .ListViewAEX.Items.Clear()

                If .ListViewACL.Items.Count > 0 Then
                    CheckKeyWord("Clip")
                    AutoDLShouldBeShown = True
                End If

                For Each ALi In .ListViewACL.Items
                    ADl.ACLlabels.Add(ALi.SubItems(0).Text)
                    ADl.ACLlinks.Add(ALi.SubItems(1).Text)
                    ADl.ACLfullPaths.Add(ALi.SubItems(4).Text)
                    ADl.ACLsiteIDs.Add(ALi.SubItems(3).Text)
                    ADl.ACLSiteTitle.Add(WebPageTitle)
                Next
                .ListViewACL.Items.Clear()

                If .ListViewDL.Items.Count > 0 Then
                    CheckKeyWord("AEX")
                    AutoDLShouldBeShown = True
                End If

                For Each ALi In .ListViewDL.Items
                    ADl.AEXlabels.Add(ALi.SubItems(0).Text)
                    ADl.AEXlinks.Add(ALi.SubItems(1).Text)
                    ADl.AEXfullPaths.Add(ALi.SubItems(4).Text)
                    ADl.AEXsiteIDs.Add(ALi.SubItems(3).Text)
                    ADl.AEXSiteTitle.Add(WebPageTitle)
                    ' A checked DL row marks that link for auto-chase. Any checked row also causes
                    ' the "AutoChase" action to be queued further down.
                    If ALi.Checked = True Then
                        ADl.AEXAutoChase.Add(True)
                        autoChase = True
                    Else
                        ADl.AEXAutoChase.Add(False)
                    End If
                Next
                .ListViewDL.Items.Clear()
                ' The explorer's RTF choice is only the default; during a macro it is overwritten
                ' by the macro's own setting.
                If .RB_RTF.Checked Then
                    ADl.ClipAsRTF = True
                Else
                    ADl.ClipAsRTF = False
                End If

            End With
            URLtoClip.Clear()
            URLtoExplore.Clear()


            ' OnMacro is still True when ExecuteMacro calls this method. That is how the macro's
            ' buffer size, retries, threads and one-task-per-server setting reach the downloader.
            ' The window is then shown even if all three lists were empty.
            If OnMacro Then
                AutoDLShouldBeShown = True
                ADl.Execmacro = True
                ADl.BufferSize = MacroBufferSize
                ADl.RetryCount = MacroNumRetries
                ADl.NumThreads = MacroNumThreads
                ADl.OneTaskPSV = Me.Macro1TaskPerServer

                If MacroClipAsRTF Then
                    ADl.ClipAsRTF = True
                Else
                    ADl.ClipAsRTF = False
                End If
            Else
                ADl.Execmacro = False
            End If
            ' "AutoChase" is queued after the lists are copied, whether or not the window is
            ' shown.
            If autoChase Then ActionQue.Enqueue("AutoChase")
            If AutoDLShouldBeShown Then
                ADl.Show()
            End If
        Catch ex As Exception
            ' The method name is the title.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "LinkLabelAEXgo_LinkClicked")
        End Try
    End Sub

    ''' <summary>
    ''' Appends macros (image 6) and then quick-link labels (image 3) to LvMacroFavorites without
    ''' clearing it first, so callers that rebuild the list must clear it beforehand. Because of
    ''' this fixed order, a quick link's list index minus the macro count gives its index in
    ''' FavoriteLinks and FavoriteLabels. The double-click and remove handlers rely on that.
    ''' </summary>
    Private Sub ShowFavoriteLinks()
        With LvMacroFavorites

            ' BeginUpdate and EndUpdate stop the list from redrawing after each added row.
            .BeginUpdate()
            Dim i As Integer
            If Not TheSite.Macros Is Nothing Then
                For i = 0 To TheSite.Macros.Length - 1
                    .Items.Add(TheSite.Macros(i).ID)
                    .Items(.Items.Count - 1).ImageIndex = 6
                Next
            End If
            If Not TheSite.FavoriteLabels Is Nothing Then
                Dim j As Integer
                For j = 0 To TheSite.FavoriteLabels.Length - 1
                    .Items.Add(TheSite.FavoriteLabels(j))
                    .Items(.Items.Count - 1).ImageIndex = 3
                Next
            End If

            .View = View.Details
            .EndUpdate()
        End With

    End Sub

    ''' <summary>
    ''' Opens a quick link or starts a macro from the favorites list; the row's image index tells
    ''' the two apart.
    ''' </summary>
    Private Sub LvMacroFavorites_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvMacroFavorites.DoubleClick
        With LvMacroFavorites
            Dim aRequest As PageRequest
            If .SelectedIndices.Count > 0 Then
                '============if is a favorite link
                If .SelectedItems(0).ImageIndex = 3 Then
                    ' Quick links come after the macros, so with 2 macros the link at list index 3
                    ' is FavoriteLinks(1).
                    If TheSite.Macros Is Nothing OrElse TheSite.Macros.Length < 1 Then
                        PageController(TheSite.FavoriteLinks(.SelectedItems(0).Index), aRequest)
                    Else
                        PageController(TheSite.FavoriteLinks(.SelectedItems(0).Index - TheSite.Macros.Length), aRequest)
                    End If

                    aRequest = PageRequest.NewURL

                    Exit Sub
                End If

                '============if is a macro
                Dim aMacro As IC_Macro
                ' For a macro row, the list index equals its index in TheSite.Macros, because
                ' macros are listed first.
                aMacro = TheSite.Macros(.SelectedItems(0).Index)

                ' Macros whose ID starts with "IM-Demo Macro" set the aDemo flag.
                If aMacro.ID.StartsWith("IM-Demo Macro") Then
                    aDemo = True
                Else
                    aDemo = False
                End If

                ' The settings are copied into form fields because ExecuteMacro takes no arguments
                ' and reads everything from these fields.
                Me.MacroSelectionStartString = aMacro.SelectionStartSearchString
                Me.MacroSelectionStartFindNext = aMacro.SelectionStartFindNext
                Me.MacroSelectionStartAtagMoves = aMacro.SelectionStartMoves
                Me.MacroSelectionEndString = aMacro.SelectionEndSearchString
                Me.MacroSelectionEndFindNext = aMacro.SelectionEndFindNext
                Me.MacroSelectionEndSAtagMoves = aMacro.SelectionEndMoves
                Me.MacroActionDownloadAll = aMacro.MacroActionDownloadAll
                Me.MacroActionAutoClip = aMacro.MacroActionAutoClip
                Me.MacroClipAsRTF = aMacro.MacroClipAsRTF
                Me.MacroActionAutoExp = aMacro.MacroActionAutoExplore
                MacroActionAutoChase = aMacro.MacroActionAutoChase
                Me.Macro1TaskPerServer = aMacro.OneTaskPerServer
                Me.MacroBufferSize = aMacro.BufferSize
                Me.MacroNumRetries = aMacro.NumberOfRetries
                Me.MacroNumThreads = aMacro.NumberOfThreads
                Me.MacroKeyWord = aMacro.MacroKeyWord
                aRequest = PageRequest.ExecuteMacro
                ' If the browser already shows the macro's page, ExecuteMacro skips asking whether
                ' the right page is loaded.
                If aMacro.PageURL = URLOnBrowser Then
                    Me.NeedsToWaitPageLoad = False
                Else
                    Me.NeedsToWaitPageLoad = True
                End If
                PageController(aMacro.PageURL, aRequest)
                aMacro = Nothing
            End If
        End With
    End Sub

    ''' <summary>
    ''' Replays a macro by calling the form's button handlers in the order a user would. It searches
    ''' for the start text and steps over anchors to mark the selection start, does the same for the
    ''' end, then confirms, explores, runs the chosen actions and hands the links over. The handlers
    ''' get Nothing as sender and args, except ButtonExplorer_Click, which gets Me. OnMacro is set
    ''' False again on Cancel, on a failed selection, on No and at the end.
    ''' </summary>
    Private Sub ExecuteMacro()
        Dim i As Integer
        Dim W As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim Z As Integer
        Me.OnMacro = True
        Dim ExitLoop As Boolean = False

        If Me.NeedsToWaitPageLoad Then
            Do While ExitLoop = False
                ' Cancel ends the run. No asks again, so the user can load the right page first.
                Dim aPageReply As MsgBoxResult = MsgBox("Is the page you want run Macro on?", MsgBoxStyle.YesNoCancel)
                If aPageReply = MsgBoxResult.Yes Then ExitLoop = True
                If aPageReply = MsgBoxResult.Cancel Then
                    Me.OnMacro = False
                    Exit Sub
                End If
            Loop
        End If

        ' The expanded start string goes into MacroSelectionString before the search handler is
        ' called.
        Me.MacroSelectionString = DateGenerator(Me.MacroSelectionStartString)
        ButtonSearchInsource_Click(Nothing, Nothing)
        ' A FindNext count of 2 moves on to the third occurrence of the start text.
        For i = 0 To Me.MacroSelectionStartFindNext - 1
            ButtonFindNextInSource_Click(Nothing, Nothing)
        Next

        ' A positive count steps forward over anchor tags and a negative one steps backward. The
        ' start mark is set after every step, so the last step decides where the selection starts.
        ' For example, -2 runs ButtonPrevAS_Click twice. With 0 moves, the found position itself
        ' is marked.
        If Me.MacroSelectionStartAtagMoves > 0 Then
            For X = 0 To Me.MacroSelectionStartAtagMoves - 1
                ButtonNextAS_Click(Nothing, Nothing)
                ButtonMarkAsSelectLinkFrom_Click(Nothing, Nothing)
            Next
        ElseIf Me.MacroSelectionStartAtagMoves < 0 Then
            For W = 0 To Me.MacroSelectionStartAtagMoves * -1 - 1
                ButtonPrevAS_Click(Nothing, Nothing)
                ButtonMarkAsSelectLinkFrom_Click(Nothing, Nothing)
            Next
        Else
            ButtonMarkAsSelectLinkFrom_Click(Nothing, Nothing)
        End If


        ' specify an end point
        If Me.MacroSelectionEndString = "" Then Me.MacroSelectionEndString = Me.MacroSelectionStartString
        ' When the end string is empty or equal to the start string, no second search is made. The
        ' end moves then count from the position the start steps reached.
        If Me.MacroSelectionStartString = Me.MacroSelectionEndString Then GoTo ConfirmSelection

        Me.MacroSelectionString = DateGenerator(Me.MacroSelectionEndString)
        ButtonSearchInsource_Click(Nothing, Nothing)
        For Y = 0 To Me.MacroSelectionEndFindNext - 1
            ButtonFindNextInSource_Click(Nothing, Nothing)
        Next

ConfirmSelection:

        ' Unlike the start, an end move count of 0 makes no ButtonMarkAsSelectLinkTo_Click call
        ' here.
        If Me.MacroSelectionEndSAtagMoves > 0 Then
            For Z = 0 To Me.MacroSelectionEndSAtagMoves - 1
                ButtonNextAS_Click(Nothing, Nothing)
                ButtonMarkAsSelectLinkTo_Click(Nothing, Nothing)
            Next
        ElseIf Me.MacroSelectionEndSAtagMoves < 0 Then
            For Y = 0 To Me.MacroSelectionEndSAtagMoves * -1 - 1
                ButtonPrevAS_Click(Nothing, Nothing)
                ButtonMarkAsSelectLinkTo_Click(Nothing, Nothing)
            Next
        End If

        ButtonConfirmSelection_Click(Nothing, Nothing)

        '============================================================================================
        ButtonExplorer_Click(Me, Nothing)

        ' All explored links are checked. If ListView1 has no rows and download-all is not set,
        ' the macro stops here with a message.
        ButtonCheckAll_Click(Nothing, Nothing)
        If Not Me.MacroActionDownloadAll And Me.LExplorer.ListView1.Items.Count < 1 Then
            MsgBox("Selection Failed. Please Check your Macro")
            Me.OnMacro = False
            Exit Sub
        End If
        If Me.MacroActionDownloadAll Then
            ButtonDLAllFiles_Click(Nothing, Nothing)
        End If

        ' The actions are independent flags and run in this order. Auto-chase also calls
        ' ButtonToAutoDL_Click, so with both auto-explore and auto-chase set, that handler runs
        ' twice.
        If Me.MacroActionAutoClip Then
            ButtonToFavorites_Click(Nothing, Nothing)
        End If

        If Me.MacroActionAutoExp Then
            ButtonToAutoDL_Click(Nothing, Nothing)
        End If

        If Me.MacroActionAutoChase Then
            ButtonToAutoDL_Click(Nothing, Nothing)

            ' Every ListViewDL row is checked. LinkLabelAEXgo_LinkClicked later turns these checks
            ' into per-link auto-chase flags and an "AutoChase" action.
            With LExplorer.ListViewDL
                If .Items Is Nothing Then
                    Exit Sub
                End If

                Dim Li As System.Windows.Forms.ListViewItem
                Try
                    For Each Li In .Items
                        Li.Checked = True
                    Next
                Catch ex As Exception

                End Try

            End With
        End If
        '============================================================================================

        Me.KeyWord = Me.MacroKeyWord
        ' The macro's keyword becomes the form keyword and is shown in the combo box before the
        ' final confirmation.
        Me.ComboBoxKeyWord.Text = Me.KeyWord
        Dim aReply As MsgBoxResult = MsgBox("Please confirm your selection. Continue?", MsgBoxStyle.YesNo)

        ' On No, the keyword set for the macro is cleared again.
        If aReply = MsgBoxResult.No Then
            Me.OnMacro = False
            Me.ComboBoxKeyWord.Text = Nothing
            Me.KeyWord = Nothing
            Exit Sub
        End If

        ' LinkLabelAEXgo_LinkClicked must run while OnMacro is still True so the downloader gets
        ' the macro settings. OnMacro is cleared only after ButtonLinkDone_Click.
        LinkLabelAEXgo_LinkClicked(Nothing, Nothing)
        ButtonLinkDone_Click(Nothing, Nothing)
        Me.OnMacro = False

    End Sub


    ''' <summary>
    ''' Expands date tokens in a macro search string. The day offset comes from the first of
    ''' ##dd(±n), ##0d(±n), ##ddd(±n) or ##dddd(±n) found, tested in that order, and every token in
    ''' the string is filled from that one date. If none of the four offset forms is present, the
    ''' input is returned unchanged. So bare tokens such as ##yyyy are only expanded in a string
    ''' that also contains an offset token.
    ''' </summary>
    Private Function DateGenerator(ByVal stringWithdate As String) As String

        Dim DayTarget As DateTime
        Dim paddedDay As String
        Dim shortdd As String
        Dim shortEEE As String
        Dim EEE As String
        Dim shortmm As String
        Dim shortMMM As String
        Dim MMM As String
        Dim yy As String
        Dim yyyy As String
        Dim MMMM As String

        Dim DayToday As DateTime = Today
        Dim DayTargetMatch As Match
        Dim DayOffSet As Integer
        Dim sign As String

        ' Each pattern needs "(" right after the token, so ##dd( never matches inside ##ddd(. The
        ' value group accepts digits only.
        Dim rxDD As New Regex("##dd\((?<sign>[\+|-])(?<value>\d+)\)")
        Dim rx0D As New Regex("##0d\((?<sign>[\+|-])(?<value>\d+)\)")
        Dim rxEEE As New Regex("##ddd\((?<sign>[\+|-])(?<value>\d+)\)")
        Dim rxEEEE As New Regex("##dddd\((?<sign>[\+|-])(?<value>\d+)\)")

        DayTargetMatch = rxDD.Match(stringWithdate)
        If DayTargetMatch.Success Then
            sign = DayTargetMatch.Groups("sign").Value
            DayOffSet = CType(DayTargetMatch.Groups("value").Value, Integer)

            ' Any sign other than "+" subtracts. On the 5th, ##dd(-1) targets the 4th, and
            ' ##dd(+30) can carry into the next month through AddDays.
            If sign = "+" Then
                DayTarget = DayToday.AddDays(DayOffSet)
            Else : DayTarget = DayToday.AddDays(DayOffSet * -1)
            End If

        Else
            DayTargetMatch = rx0D.Match(stringWithdate)
            If DayTargetMatch.Success Then
                sign = DayTargetMatch.Groups("sign").Value
                DayOffSet = CType(DayTargetMatch.Groups("value").Value, Integer)

                If sign = "+" Then
                    DayTarget = DayToday.AddDays(DayOffSet)
                Else : DayTarget = DayToday.AddDays(DayOffSet * -1)
                End If

            Else
                DayTargetMatch = rxEEE.Match(stringWithdate)
                If DayTargetMatch.Success Then
                    sign = DayTargetMatch.Groups("sign").Value
                    DayOffSet = CType(DayTargetMatch.Groups("value").Value, Integer)

                    If sign = "+" Then
                        DayTarget = DayToday.AddDays(DayOffSet)
                    Else : DayTarget = DayToday.AddDays(DayOffSet * -1)
                    End If

                Else
                    DayTargetMatch = rxEEEE.Match(stringWithdate)
                    If DayTargetMatch.Success Then
                        sign = DayTargetMatch.Groups("sign").Value
                        DayOffSet = CType(DayTargetMatch.Groups("value").Value, Integer)

                        If sign = "+" Then
                            DayTarget = DayToday.AddDays(DayOffSet)
                        Else : DayTarget = DayToday.AddDays(DayOffSet * -1)
                        End If
                    Else
                        Return stringWithdate

                    End If


                End If
            End If
        End If

        ' Names and numbers use the current culture. On the 5th, ##0d gives "05" and the trimmed
        ' form gives "5". A day of 10 stays "10", because TrimStart only strips leading zeros.
        ' Months work the same way through ##0m and ##mm.
        paddedDay = String.Format("{0:dd}", DayTarget)
        shortdd = paddedDay.TrimStart("0")
        shortEEE = String.Format("{0:ddd}", DayTarget)
        EEE = String.Format("{0:dddd}", DayTarget)
        shortmm = String.Format("{0:MM}", DayTarget)
        shortMMM = shortmm.TrimStart("0")
        MMM = String.Format("{0:MMM}", DayTarget)

        ' MMMM holds the full month name used for ##mmmm and ##MMMM.
        MMMM = String.Format("{0:MMMM}", DayTarget)
        yy = String.Format("{0:yy}", DayTarget)
        yyyy = String.Format("{0:yyyy}", DayTarget)
        ' The year for ##uuuu and ##uu comes from turning the target date into en-CA text and
        ' parsing it back.
        Dim ci As System.Globalization.CultureInfo _
        = New System.Globalization.CultureInfo("en-CA")

        'Format the target date using the culture context.
        Dim strDayTarget As String = DayTarget.ToString(ci)

        'Parse the string back into a DateTime object.
        Dim dtTarget As DateTime = _
        DateTime.Parse(strDayTarget, ci)

        Dim strYear As String = dtTarget.Year
        ' Characters 3 and 4 of the year text, which are its last two digits when the year has
        ' four digits.
        Dim shortYY As String = strYear.Substring(2, 2)

        Dim TheReformattedString As String = stringWithdate

        ' Regex.Replace puts the same text in place of every match. So "##dd(+1)-##dd(+3)" becomes
        ' the same day twice, both taken from the +1 offset found first.
        If stringWithdate.IndexOf("##dddd") >= 0 Then
            TheReformattedString = rxEEEE.Replace(TheReformattedString, EEE)
        End If
        If stringWithdate.IndexOf("##ddd") >= 0 Then
            TheReformattedString = rxEEE.Replace(TheReformattedString, shortEEE)
        End If
        If stringWithdate.IndexOf("##dd") >= 0 Then
            TheReformattedString = rxDD.Replace(TheReformattedString, shortdd)
        End If
        If stringWithdate.IndexOf("##0d") >= 0 Then
            TheReformattedString = rx0D.Replace(TheReformattedString, paddedDay)
        End If

        ' Longer tokens are replaced before their prefixes, so ##mmmm is not consumed by ##mmm,
        ' ##mmm not by ##mm, and ##yyyy not by ##yy. String.Replace is case-sensitive, which keeps
        ' ##mmm (name as formatted) apart from ##MMM (upper-cased).
        TheReformattedString = TheReformattedString.Replace("##mmmm", MMMM)
        TheReformattedString = TheReformattedString.Replace("##mmm", MMM)
        TheReformattedString = TheReformattedString.Replace("##MMMM", MMMM.ToUpper)
        TheReformattedString = TheReformattedString.Replace("##MMM", MMM.ToUpper)

        TheReformattedString = TheReformattedString.Replace("##mm", shortMMM)
        TheReformattedString = TheReformattedString.Replace("##0m", shortmm)

        TheReformattedString = TheReformattedString.Replace("##yyyy", yyyy)
        TheReformattedString = TheReformattedString.Replace("##yy", yy)
        TheReformattedString = TheReformattedString.Replace("##uuuu", strYear)
        TheReformattedString = TheReformattedString.Replace("##uu", shortYY)

        ' Bare ##dddd and ##ddd also get the target date's weekday. A bare ##dd or ##0d has no
        ' plain replacement and is left as written.
        TheReformattedString = TheReformattedString.Replace("##dddd", EEE)
        TheReformattedString = TheReformattedString.Replace("##ddd", shortEEE)

        TheReformattedString = TheReformattedString.Replace("##DDDD", EEE.ToUpper)
        TheReformattedString = TheReformattedString.Replace("##DDD", shortEEE.ToUpper)

        Return TheReformattedString
    End Function

    ''' <summary>
    ''' Shows the start and end strings after expansion, so a macro's date tokens can be checked
    ''' without running it.
    ''' </summary>
    Private Sub ButtonDateTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDateTest.Click
        MsgBox("The search Strings are" & vbCrLf & _
               "Selection Start: " & DateGenerator(Me.TextBoxStartString.Text) & vbCrLf & _
               "Selection End  : " & DateGenerator(Me.TextBoxEndString.Text), _
               MsgBoxStyle.Information, "Quick Date Test")
    End Sub

    ''' <summary>
    ''' Remembers the label (sub-item 0) and URL (sub-item 2) of the first selected row.
    ''' LvMacroFavorites_DragDrop reads these fields, not the dragged data. If reading a sub-item
    ''' throws, the previous values stay.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.LExplorer.ListView1.SelectedIndices.Count > 0 Then
            Try
                Me.Lv1SelectedLabel = Me.LExplorer.ListView1.SelectedItems(0).SubItems(0).Text
                Me.Lv1SelectedURL = Me.LExplorer.ListView1.SelectedItems(0).SubItems(2).Text
            Catch ex As Exception

            End Try
            Me.SelectedLinkItems = Me.LExplorer.ListView1.SelectedItems
        End If
    End Sub

    ''' <summary>
    ''' A drag starts only while a mouse button is held and a row is selected. It carries the
    ''' remembered label as text with the Copy effect.
    ''' </summary>
    Private Sub ListView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.None Then Exit Sub
        If Me.LExplorer.ListView1.SelectedIndices.Count < 1 Then Exit Sub
        Try
            Dim LV As ListView = CType(sender, ListView)
            LV.DoDragDrop(Me.Lv1SelectedLabel, DragDropEffects.Copy)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LvMacroFavorites_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvMacroFavorites.DragEnter
        ' Any drag is accepted as a copy; the dropped data is never inspected.
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Adds the last selected explorer link as a quick link. The list row with image 3 goes at the
    ''' end, and the same URL and label are appended to FavoriteLinks and FavoriteLabels. Appending
    ''' at the end keeps the list in the order ShowFavoriteLinks builds: macros first, then links.
    ''' </summary>
    Private Sub LvMacroFavorites_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LvMacroFavorites.DragDrop
        Me.LvMacroFavorites.Items.Add(Me.Lv1SelectedLabel)
        With Me.LvMacroFavorites
            .Items(.Items.Count - 1).ImageIndex = 3

        End With

        ' Only FavoriteLinks is tested, and both arrays are grown together so they keep the same
        ' length. ReDim Preserve to the old Length adds one slot: 3 links become 4, with the new
        ' one at index 3.
        If Me.TheSite.FavoriteLinks Is Nothing OrElse Me.TheSite.FavoriteLinks.Length < 1 Then
            ReDim Me.TheSite.FavoriteLinks(0)
            ReDim Me.TheSite.FavoriteLabels(0)
            Me.TheSite.FavoriteLinks(0) = Lv1SelectedURL
            Me.TheSite.FavoriteLabels(0) = Lv1SelectedLabel
        Else
            ReDim Preserve Me.TheSite.FavoriteLinks(TheSite.FavoriteLinks.Length)
            ReDim Preserve Me.TheSite.FavoriteLabels(TheSite.FavoriteLabels.Length)
            Me.TheSite.FavoriteLinks(Me.TheSite.FavoriteLinks.Length - 1) = Lv1SelectedURL
            Me.TheSite.FavoriteLabels(Me.TheSite.FavoriteLabels.Length - 1) = Lv1SelectedLabel
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected macro (image 6) or quick link (image 3). Quick links follow the macros
    ''' in the list, so the macro count is subtracted to find the link's index in both arrays.
    ''' </summary>
    Private Sub ContextMenuRemoveFavorite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuRemoveFavorite.Click
        With LvMacroFavorites
            If .SelectedIndices.Count > 0 Then
                Dim i As Integer = .SelectedItems(0).Index
                If .SelectedItems(0).ImageIndex = 6 Then
                    ' The array is copied into an ArrayList so one entry can be removed, then
                    ' turned back into a typed array.
                    Dim macros As New ArrayList(TheSite.Macros)
                    macros.RemoveAt(i)
                    TheSite.Macros = macros.ToArray(GetType(IC_Macro))
                Else
                    If Not TheSite.Macros Is Nothing Then i = i - TheSite.Macros.Length
                    Dim links As New ArrayList(TheSite.FavoriteLinks)
                    Dim labels As New ArrayList(TheSite.FavoriteLabels)
                    links.RemoveAt(i)
                    labels.RemoveAt(i)
                    TheSite.FavoriteLinks = links.ToArray(GetType(String))
                    TheSite.FavoriteLabels = labels.ToArray(GetType(String))
                End If
                ' The list is rebuilt from the arrays because removing one entry shifts the index
                ' of every later row.
                .Items.Clear()
                ShowFavoriteLinks()
            End If
        End With
    End Sub

    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

    End Sub

    ''' <summary>
    ''' Opens the selected ListView1 link (sub-item 2) in a OnePageBrowser. Nothing is shown unless
    ''' a row is selected and HyperLinkItems has entries.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SinglePageBrowser As New OnePageBrowser
        If Me.LExplorer.ListView1.SelectedIndices.Count > 0 AndAlso Me.HyperLinkItems.Count > 0 Then
            SinglePageBrowser.PageToView = Me.LExplorer.ListView1.SelectedItems(0).SubItems(2).Text

            System.Diagnostics.Debug.WriteLine(SinglePageBrowser.PageToView)
            SinglePageBrowser.Show()
        End If

    End Sub

    ''' <summary>
    ''' Previews the selected auto-clip link (sub-item 1) in a OnePageBrowser.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SinglePageBrowser As New OnePageBrowser
        With Me.LExplorer.ListViewACL
            If .SelectedIndices.Count > 0 Then
                SinglePageBrowser.PageToView = .SelectedItems(0).SubItems(1).Text
                SinglePageBrowser.Show()
            End If
        End With


    End Sub

    ''' <summary>
    ''' Fills ps from the selected ACL row and shows what ps returns for the AutoClip action and
    ''' TheSite. The row's label serves as both title and link label, the file name comes from its
    ''' link, and the extension follows the RTF or HTML choice.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.LExplorer.ListViewACL.SelectedIndices.Count < 1 Then Exit Sub
        Me.ps.ArticleTitle = Me.LExplorer.ListViewACL.SelectedItems(0).SubItems(0).Text
        Me.ps.Key_Word = Me.KeyWord
        Me.ps.Link_Label = Me.LExplorer.ListViewACL.SelectedItems(0).SubItems(0).Text
        Me.ps.OriginalFileName = System.IO.Path.GetFileName(Me.LExplorer.ListViewACL.SelectedItems(0).SubItems(1).Text)
        If Me.LExplorer.RB_RTF.Checked Then Me.ps.Extension = ".rtf" Else Me.ps.Extension = ".htm"

        MsgBox(Me.ps(PathSolver.Auto_Action.AutoClip, Me.TheSite))
    End Sub

    ''' <summary>
    ''' Removes the selected ACL rows and their links from URLtoClip. The loop runs over a copy of
    ''' the items because removing from the collection being enumerated would fail.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        With Me.LExplorer
            Dim itm As System.Windows.Forms.ListViewItem
            For Each itm In New ArrayList(.ListViewACL.Items)
                If itm.Selected Then
                    Me.URLtoClip.Remove(itm.SubItems(1).Text)
                    itm.Remove()
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Previews the selected DL link (sub-item 1) in a OnePageBrowser.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SinglePageBrowser As New OnePageBrowser
        With Me.LExplorer.ListViewDL
            If .SelectedIndices.Count > 0 Then
                SinglePageBrowser.PageToView = .SelectedItems(0).SubItems(1).Text
                SinglePageBrowser.Show()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Shows what ps returns for the AutoExplorer action, with the fixed text "filename from web"
    ''' as the file name.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.LExplorer.ListViewDL.SelectedIndices.Count < 1 Then Exit Sub
        Me.ps.ArticleTitle = Me.LExplorer.ListViewDL.SelectedItems(0).SubItems(0).Text
        Me.ps.Key_Word = Me.KeyWord
        Me.ps.Link_Label = Me.LExplorer.ListViewDL.SelectedItems(0).SubItems(0).Text
        Me.ps.OriginalFileName = "filename from web"

        MsgBox(Me.ps(PathSolver.Auto_Action.AutoExplorer, Me.TheSite))
    End Sub

    ''' <summary>
    ''' Removes the selected DL rows and their links from URLtoExplore. A removed item keeps its
    ''' sub-items, so its link can still be read after Remove.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Me.LExplorer
            Dim itm As System.Windows.Forms.ListViewItem
            For Each itm In New ArrayList(.ListViewDL.Items)
                If itm.Selected Then
                    itm.Remove()
                    Me.URLtoExplore.Remove(itm.SubItems(1).Text)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Previews the selected AEX link (sub-item 1) in a OnePageBrowser.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SinglePageBrowser As New OnePageBrowser
        With Me.LExplorer.ListViewAEX
            If .SelectedIndices.Count > 0 Then
                SinglePageBrowser.PageToView = .SelectedItems(0).SubItems(1).Text
                SinglePageBrowser.Show()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows what ps returns for AutoDownload. Here the title comes from sub-item 2, not the label.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.LExplorer.ListViewAEX.SelectedIndices.Count < 1 Then Exit Sub
        Me.ps.ArticleTitle = Me.LExplorer.ListViewAEX.SelectedItems(0).SubItems(2).Text
        Me.ps.Key_Word = Me.KeyWord
        Me.ps.Link_Label = Me.LExplorer.ListViewAEX.SelectedItems(0).SubItems(0).Text
        Me.ps.OriginalFileName = System.IO.Path.GetFileName(Me.LExplorer.ListViewAEX.SelectedItems(0).SubItems(1).Text)

        MsgBox(Me.ps(PathSolver.Auto_Action.AutoDownload, Me.TheSite))
    End Sub

    ''' <summary>
    ''' Removes the selected AEX rows; their links are taken out of URLtoExplore, not URLtoClip.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Me.LExplorer
            Dim itm As System.Windows.Forms.ListViewItem
            For Each itm In New ArrayList(.ListViewAEX.Items)
                If itm.Selected Then
                    itm.Remove()
                    Me.URLtoExplore.Remove(itm.SubItems(1).Text)
                End If
            Next
        End With
    End Sub

    Private Sub MenuItemToAutoChase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.theVersion = theProduct.Standard Or Me.theVersion = theProduct.Unspecified Then
            MsgBox("Function is not installed on this version")
            Exit Sub
        End If
        ' Relies on the drop handler appending the new item at the end of ListViewDL. That last
        ' item is then checked for auto-chase, if the drop added one.
        Dim dlCount As Integer = Me.LExplorer.ListViewDL.Items.Count
        Me.ListViewDL_DragDrop(Nothing, Nothing)
        With Me.LExplorer.ListViewDL
            If .Items.Count > dlCount Then .Items(.Items.Count - 1).Checked = True
        End With
    End Sub

    ''' <summary>
    ''' Checking a DL row is what marks it for auto-chase when LinkLabelAEXgo_LinkClicked hands it
    ''' over. Only the first selected row is checked, and the Standard and Unspecified editions
    ''' refuse.
    ''' </summary>
    Private Sub MenuItemAutoChase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        If Me.theVersion = theProduct.Standard Or Me.theVersion = theProduct.Unspecified Then
            MsgBox("This function is not supported in this verion'")
            Exit Sub
        End If
        With Me.LExplorer.ListViewDL
            If .SelectedItems.Count > 0 Then
                .SelectedItems(0).Checked = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' Resolves the selected row's sub-item 0 against the page URL, so a relative image path
    ''' becomes an absolute one, and shows it.
    ''' </summary>
    Private Sub MenuItemViewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SinglePageBrowser As New OnePageBrowser
        If Me.LExplorer.ListView1.SelectedIndices.Count > 0 AndAlso Me.HyperLinkItems.Count > 0 Then
            Dim baseLink As New Uri(Me.URLOnBrowser)
            Dim fullLink As New Uri(baseLink, Me.LExplorer.ListView1.SelectedItems(0).SubItems(0).Text.ToString)
            SinglePageBrowser.PageToView = fullLink.ToString

            System.Diagnostics.Debug.WriteLine(SinglePageBrowser.PageToView)
            SinglePageBrowser.Show()
        End If

    End Sub

    ''' <summary>
    ''' Runs the same hand-over to the downloader as the link label.
    ''' </summary>
    Private Sub ButtonAutoExpGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LinkLabelAEXgo_LinkClicked(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Toggles the button panel and changes the button text to match.
    ''' </summary>
    Private Sub ButtonBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBar.Click
        If Not Me.PanelButtonBar.Visible Then
            Me.PanelButtonBar.Visible = True
            Me.PanelButtonBar.Show()
            Me.ButtonBar.Text = "Hide B-Bar"
        Else
            Me.PanelButtonBar.Visible = False
            Me.PanelButtonBar.Hide()
            Me.ButtonBar.Text = "Show B-Bar"
        End If
    End Sub

    ''' <summary>
    ''' Shows the page source in place of the browser, doing nothing if there is no document or
    ''' while browsing. HighlightSource runs only when SourceHighlighted is False.
    ''' </summary>
    Private Sub ButtonViewSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewSource.Click, BtnViewSource.Click, ViewMenuViewSource.Click
        If Doc Is Nothing Then Exit Sub
        If OnBrowsing Then Exit Sub


        If Not SourceHighlighted Then HighlightSource()
        Me.WebBrowser1.Visible = False
        Me.WebBrowser1.Hide()

        Me.SourceViewer.Visible = True
        Me.SourceViewer.Show()
    End Sub

End Class
