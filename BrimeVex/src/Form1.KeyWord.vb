' Decides whether the user must confirm the current keyword before a Clip, AEX or ADL action, and
' also handles a few form events. CheckKeyWord reads the form's KeyWord, KeywordChanged and
' DontConfirmKeyword members and the TheSite settings. Only when the requested action's subfolder
' or file-naming settings use the keyword does it open a modal KeywordAlert. The dialog's answers
' are written back into DontConfirmKeyword and KeyWord, which changes what later calls do. Editing
' the site URL text re-enables the Go button.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Enum"
    ''' <summary>
    ''' The values follow the order of declaration, NewURL = 0 through ExecuteMacro = 10. Inserting
    ''' or reordering members shifts every later number for any code that stores or compares them as
    ''' integers.
    ''' </summary>
    Public Enum PageRequest
        NewURL
        TextClip
        TextClipDone
        LinkExplorer
        LinkExpDone
        DocComplete
        WPGcompleteOK
        WPGcompleteCancel
        ThreadTurnedOff
        BrowserRequest
        ExecuteMacro
    End Enum

    ''' <summary>
    ''' Likewise numbered by position, from Unspecified = 0 to SuperVisor = 6, so a new member
    ''' should go at the end if the numbers matter anywhere.
    ''' </summary>
    Public Enum theProduct
        Unspecified
        Trial
        Standard
        Upgrade
        Professional
        Commercial
        SuperVisor
    End Enum
#End Region

#Region "KeyWord"
    ''' <summary>
    ''' The action string is matched exactly and case-sensitively against "Clip", "AEX" and "ADL".
    ''' Any other value runs all the setting checks but never shows the dialog.
    ''' </summary>
    Private Sub CheckKeyWord(ByVal action As String)
        ' The early exits apply only to a real keyword. If KeyWord is empty or equals KEYWORD in
        ' any letter case, the flags are ignored and the checks always run. For example, with
        ' KeyWord "keyword", DontConfirmKeyword True, action "Clip" and FileNamingClip
        ' KeyWord_Date, the dialog still appears.
        If KeyWord <> "" AndAlso KeyWord.ToUpper <> "KEYWORD" Then
            If Me.KeywordChanged Then
                Exit Sub
            End If
            If Me.DontConfirmKeyword Then
                Exit Sub
            End If
        End If

        ' Each flag records whether the settings for that action use the keyword anywhere. The
        ' subfolder tests and the file-naming tests below can each set a flag to True, and nothing
        ' resets it to False after that.
        Dim ClipKeyword, ADLKeyword, AEXKeyword As Boolean
        ClipKeyword = False
        ADLKeyword = False
        AEXKeyword = False
        ' Any of the three subfolder levels that is set to KeyWord or to one of its four KeyWord_
        ' combinations is enough to set the flag. The ADL and AEX blocks that follow repeat the
        ' same five values for their own levels.
        If TheSite.AutoClip1stSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
           TheSite.AutoClip1stSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
           TheSite.AutoClip1stSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
           TheSite.AutoClip1stSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
           TheSite.AutoClip1stSubFolder = SiteProperty.SubFolder.KeyWord_SiteID OrElse _
           TheSite.AutoClip2ndSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
           TheSite.AutoClip2ndSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
           TheSite.AutoClip2ndSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
           TheSite.AutoClip2ndSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
           TheSite.AutoClip2ndSubFolder = SiteProperty.SubFolder.KeyWord_SiteID OrElse _
           TheSite.AutoClip3rdSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
           TheSite.AutoClip3rdSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
           TheSite.AutoClip3rdSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
           TheSite.AutoClip3rdSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
           TheSite.AutoClip3rdSubFolder = SiteProperty.SubFolder.KeyWord_SiteID Then
            ClipKeyword = True
        End If
        If TheSite.AutoDL1stSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
           TheSite.AutoDL1stSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
           TheSite.AutoDL1stSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
           TheSite.AutoDL1stSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
           TheSite.AutoDL1stSubFolder = SiteProperty.SubFolder.KeyWord_SiteID OrElse _
           TheSite.AutoDL2ndSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
           TheSite.AutoDL2ndSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
           TheSite.AutoDL2ndSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
           TheSite.AutoDL2ndSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
           TheSite.AutoDL2ndSubFolder = SiteProperty.SubFolder.KeyWord_SiteID OrElse _
           TheSite.AutoDL3rdSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
           TheSite.AutoDL3rdSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
           TheSite.AutoDL3rdSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
           TheSite.AutoDL3rdSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
           TheSite.AutoDL3rdSubFolder = SiteProperty.SubFolder.KeyWord_SiteID Then
            ADLKeyword = True
        End If
        If TheSite.AutoEX1stSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
            TheSite.AutoEX1stSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
            TheSite.AutoEX1stSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
            TheSite.AutoEX1stSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
            TheSite.AutoEX1stSubFolder = SiteProperty.SubFolder.KeyWord_SiteID OrElse _
            TheSite.AutoEX2ndSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
            TheSite.AutoEX2ndSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
            TheSite.AutoEX2ndSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
            TheSite.AutoEX2ndSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
            TheSite.AutoEX2ndSubFolder = SiteProperty.SubFolder.KeyWord_SiteID OrElse _
            TheSite.AutoEX3rdSubFolder = SiteProperty.SubFolder.KeyWord OrElse _
            TheSite.AutoEX3rdSubFolder = SiteProperty.SubFolder.KeyWord_Category OrElse _
            TheSite.AutoEX3rdSubFolder = SiteProperty.SubFolder.KeyWord_Date OrElse _
            TheSite.AutoEX3rdSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel OrElse _
            TheSite.AutoEX3rdSubFolder = SiteProperty.SubFolder.KeyWord_SiteID Then
            AEXKeyword = True
        End If

        ' The file-naming tests use eight FIleNaming values that include KeyWord. A site whose
        ' subfolders never use the keyword can still need confirmation because of its file naming
        ' alone.
        If TheSite.FileNamingADL = SiteProperty.FIleNaming.Category_SiteID_KeyWord OrElse _
           TheSite.FileNamingADL = SiteProperty.FIleNaming.Category_SiteID_KeyWord_Date OrElse _
           TheSite.FileNamingADL = SiteProperty.FIleNaming.KeyWord OrElse _
           TheSite.FileNamingADL = SiteProperty.FIleNaming.KeyWord_Article OrElse _
           TheSite.FileNamingADL = SiteProperty.FIleNaming.KeyWord_Date OrElse _
           TheSite.FileNamingADL = SiteProperty.FIleNaming.KeyWord_OriginalName OrElse _
           TheSite.FileNamingADL = SiteProperty.FIleNaming.SiteID_KeyWord OrElse _
           TheSite.FileNamingADL = SiteProperty.FIleNaming.SiteID_KeyWord_Date Then
            ADLKeyword = True
        End If
        If TheSite.FileNamingAEX = SiteProperty.FIleNaming.Category_SiteID_KeyWord OrElse _
           TheSite.FileNamingAEX = SiteProperty.FIleNaming.Category_SiteID_KeyWord_Date OrElse _
           TheSite.FileNamingAEX = SiteProperty.FIleNaming.KeyWord OrElse _
           TheSite.FileNamingAEX = SiteProperty.FIleNaming.KeyWord_Article OrElse _
           TheSite.FileNamingAEX = SiteProperty.FIleNaming.KeyWord_Date OrElse _
           TheSite.FileNamingAEX = SiteProperty.FIleNaming.KeyWord_OriginalName OrElse _
           TheSite.FileNamingAEX = SiteProperty.FIleNaming.SiteID_KeyWord OrElse _
           TheSite.FileNamingAEX = SiteProperty.FIleNaming.SiteID_KeyWord_Date Then
            AEXKeyword = True
        End If
        If TheSite.FileNamingClip = SiteProperty.FIleNaming.Category_SiteID_KeyWord OrElse _
           TheSite.FileNamingClip = SiteProperty.FIleNaming.Category_SiteID_KeyWord_Date OrElse _
           TheSite.FileNamingClip = SiteProperty.FIleNaming.KeyWord OrElse _
           TheSite.FileNamingClip = SiteProperty.FIleNaming.KeyWord_Article OrElse _
           TheSite.FileNamingClip = SiteProperty.FIleNaming.KeyWord_Date OrElse _
           TheSite.FileNamingClip = SiteProperty.FIleNaming.KeyWord_OriginalName OrElse _
           TheSite.FileNamingClip = SiteProperty.FIleNaming.SiteID_KeyWord OrElse _
           TheSite.FileNamingClip = SiteProperty.FIleNaming.SiteID_KeyWord_Date Then
            ClipKeyword = True
        End If

        ' The plain And is harmless here because both sides are simple comparisons with no side
        ' effects. Each action looks only at its own flag, so, for example, "AEX" never reacts to
        ' clip settings.
        If (action = "Clip" And ClipKeyword) OrElse _
           (action = "AEX" And AEXKeyword) OrElse _
           (action = "ADL" And ADLKeyword) Then

            ' ShowDialog blocks until the alert closes. The form passes itself and the current
            ' keyword in, so the dialog can show the value it is confirming.
            Dim alertForm As New KeywordAlert
            alertForm.bossForm = Me
            alertForm.CurrentKeyword = KeyWord
            alertForm.ShowDialog()
            ' Both answers are copied back whatever way the dialog was closed, because its
            ' DialogResult is not checked. If the user ticks the option not to ask again and keeps
            ' a real keyword, later calls take the early exit.
            DontConfirmKeyword = alertForm.DontAsk
            KeyWord = alertForm.ConfirmedKeyword
        End If
    End Sub
#End Region

    Private Sub Form1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Validated
        Try
        Catch ex As Exception
            MsgBox(ex.Message & " - while validated")
        End Try
    End Sub

    Private Sub Form1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        Try

        Catch ex As Exception
            MsgBox(ex.Message & " - while validating")
        End Try
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

        Catch ex As Exception
            MsgBox(ex.Message & " - while Paint")
        End Try
    End Sub
    Private Sub TextBoxSiteURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSiteURL.TextChanged
        ' Any edit to the URL box, including clearing it, turns the Go button back on. This
        ' handler never disables it.
        Me.ButtonGO.Enabled = True
    End Sub

    Private Sub TextBoxStartString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxStartString.TextChanged

    End Sub
End Class
