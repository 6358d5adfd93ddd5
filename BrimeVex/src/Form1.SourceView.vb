' Shows the body HTML of the page open in WebBrowser1 as text in SourceViewer, with links
' coloured. The user can find the browser's current selection in that source, step to later hits
' or to neighbouring <A> tags, mark a start and an end, and cut out the HTML between them. Those
' steps can then be saved as a named IC_Macro on TheSite. SearchBody, find-next and MoveToAtag all
' leave the current hit in Position1/Position2 and posX1..posY2. The Mark From and Mark To
' handlers copy that hit into selIndexStart/selIndexEnd together with the search string,
' FindNextCount and the net tag moves. ButtonMacroSave_Click adds a new macro when AddMacro is
' True and updates the chosen macro in place otherwise.
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the source into SourceViewer and colours each link blue, from its &lt;A tag through
    ''' the closing &lt;/A&gt; when the opening and closing tags pair up. When they don't pair up,
    ''' only the opening tag is coloured.
    ''' </summary>
    Private Sub HighlightSource()
        If Doc Is Nothing Then
            Exit Sub
        End If

        ' SourceViewer.Text is replaced, so any earlier colouring and selection are lost before
        ' the new colouring runs.
        SourceViewer.Text = Doc.body.outerHTML
        SourceHighlighted = True
        Debug.WriteLine("Highlighting the source")
        ' The opening pattern needs white space after the A, so "<a href=...>" counts but "<ABBR"
        ' or a bare "<a>" does not. The closing pattern matches any "</A".
        Dim sAtag As String = "<A\s"
        Dim eAtag As String = "</A"
        Dim rStartA As New Regex(sAtag, RegexOptions.Compiled Or RegexOptions.IgnoreCase)
        Dim rEndA As New Regex(eAtag, RegexOptions.Compiled Or RegexOptions.IgnoreCase)
        Dim matchStartA As MatchCollection = rStartA.Matches(SourceViewer.Text)
        Dim matchEndA As MatchCollection = rEndA.Matches(SourceViewer.Text)
        Dim rTagEnd As New Regex(">")
        Dim tMatch As Match
        ' index is the position in matchEndA of the closing tag currently paired with the opening
        ' tag, and endTagIndex is the ">" that ends that closing tag.
        Dim index As Integer = 0
        Dim startAIndex As Integer = 0, endAIndex As Integer = 0
        Dim endTagIndex As Integer = 0
        Dim lasttagIndex As Integer = -1

        ' Pairs the first closing tag with its ">" before the loop starts, so the first opening
        ' tag has something to compare against.
        If matchEndA.Count > 0 Then
            tMatch = rTagEnd.Match(SourceViewer.Text, matchEndA(index).Index)
            If tMatch.Success Then
                endTagIndex = tMatch.Index
            Else
                ' endAIndex is still 0 here, so a closing tag with no ">" after it gives an end of
                ' 0, and the while loop below moves past it.
                endTagIndex = endAIndex
            End If
        End If
        ' With unequal counts, pairing tags in order is no longer reliable, so the loop below
        ' switches to colouring opening tags only.
        If Not (matchStartA.Count = matchEndA.Count) Then
            MsgBox("This is HTML document has mismatched <A> and </A>'s. All links may not be processed.")
            Debug.WriteLine("This is HTML document has mismatched <A> and </A>'s." & (matchStartA.Count) & "<=>" & (matchEndA.Count))
        End If

        For i As Integer = 0 To matchStartA.Count - 1
            startAIndex = matchStartA(i).Index
            If startAIndex > lasttagIndex Then
                If matchStartA.Count = matchEndA.Count Then
                    ' Skips closing tags that end before this opening tag. For example, with "<a
                    ' href=x>Go</a>" at 0, the "</a" is at 12 and its ">" at 15, so an opening tag
                    ' at 0 keeps end 15.
                    While startAIndex > endTagIndex
                        index += 1
                        ' Once every closing tag is used up, no later opening tag can be paired,
                        ' so colouring stops and only the caret reset runs.
                        If index >= matchEndA.Count Then GoTo ResetCaret
                        tMatch = rTagEnd.Match(SourceViewer.Text, matchEndA(index).Index)
                        If tMatch.Success Then
                            endTagIndex = tMatch.Index
                        Else
                            endTagIndex = endAIndex
                        End If
                    End While
                Else
                    ' Colours only the opening tag, up to its own ">". IndexOf gives -1 when no
                    ' ">" follows, and the check below then skips it.
                    endTagIndex = SourceViewer.Text.IndexOf(">"c, startAIndex)

                End If
                ' The range includes the ">" at endTagIndex. For example, start 0 and end 15
                ' colour 16 characters.
                If endTagIndex > startAIndex Then
                    SourceViewer.SelectionStart = startAIndex
                    SourceViewer.SelectionLength = endTagIndex - startAIndex + 1
                    SourceViewer.SelectionColor = System.Drawing.Color.Blue
                End If
            End If
        Next
ResetCaret:
        ' Moves the caret back to the start and leaves a 1-character selection, so later typing or
        ' colouring does not act on the last link.
        SourceViewer.SelectionStart = 0
        SourceViewer.SelectionLength = 1
    End Sub

    Private Sub ButtonBackToBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBackToBrowser.Click, BtnViewBrowser.Click, ViewMenuViewBrowser.Click
        ' Hides the source view and shows the browser again. Nothing happens while OnBrowsing is
        ' True.
        If OnBrowsing Then Exit Sub
        SourceViewer.Visible = False
        SourceViewer.Hide()
        WebBrowser1.Visible = True
        WebBrowser1.Show()
    End Sub

    Private Sub ButtonSearchHTM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearchHTM.Click, ButtonSearchHTML.Click
        If Doc Is Nothing Then Exit Sub
        If OnBrowsing Then Exit Sub

        Try
            ' Reading Doc.body can throw. The exception is ignored and the search goes on.
            If Doc.body.outerHTML Is Nothing Then Exit Sub
        Catch ex As Exception

        End Try

        ButtonViewSource_Click(sender, e)
        ' Takes the text range selected in the browser document. htmlText includes the markup, so
        ' the search looks for the exact HTML of the selection.
        Dim textr As mshtml.IHTMLTxtRange = Doc.selection.createRange()
        searchingWords = CType(textr.htmlText, Char())
        SearchString = New String(searchingWords)
        textr = Nothing
        Debug.WriteLine("Searching : " & SearchString)
        SearchBody()
    End Sub

    Private Sub ButtonSearchInsource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearchInsource.Click, BtnSearchInSource.Click, ViewMenuSearchInSource.Click
        If Doc Is Nothing Then Exit Sub
        If OnBrowsing Then Exit Sub

        Try
            If Doc.body.outerHTML Is Nothing Then Exit Sub
        Catch ex As Exception

        End Try

        ButtonViewSource_Click(sender, e)
        Dim textr As mshtml.IHTMLTxtRange = Doc.selection.createRange()
        ' Same as the HTML search, except the tags are stripped from the selection first. It finds
        ' a match only where that plain text appears unbroken in the source.
        searchingWords = CType(wp.RemoveHTMLtags(CType(CType(textr.htmlText, Char()), String)), Char())
        SearchString = New String(searchingWords)
        textr = Nothing
        Debug.WriteLine("Searching : " & SearchString)
        SearchBody()
    End Sub

    ''' <summary>
    ''' Searches SourceViewer for searchingWords and selects the first hit. It records the hit's
    ''' character range in Position1/Position2 and its on-screen points in posX1..posY2, then zeroes
    ''' every step counter so later moves are counted from this hit.
    ''' </summary>
    Public Sub SearchBody()
        If OnMacro Then
            ' In macro replay the search words come from MacroSelectionString, but SearchString
            ' keeps its old value.
            searchingWords = CType(MacroSelectionString, Char())
        End If
        Dim newLine() As Char = CType(vbCrLf, Char())
        ' Removes CRLF pairs that browser selections carry but the source may not. Only a CRLF
        ' after the first character is caught, since the test is > 0. Both SearchString and
        ' searchingWords are rebuilt, which replaces a macro string set just above.
        If SearchString.IndexOf(CType(newLine, String)) > 0 Then
            Dim rCarriage As New Regex("\x0D")
            SearchString = SearchString.Replace(CType(newLine, String), "")
            searchingWords = CType(SearchString, Char())
        End If
        ' Only the SuperVisor edition shows the search string it is about to look for.
        If theVersion = theProduct.SuperVisor Then
            MsgBox("""" & New String(searchingWords) & """", MsgBoxStyle.Exclamation, "Selected strings from browser")
        End If
        ' Records the page URL that the search belongs to. ButtonSaveMacro_Click later saves it as
        ' the macro's page.
        SearchingURL = URLOnBrowser
        Dim htmlContent As String = SourceViewer.Text
        searchedIndex = SourceViewer.Text.IndexOf(New String(searchingWords))
        ' A hit at index 0 is treated the same as no hit.
        If searchedIndex > 0 Then
            SourceViewer.SelectionStart = searchedIndex
            Debug.WriteLine("Search found : " & New String(searchingWords))
            Dim indexPoint As New Point()
            indexPoint = SourceViewer.GetPositionFromCharIndex(searchedIndex)
            posX1 = indexPoint.X
            posY1 = indexPoint.Y
            ' Position2 is one past the last matched character. For example, "abc" found at 10
            ' gives Position1 10 and Position2 13.
            Position1 = searchedIndex
            indexPoint = New Point()
            indexPoint = SourceViewer.GetPositionFromCharIndex(searchedIndex + searchingWords.Length)
            posX2 = indexPoint.X
            posY2 = indexPoint.Y
            Position2 = searchedIndex + searchingWords.Length
            SourceViewer.SelectionLength = searchingWords.Length
            SourceViewer.ScrollToCaret()
        Else
            ' On a miss, the caret goes back to the start and the old Position values are kept.
            SourceViewer.SelectionStart = 0
            SourceViewer.SelectionLength = 1
            SourceViewer.ScrollToCaret()
        End If
        ' The mark handlers record these counts, so they always describe the moves made since the
        ' most recent search.
        AtagForwardCount = 0
        AtagBackwardCount = 0
        sAtagForwardCount = 0
        sAtagBackwardCount = 0
        FindNextCount = 0

    End Sub

    Private Sub ButtonFindNextInSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFindNextInSource.Click, BtnFindNext.Click
        If OnBrowsing Then Exit Sub
        If Doc Is Nothing Then Exit Sub
        If Doc.body.outerHTML Is Nothing Then Exit Sub

        ' Starts one character past the current hit so the same hit is not found again.
        Dim nextIndex As Long = SourceViewer.Text.IndexOf(New String(searchingWords), searchedIndex + 1)
        ' As in SearchBody, a hit at 0 is ignored. On a miss the current hit and FindNextCount
        ' stay as they are.
        If nextIndex > 0 Then
            SourceViewer.SelectionStart = nextIndex
            SourceViewer.SelectionLength = searchingWords.Length
            SourceViewer.ScrollToCaret()
            searchedIndex = CType(nextIndex, Integer)
            MarkPositions(searchedIndex, searchedIndex + searchingWords.Length)
            ' The count of find-next steps from the first hit, which a macro replays to reach the
            ' same occurrence.
            FindNextCount += 1
        End If
    End Sub

    Private Sub ButtonMarkAsSelectLinkFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMarkAsSelectLinkFrom.Click, BtnMarkAsFrom.Click
        If OnBrowsing Then Exit Sub
        ' Takes the current hit as the start mark. indexPoint here is the form-level field, not a
        ' local.
        indexPoint = New Point(posX1, posY1)
        selIndexStart = Position1
        Debug.WriteLine("THE <A> is set to @ButtonMarkAsSelectLinkFrom_Click: " & posX1 & ":" & posY1 & " ,=" & selIndexStart)
        indexPoint = New Point(posX2, posY2)
        selIndexEnd = Position2
        Debug.WriteLine("THE </A> is set to @ButtonMarkAsSelectLinkFrom_Click: " & posX2 & ":" & posY2 & " ,=" & selIndexEnd)
        If selIndexEnd > selIndexStart Then
            selIndexLength = selIndexEnd - selIndexStart
        Else
            selIndexLength = 0
        End If
        Debug.WriteLine("THE selIndexLength is set to @ButtonMarkAsSelectLinkFrom_Click: " & selIndexLength)
        SelectionStartString = SearchString
        Debug.WriteLine("SelectionStartString: " & SelectionStartString)
        SelectionStartFindNext = FindNextCount
        ' The net number of tag moves, forward minus backward. For example, 3 Next and 1 Prev give
        ' 2.
        SelectionStartAtagMoves = AtagForwardCount - AtagBackwardCount
        Debug.WriteLine("Movement count for selection start & end = " & SelectionStartAtagMoves)
        ' The tag counters are zeroed so the end mark counts only moves made after this mark.
        ' FindNextCount is not reset.
        AtagForwardCount = 0
        AtagBackwardCount = 0
    End Sub

    Private Sub ButtonMarkAsSelectLinkTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMarkAsSelectLinkTo.Click, BtnMarkAsTo.Click
        If OnBrowsing Then Exit Sub
        Dim indexPoint As New Point(posX2, posY2)
        ' The end mark is the end of the current hit. After a tag move, that is the index of
        ' "</A".
        selIndexEnd = Position2
        Debug.WriteLine("THE </A> is set to @ButtonMarkAsSelectLinkTo_Click: " & selIndexEnd)
        If selIndexEnd > selIndexStart Then
            selIndexLength = selIndexEnd - selIndexStart
        Else
            selIndexLength = 0
        End If
        Debug.WriteLine("THE selIndexLength is set to @ButtonMarkAsSelectLinkTo_Click: " & selIndexLength)
        SelectionEndString = SearchString
        SelectionEndFindNext = FindNextCount
        ' This is the net count of tag moves since the start mark or since the last search,
        ' whichever came later.
        SelectionEndSAtagMoves = AtagForwardCount - AtagBackwardCount
        Debug.WriteLine("Movement count for selection end = " & SelectionEndSAtagMoves)
    End Sub

    Private Sub ButtonConfirmSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConfirmSelection.Click, BtnConfirmSelection.Click

        If OnBrowsing Then Exit Sub
        SourceViewer.SelectionStart = selIndexStart
        ' The 4 extra characters cover "</A>" when the end mark came from a tag move. For example,
        ' start 100 and "</A" at 130 give 34 characters, ending on the ">". After a text hit, the
        ' 4 characters run past the hit.
        SourceViewer.SelectionLength = selIndexLength + 4
        SelectedBodyHTML = SourceViewer.SelectedText
        Debug.WriteLine("selIndexStart & selIndexLength = " & selIndexStart & " & " & selIndexLength)
        Debug.WriteLine("SelectedBodyHTML: " & SelectedBodyHTML)

    End Sub

    Private Sub ButtonUndoSelectedRanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUndoSelection.Click, BtnUndoSelection.Click
        ' Clears the cut-out HTML and both recorded marks. selIndexStart and selIndexEnd are kept.
        SelectedBodyHTML = Nothing
        SourceViewer.SelectionLength = 0
        SelectionStartString = Nothing
        SelectionStartFindNext = Nothing
        SelectionStartAtagMoves = Nothing
        SelectionEndString = Nothing
        SelectionEndFindNext = Nothing
        SelectionEndSAtagMoves = Nothing
    End Sub

    Private Sub ButtonSaveMacro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveMacro.Click
        If OnBrowsing Then Exit Sub

        ' Saving macros is blocked in the Standard and unspecified editions.
        If theVersion = theProduct.Standard Or theVersion = theProduct.Unspecified Then
            MsgBox("Function is not installed on this version")
            Exit Sub
        End If
        ' New-macro mode shows the editable ID box in place of the read-only label.
        LabelMacroID.Visible = False
        TextBoxMacroID.Visible = True
        TextBoxMacroID.BringToFront()


        LabelMacroURL.Text = SearchingURL
        ' The suggested ID is the start search string with its tags removed.
        TextBoxMacroID.Text = wp.RemoveHTMLtags(SelectionStartString)
        TextBoxStartString.Text = SelectionStartString
        TextBoxStartFindNext.Text = SelectionStartFindNext
        TextBoxStartGotoA.Text = SelectionStartAtagMoves
        TextBoxEndString.Text = SelectionEndString
        TextBoxEndFindNext.Text = SelectionEndFindNext
        TextBoxEndGotoA.Text = SelectionEndSAtagMoves
        TextBoxMacroKeyWord.Text = KeyWord
        ' Drains every queued option so each request applies once, to this macro only.
        While ActionQue.Count > 0
            Select Case ActionQue.Dequeue
                Case "RTFOn"
                    rbMacroFormatRTF.Checked = True
                Case "HTMLOn"
                    rbMacroFormatHTML.Checked = True
                ' Download-all saves URLReady as the page and also ticks Auto-Explore.
                Case "DLAll"
                    LabelMacroURL.Text = URLReady
                    CheckBoxDLAll.Checked = True
                    CheckBoxMacroAEX.Checked = True
                Case "AutoClip"
                    CheckBoxMacroACL.Checked = True
                Case "AutoExp"
                    CheckBoxMacroAEX.Checked = True
                Case "AutoChase"
                    CheckBoxMacroACH.Checked = True
            End Select
        End While
        ' Tells ButtonMacroSave_Click to add a new macro instead of updating one.
        AddMacro = True
        PanelMacro.Visible = True
        PanelMacro.Show()
        PanelMacro.BringToFront()
    End Sub


    Private Sub BtnSaveMacro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveMacro.Click
        If OnBrowsing Then Exit Sub
        ButtonSaveMacro_Click(sender, e)
    End Sub

    Private Sub FileMenuSaveMacro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If OnBrowsing Then Exit Sub
        ButtonSaveMacro_Click(sender, e)
    End Sub

    Private Sub ButtonMacroSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMacroSave.Click
        If OnBrowsing Then Exit Sub
        ' Add mode. The new ID must differ from every existing ID, and at least one action must be
        ' ticked.
        If AddMacro Then
            If TheSite.Macros Is Nothing = False Then
                For i As Integer = 0 To TheSite.Macros.Length - 1
                    If TheSite.Macros(i).ID = TextBoxMacroID.Text Then
                        Dim macro As IC_Macro = TheSite.Macros(i)
                        MsgBox("Macro ID """ & TextBoxMacroID.Text & """ cannot be saved. It already exists.")
                        Exit Sub
                    End If
                Next
            End If
            ' Download-all alone does not count as an action; one of Auto-Clip, Auto-Explore or
            ' Auto-Chase is needed.
            If CheckBoxMacroACL.Checked = False And CheckBoxMacroAEX.Checked = False And CheckBoxMacroACH.Checked = False Then
                MsgBox("Please select at least one action")
                Exit Sub
            End If
            Dim m As New IC_Macro
            m.ID = TextBoxMacroID.Text
            m.PageURL = LabelMacroURL.Text
            m.SelectionStartSearchString = TextBoxStartString.Text
            m.SelectionStartFindNext = TextBoxStartFindNext.Text
            m.SelectionStartMoves = TextBoxStartGotoA.Text
            m.SelectionEndSearchString = TextBoxEndString.Text
            m.SelectionEndFindNext = TextBoxEndFindNext.Text
            m.SelectionEndMoves = TextBoxEndGotoA.Text
            m.MacroActionDownloadAll = CheckBoxDLAll.Checked
            m.MacroActionAutoClip = CheckBoxMacroACL.Checked
            m.MacroClipAsRTF = rbMacroFormatRTF.Checked
            m.MacroActionAutoExplore = CheckBoxMacroAEX.Checked
            m.MacroActionAutoChase = CheckBoxMacroACH.Checked
            m.OneTaskPerServer = cbMacro1TaskPerServer.Checked
            m.BufferSize = nudMacroBuffSize.Value
            m.NumberOfRetries = nudMacroRetries.Value
            m.NumberOfThreads = nudMacroThreads.Value
            m.MacroKeyWord = TextBoxMacroKeyWord.Text
            ' Appends the macro. A null list becomes a 1-element array; otherwise ReDim Preserve
            ' grows the array by one and the new macro fills the last slot.
            If TheSite.Macros Is Nothing Then
                Dim macros(0) As IC_Macro
                TheSite.Macros = macros
            Else
                ReDim Preserve TheSite.Macros(TheSite.Macros.Length)
            End If
            TheSite.Macros(TheSite.Macros.Length - 1) = m
        Else
            Dim mIndex As Integer = -1
            ' Edit mode finds the macro by the ID in the read-only label. If there are no macros,
            ' it jumps past the hiding code and the panel stays open.
            If TheSite.Macros Is Nothing Then GoTo KeepPanelOpen
            For i As Integer = 0 To TheSite.Macros.Length - 1
                If TheSite.Macros(i).ID = LabelMacroID.Text Then
                    mIndex = i
                    Exit For
                End If
            Next
            ' If the ID is not found, the method exits with the panel still open.
            If mIndex < 0 Then Exit Sub
            If CheckBoxMacroACL.Checked = False And CheckBoxMacroAEX.Checked = False And CheckBoxMacroACH.Checked = False Then
                MsgBox("Please select at least one action")
                Exit Sub
            End If
            ' Updates the macro in place. Its ID and PageURL are never changed by an edit.
            With TheSite.Macros(mIndex)
                .SelectionStartSearchString = TextBoxStartString.Text
                .SelectionStartFindNext = TextBoxStartFindNext.Text
                .SelectionStartMoves = TextBoxStartGotoA.Text
                .SelectionEndSearchString = TextBoxEndString.Text
                .SelectionEndFindNext = TextBoxEndFindNext.Text
                .SelectionEndMoves = TextBoxEndGotoA.Text
                .MacroActionDownloadAll = CheckBoxDLAll.Checked
                .MacroActionAutoClip = CheckBoxMacroACL.Checked
                .MacroClipAsRTF = rbMacroFormatRTF.Checked
                .MacroActionAutoExplore = CheckBoxMacroAEX.Checked
                .MacroActionAutoChase = CheckBoxMacroACH.Checked
                .OneTaskPerServer = cbMacro1TaskPerServer.Checked
                .BufferSize = nudMacroBuffSize.Value
                .NumberOfRetries = nudMacroRetries.Value
                .NumberOfThreads = nudMacroThreads.Value
                .MacroKeyWord = TextBoxMacroKeyWord.Text
            End With
        End If

        ' After a successful save, the panel closes and the favourites list is cleared and rebuilt
        ' so it shows the change.
        PanelMacro.Visible = False
        PanelMacro.Hide()
        LvMacroFavorites.Items.Clear()
        ShowFavoriteLinks()
KeepPanelOpen:
    End Sub

    Private Sub ContextMenuEditMacro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuEditMacro.Click
        If OnBrowsing Then Exit Sub
        With LvMacroFavorites
            If .SelectedIndices.Count > 0 Then
                ' Items with image 3 are not macros, so the editor does not open for them.
                If .SelectedItems(0).ImageIndex = 3 Then 'Leave target HTML files alone.
                    Exit Sub
                End If
                ' Takes the list position as the index into TheSite.Macros, so it relies on the
                ' list showing the macros in array order.
                With Me.TheSite.Macros(.SelectedItems(0).Index)
                    ' Edit mode shows the ID as a read-only label, because the save looks the
                    ' macro up by that label.
                    LabelMacroID.Visible = True             ' Update Macro info
                    TextBoxMacroID.Visible = False
                    LabelMacroID.BringToFront()
                    LabelMacroURL.Text = .PageURL
                    LabelMacroID.Text = .ID
                    TextBoxStartString.Text = .SelectionStartSearchString
                    TextBoxStartFindNext.Text = CStr(.SelectionStartFindNext)
                    TextBoxStartGotoA.Text = CStr(.SelectionStartMoves)
                    TextBoxEndString.Text = .SelectionEndSearchString
                    TextBoxEndFindNext.Text = .SelectionEndFindNext
                    TextBoxEndGotoA.Text = .SelectionEndMoves
                    CheckBoxMacroACL.Checked = .MacroActionAutoClip
                    If .MacroClipAsRTF = True Then
                        rbMacroFormatRTF.Checked = True
                        rbMacroFormatHTML.Checked = False
                    Else
                        rbMacroFormatRTF.Checked = False
                        rbMacroFormatHTML.Checked = True
                    End If
                    CheckBoxDLAll.Checked = .MacroActionDownloadAll
                    CheckBoxMacroAEX.Checked = .MacroActionAutoExplore
                    CheckBoxMacroACH.Checked = .MacroActionAutoChase
                    cbMacro1TaskPerServer.Checked = .OneTaskPerServer
                    ' A stored value outside a box's range (0 when the macro was saved without
                    ' it) is shown as the nearest one the box allows, as setting it would throw.
                    nudMacroBuffSize.Value = Math.Min(Math.Max(.BufferSize, nudMacroBuffSize.Minimum), nudMacroBuffSize.Maximum)
                    nudMacroRetries.Value = Math.Min(Math.Max(.NumberOfRetries, nudMacroRetries.Minimum), nudMacroRetries.Maximum)
                    nudMacroThreads.Value = Math.Min(Math.Max(.NumberOfThreads, nudMacroThreads.Minimum), nudMacroThreads.Maximum)
                    TextBoxMacroKeyWord.Text = .MacroKeyWord
                End With
            End If
        End With
        ' This runs even when nothing is selected, so the panel then opens in edit mode with
        ' whatever values were last shown.
        AddMacro = False
        PanelMacro.Visible = True
        PanelMacro.Show()
        PanelMacro.BringToFront()
    End Sub

    Private Sub ButtonMacroCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMacroCancel.Click
        PanelMacro.Visible = False
        PanelMacro.Hide()
    End Sub

    Private Sub ButtonMacroHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMacroHelp.Click
        Dim frmOnePageBrowser As New BrimeVex.OnePageBrowser
        frmOnePageBrowser.PageToView = HomePath & "Help.htm#_macro"
        frmOnePageBrowser.Show()
    End Sub

    ''' <summary>
    ''' Chasing includes exploring, so ticking Auto-Chase ticks Auto-Explore, and unticking
    ''' Auto-Explore unticks Auto-Chase.
    ''' </summary>
    Private Sub CheckBoxMacroACH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMacroACH.CheckedChanged
        ' Only ticking is checked. Unticking, including the untick below, passes straight through.
        If Not CheckBoxMacroACH.Checked Then Exit Sub
        If theVersion = theProduct.Standard Or theVersion = theProduct.Unspecified Then
            MsgBox("Function is not installed on this version")
            CheckBoxMacroACH.Checked = False
            Exit Sub
        End If
        ' Ticking Auto-Explore here fires its handler, which does nothing while that box stays
        ' ticked.
        CheckBoxMacroAEX.Checked = True
    End Sub

    Private Sub CheckBoxMacroAEX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMacroAEX.CheckedChanged
        ' Unticking Auto-Chase re-enters its handler, which returns at once.
        If Not CheckBoxMacroAEX.Checked Then CheckBoxMacroACH.Checked = False
    End Sub
    ''' <summary>
    ''' Moves the mark to the next (forward) or previous &lt;A tag of the source after or before
    ''' Position1; Position2 is the &lt;/A that follows it. Nothing found leaves everything as it is.
    ''' </summary>
    Private Sub MoveToAtag(ByVal forward As Boolean)
        Dim src As String = SourceViewer.Text
        Dim aIndex As Integer
        If forward Then
            ' Searches from one past Position1 so the current tag is skipped. "<A" also matches
            ' any tag whose name starts with A, such as "<AREA".
            If Position1 + 1 >= src.Length Then Exit Sub
            aIndex = src.IndexOf("<A", Position1 + 1, StringComparison.OrdinalIgnoreCase)
        Else
            If Position1 < 1 Then Exit Sub
            ' The start is clamped to the last character, so the backward search still works if
            ' Position1 lies beyond the text. The tag found begins before Position1.
            aIndex = src.LastIndexOf("<A", Math.Min(Position1 - 1, src.Length - 1), StringComparison.OrdinalIgnoreCase)
        End If
        If aIndex < 0 Then Exit Sub
        ' Position2 is where "</A" begins, not the end of the tag. ButtonConfirmSelection_Click's
        ' extra 4 characters rely on this.
        Dim endIndex As Integer = src.IndexOf("</A", aIndex, StringComparison.OrdinalIgnoreCase)
        If endIndex < 0 Then Exit Sub
        MarkPositions(aIndex, endIndex)
        SourceViewer.SelectionStart = Position1
        ' Selects from "<A" up to just before "</A". For example, the second link in "<a
        ' href=x>Go</a><a href=y>Up</a>" gives 16 to 28, 12 characters.
        SourceViewer.SelectionLength = Position2 - Position1
        SourceViewer.ScrollToCaret()
        ' The counters go up only on a successful move, so the recorded moves match what a replay
        ' can repeat.
        If forward Then AtagForwardCount += 1 Else AtagBackwardCount += 1
    End Sub

    ''' <summary>
    ''' Sets Position1/Position2 and their points posX1..posY2 as SearchBody does for a hit.
    ''' </summary>
    Private Sub MarkPositions(ByVal start As Integer, ByVal finish As Integer)
        Position1 = start
        Position2 = finish
        ' GetPositionFromCharIndex gives the character's point in SourceViewer's client
        ' coordinates, which the mark handlers store with the positions.
        Dim indexPoint As Point = SourceViewer.GetPositionFromCharIndex(Position1)
        posX1 = indexPoint.X
        posY1 = indexPoint.Y
        indexPoint = SourceViewer.GetPositionFromCharIndex(Position2)
        posX2 = indexPoint.X
        posY2 = indexPoint.Y
    End Sub

    Private Sub ButtonNextAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextAS.Click, BtnToNextA.Click
        ' Moves to the next link tag after the current mark. ButtonPrevAS_Click below does the
        ' same backward.
        MoveToAtag(True)
    End Sub

    Private Sub ButtonPrevAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrevAS.Click, BtnToPrevA.Click
        MoveToAtag(False)
    End Sub

End Class
