' Builds the folder and file path where an item is saved for one of three automatic actions,
' driven by per-action settings on a Site. Callers set the text properties on an instance, then
' read the default FilePath property with an action and a site. FilePath asks PathBuilder for a
' folder under the site's TopFolder and creates it if missing. It then asks FileNamer for a name,
' appends the extension and adds a counter when that file already exists. Both builders receive
' the backing fields rather than the property getters, so the getters' placeholder texts never
' reach a path, and FileNamer writes the shared extension field that later calls on the same
' instance see.
Imports System.IO
Imports System.Collections.Generic
Public Class PathSolver
    ''' <summary>
    ''' Selects which group of site settings PathBuilder and FileNamer read: the clip, download or
    ''' explorer subfolder and naming options.
    ''' </summary>
    Public Enum Auto_Action
        AutoClip
        AutoDownload
        AutoExplorer
    End Enum

    Dim _autoAction As Integer
    Dim _site As Site = Nothing
    ''' <summary>
    ''' Backing field for Link_Label; FilePath and FileDir pass it directly, so it stays Nothing
    ''' until the setter runs.
    ''' </summary>
    Dim llb As String = Nothing
    Dim kwd As String = Nothing
    ''' <summary>
    ''' Name source for download and explorer actions, where FileNamer splits it into stem and
    ''' extension; clips use art instead.
    ''' </summary>
    Dim ofn As String = Nothing
    Dim art As String = Nothing
    ''' <summary>
    ''' Appended after the name by FilePath; set through Extension, or overwritten by FileNamer for
    ''' downloads and explorer saves, and kept between calls on one instance.
    ''' </summary>
    Dim ext As String = Nothing
    ''' <summary>
    ''' Read only by the Link_Label setter, which stores it in place of link-like values.
    ''' </summary>
    Public WebPageTitle As String

    Public Property Link_Label() As String
        Get
            If llb Is Nothing Then
                Return "LinkLabel"
            Else
                Return llb
            End If
        End Get
        Set(ByVal Value As String)
            ' And binds tighter than Or, so WebPageTitle replaces the value when it starts with
            ' either exact http prefix, or when it starts with NEXT or Next and is under 8
            ' characters, e.g. "Next >>" (7) but not "Next page" (9). A Nothing value throws.
            If Value.StartsWith("http://") Or Value.StartsWith("HTTP://") Or _
            (Value.StartsWith("NEXT") Or Value.StartsWith("Next")) And Value.Length < 8 Then
                Debug.WriteLine("WebPage received at PathSolver: " & WebPageTitle)
                ' WebPageTitle must be set before this setter runs; if it is Nothing, the getter
                ' falls back to "LinkLabel".
                llb = WebPageTitle
            Else
                llb = Value
            End If
        End Set
    End Property

    Public Property Key_Word() As String
        Get
            ' For strings, = Nothing is also true for an empty string, so both "" and Nothing give
            ' the placeholder, while the other getters use Is Nothing and return "" as is.
            If kwd = Nothing Then
                Return "KeyWord"
            Else
                Return kwd
            End If
        End Get
        Set(ByVal Value As String)
            kwd = Value
        End Set
    End Property

    Public Property OriginalFileName() As String
        Get
            If ofn Is Nothing Then
                Return "OriginalFileName"
            Else
                Return ofn
            End If
        End Get
        Set(ByVal Value As String)
            ofn = Value
        End Set
    End Property

    Public Property ArticleTitle() As String
        Get
            If art Is Nothing Then
                Return "ArticleTitle"
            Else
                Return art
            End If
        End Get
        Set(ByVal Value As String)
            art = Value
        End Set
    End Property

    Public Property Extension() As String
        Get
            ' No placeholder here: Nothing makes FilePath append no extension at all.
            Return ext
        End Get
        Set(ByVal Value As String)
            ext = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property, so an instance can be read as solver(action, site); each read may
    ''' create a directory on disk.
    ''' </summary>
    Default Public ReadOnly Property FilePath(ByVal autoAction As Auto_Action, ByVal st As Site) As String
        Get
            Dim dir As String = PathBuilder(autoAction, st, llb, kwd)
            Dim nm As String
            Dim fnm As String

            If Not Directory.Exists(dir) Then
                Try
                    Directory.CreateDirectory(dir)
                Catch ex As Exception
                    ' A failed create only shows a message box; the path is still built and
                    ' returned.
                    MsgBox(ex.Message & "while creating: " & dir)
                End Try
            End If
            ' FileNamer must run before ext is read: for downloads and explorer saves it
            ' overwrites ext from the original name, while clips keep ext from Extension or from
            ' an earlier call on this instance.
            If autoAction = Auto_Action.AutoClip Then
                nm = FileNamer(autoAction, st, art, llb, kwd)
            Else
                nm = FileNamer(autoAction, st, ofn, llb, kwd)
            End If

            If ext Is Nothing Then
                fnm = dir & nm
            Else
                fnm = dir & nm & ext
            End If

            ' Adds a counter before the extension until the name is free, e.g. if a.txt and
            ' a(1).txt exist the result is a(2).txt. The file is not created, so two reads before
            ' any write return the same name.
            If File.Exists(fnm) Then
                Dim n As String = Path.GetFileNameWithoutExtension(fnm)
                Dim f As String = fnm
                Dim m As Integer = 1
                fnm = dir & n & "(" & m & ")" & Path.GetExtension(f)
                Do Until Not File.Exists(fnm)
                    m = m + 1
                    ' Taking the stem from the first candidate f each pass keeps suffixes from
                    ' piling up: the third try is a(3).txt, not a(1)(2)(3).txt.
                    n = Path.GetFileNameWithoutExtension(f)
                    fnm = dir & n & "(" & m & ")" & Path.GetExtension(f)
                Loop
            End If

            Return fnm
        End Get
    End Property

    ''' <summary>
    ''' Same folder FilePath uses, but it neither creates the directory nor chooses a file name.
    ''' </summary>
    Public ReadOnly Property FileDir(ByVal autoAction As Auto_Action, ByVal st As Site) As String
        Get
            Return PathBuilder(autoAction, st, llb, kwd)
        End Get
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Concatenates up to three folder levels chosen by the action's settings, strips characters,
    ''' drops dot segments and prefixes TopFolder. Example on Windows with TopFolder C:\Clips, level
    ''' 1 KeyWord with kwd cats and level 2 SiteID with ID 42: sb becomes cats\42\ and the result
    ''' C:\Clips\cats\42\.
    ''' </summary>
    Private Function PathBuilder(ByVal action As Auto_Action, ByVal st As Site, _
    ByVal llb As String, Optional ByVal kwd As String = "KeyWord") As String
        Dim sb As String = Nothing
        Dim SubFolder1 As SiteProperty.SubFolder
        Dim SubFolder2 As SiteProperty.SubFolder
        Dim SubFolder3 As SiteProperty.SubFolder

        ' A None level adds nothing; the result still ends with a separator whenever any level
        ' added text.
        Select Case action
            Case Auto_Action.AutoClip
                SubFolder1 = st.AutoClip1stSubFolder
                SubFolder2 = st.AutoClip2ndSubFolder
                SubFolder3 = st.AutoClip3rdSubFolder
            Case Auto_Action.AutoDownload
                SubFolder1 = st.AutoDL1stSubFolder
                SubFolder2 = st.AutoDL2ndSubFolder
                SubFolder3 = st.AutoDL3rdSubFolder
            Case Auto_Action.AutoExplorer
                SubFolder1 = st.AutoEX1stSubFolder
                SubFolder2 = st.AutoEX2ndSubFolder
                SubFolder3 = st.AutoEX3rdSubFolder
        End Select

        ' At levels 2 and 3 CategoryTree drops the leading separator of FullPath, which the first
        ' level keeps for the join with TopFolder below. KeyWord variants join kwd to the next
        ' value with no separator.
        Select Case SubFolder1
            Case SiteProperty.SubFolder.CategoryTree
                sb = sb & st.FullPath & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.Category
                sb = sb & st.Parent & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.KeyWord_Category
                sb = sb & kwd & st.Parent & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.SiteID
                sb = sb & st.ID & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.KeyWord_SiteID
                sb = sb & kwd & st.ID & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.LinkLabel
                ' Link_Label must be set before a LinkLabel level is used, because Trim on a
                ' Nothing llb throws; Trim removes carriage returns only at the ends.
                sb = sb & llb.Trim(ChrW(13)) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord_LinkLabel
                sb = sb & kwd & llb.Trim(ChrW(13)) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord
                ' A Nothing kwd concatenates as an empty string, leaving just the separator for
                ' this level.
                sb = sb & kwd & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.DateDate
                sb = sb & Getdate(st) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord_Date
                sb = sb & kwd & Getdate(st) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.None

        End Select

        Select Case SubFolder2
            Case SiteProperty.SubFolder.CategoryTree
                sb = sb & st.FullPath.TrimStart(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.Category
                sb = sb & st.Parent & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.KeyWord_Category
                sb = sb & kwd & st.Parent & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.SiteID
                sb = sb & st.ID & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.KeyWord_SiteID
                sb = sb & kwd & st.ID & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.LinkLabel
                sb = sb & llb.Trim(ChrW(13)) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord_LinkLabel
                sb = sb & kwd & llb.Trim(ChrW(13)) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord
                sb = sb & kwd & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.DateDate
                sb = sb & Getdate(st) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord_Date
                sb = sb & kwd & Getdate(st) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.None

        End Select

        Select Case SubFolder3
            Case SiteProperty.SubFolder.CategoryTree
                sb = sb & st.FullPath.TrimStart(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.Category
                sb = sb & st.Parent & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.KeyWord_Category
                sb = sb & kwd & st.Parent & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.SiteID
                sb = sb & st.ID & Path.DirectorySeparatorChar

            Case SiteProperty.SubFolder.KeyWord_SiteID
                sb = sb & kwd & st.ID & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.LinkLabel
                sb = sb & llb.Trim(ChrW(13)) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord_LinkLabel
                sb = sb & kwd & llb.Trim(ChrW(13)) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord
                sb = sb & kwd & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.DateDate
                sb = sb & Getdate(st) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.KeyWord_Date
                sb = sb & kwd & Getdate(st) & Path.DirectorySeparatorChar
            Case SiteProperty.SubFolder.None
        End Select

        ' Also true for an empty string, so with all three levels None the folder is Temp directly
        ' under TopFolder.
        If sb = Nothing Then
            sb = "Temp" & Path.DirectorySeparatorChar
        End If

        ' Extends the platform's invalid path characters with nine more. The one at j+5 is chosen
        ' by comparing with the directory separator, and none of the added codes equals it, so
        ' separators survive the stripping below.
        Dim c() As Char, j, i As Integer
        c = Path.InvalidPathChars
        j = c.Length
        ReDim Preserve c(j + 8)
        c(j) = ChrW(38)
        c(j + 1) = ChrW(58)
        c(j + 2) = ChrW(42)
        c(j + 3) = ChrW(13)
        c(j + 4) = ChrW(10)
        c(j + 5) = If(Path.DirectorySeparatorChar = ChrW(47), ChrW(92), ChrW(47))
        c(j + 6) = ChrW(63)
        c(j + 7) = ChrW(126)
        c(j + 8) = ChrW(33)
        ' Always true here because of the Temp fallback above.
        If Not sb Is Nothing Then
            For i = 0 To c.Length - 1
                sb = sb.Replace(c(i), "")
            Next
            ' Runs after stripping, so a segment that becomes only dots once characters are
            ' removed is also dropped.
            sb = RemoveDotSegments(sb)
        End If

        ' Joins TopFolder with exactly one separator: one is added when missing and not doubled
        ' when sb already starts with one, as a CategoryTree first level can.
        If sb Is Nothing OrElse Not sb.StartsWith(Path.DirectorySeparatorChar) Then
            sb = st.TopFolder & Path.DirectorySeparatorChar & sb
        Else
            sb = st.TopFolder & sb
        End If

        Return sb

    End Function

    ''' <summary>
    ''' Splits on the directory separator and rejoins without dot-only segments, e.g. x\..\y\
    ''' becomes x\y\, so no joined segment can act as a . or .. reference.
    ''' </summary>
    Private Function RemoveDotSegments(ByVal p As String) As String
        Dim kept As New List(Of String)
        For Each part As String In p.Split(Path.DirectorySeparatorChar)
            ' A part is dropped only if it holds at least one dot and nothing but dots and spaces;
            ' empty parts are kept, which preserves the trailing separator.
            If Not (part.IndexOf("."c) >= 0 AndAlso part.Trim("."c, " "c).Length = 0) Then
                kept.Add(part)
            End If
        Next
        Return String.Join(Path.DirectorySeparatorChar.ToString(), kept.ToArray())
    End Function

    ''' <summary>
    ''' Formats the current local time by the site's DateFormat; a value matching no case falls
    ''' through and returns Nothing, which concatenates as an empty string.
    ''' </summary>
    Private Function Getdate(ByVal st As Site) As String
        Select Case st.DateFormat
            Case SiteProperty.DatePattern.ggyy_MMMMdd
                ' gg gives the era name and MMMM the full month name, both taken from the current
                ' culture.
                Return String.Format("{0:ggyy-MMMMdd}", Now)
            Case SiteProperty.DatePattern.yy_MM_dd
                Return String.Format("{0:yy-MM-dd}", Now)
            Case SiteProperty.DatePattern.yyMMdd
                Return String.Format("{0:yyMMdd}", Now)
            Case SiteProperty.DatePattern.yyyy_MM_dd
                Return String.Format("{0:yyyy-MM-dd}", Now)
            Case SiteProperty.DatePattern.yyyyMMdd
                Return String.Format("{0:yyyyMMdd}", Now)
            Case SiteProperty.DatePattern.yyyyMMMdd
                Return String.Format("{0:yyyyMMMdd}", Now)
        End Select
    End Function

    ''' <summary>
    ''' Builds the file name without extension from the action's naming setting, then removes
    ''' characters that are invalid in names. For downloads and explorer saves it also sets the
    ''' shared ext field as a side effect.
    ''' </summary>
    Private Function FileNamer(ByVal action As Auto_Action, ByVal st As Site, _
    Optional ByVal ofn_art As String = "FileName", Optional ByVal llb As String = "Link_label", _
    Optional ByVal kwd As String = "KeyWord") As String
        Dim FileNaming As SiteProperty.FIleNaming
        Dim fnm As String
        Select Case action
            Case Auto_Action.AutoClip
                FileNaming = st.FileNamingClip
            Case Auto_Action.AutoDownload
                FileNaming = st.FileNamingADL
                ' GetExtension keeps the dot, e.g. pic.jpg gives ext .jpg and stem pic; a name
                ' without an extension sets ext to an empty string.
                ext = Path.GetExtension(ofn_art)
                ofn_art = Path.GetFileNameWithoutExtension(ofn_art)
            Case Auto_Action.AutoExplorer
                FileNaming = st.FileNamingAEX
                ext = Path.GetExtension(ofn_art)
                ofn_art = Path.GetFileNameWithoutExtension(ofn_art)
        End Select

        Select Case FileNaming
            Case SiteProperty.FIleNaming.Category_SiteID
                ' Substring drops the first character of Parent, so Parent must hold at least one
                ' character or this throws; the same holds for every Category case.
                fnm = st.Parent.Substring(1, st.Parent.Length - 1) & "_" & st.ID
            Case SiteProperty.FIleNaming.Category_SiteID_Date
                fnm = st.Parent.Substring(1, st.Parent.Length - 1) & "_" & st.ID & _
                "_" & Getdate(st)
            Case SiteProperty.FIleNaming.Category_SiteID_LinkLabel
                fnm = st.Parent.Substring(1, st.Parent.Length - 1) & "_" & st.ID _
                & "_" & llb
            Case SiteProperty.FIleNaming.Category_SiteID_LinkLabel_Date
                fnm = st.Parent.Substring(1, st.Parent.Length - 1) & "_" & st.ID & _
                "_" & llb & "_" & Getdate(st)
            Case SiteProperty.FIleNaming.LinkLabel
                ' A Nothing llb yields Nothing here, which the fallback below turns into FileName.
                fnm = llb
            Case SiteProperty.FIleNaming.LinkLabel_Date
                fnm = llb & "_" & Getdate(st)
            Case SiteProperty.FIleNaming.OriginalName
                fnm = ofn_art
            Case SiteProperty.FIleNaming.KeyWord_OriginalName
                fnm = kwd & ofn_art
            Case SiteProperty.FIleNaming.SiteID
                fnm = st.ID
            Case SiteProperty.FIleNaming.SiteID_Date
                fnm = st.ID & "_" & Getdate(st)
            Case SiteProperty.FIleNaming.SiteID_LinlLabel
                fnm = st.ID & "_" & llb
            Case SiteProperty.FIleNaming.SiteID_LinlLabel_Date
                fnm = st.ID & "_" & llb & "_" & Getdate(st)
            Case SiteProperty.FIleNaming.ArticleTitle
                fnm = ofn_art
            Case SiteProperty.FIleNaming.KeyWord_Article
                fnm = kwd & ofn_art
            Case SiteProperty.FIleNaming.Date_OriginalName
                fnm = Getdate(st) & ofn_art
            Case SiteProperty.FIleNaming.KeyWord
                fnm = kwd
            Case SiteProperty.FIleNaming.DateDate
                fnm = Getdate(st)
            Case SiteProperty.FIleNaming.KeyWord_Date
                fnm = kwd & "_" & Getdate(st)
            Case SiteProperty.FIleNaming.Category_SiteID_KeyWord
                fnm = st.Parent.Substring(1, st.Parent.Length - 1) & "_" & st.ID & "_" & kwd
            Case SiteProperty.FIleNaming.Category_SiteID_KeyWord_Date

                fnm = st.Parent.Substring(1, st.Parent.Length - 1) & "_" & st.ID & _
                "_" & kwd & "_" & Getdate(st)
            Case SiteProperty.FIleNaming.SiteID_KeyWord
                ' The KeyWord variants join with no underscore, e.g. ID 42 and kwd cats give
                ' 42cats.
                fnm = st.ID & kwd
            Case SiteProperty.FIleNaming.SiteID_KeyWord_Date
                fnm = st.ID & kwd & Getdate(st)
        End Select
        ' Also catches an empty result and a naming value matching no case.
        If fnm = Nothing Then
            fnm = "FileName"
        End If

        Dim i, j As Integer
        ' Unlike PathBuilder, this list is fixed and does not depend on the platform separator.
        Dim c() As Char = Path.InvalidPathChars
        j = c.Length
        ReDim Preserve c(j + 8)
        c(j) = ChrW(38)
        c(j + 1) = ChrW(58)
        c(j + 2) = ChrW(42)
        c(j + 3) = ChrW(13)
        c(j + 4) = ChrW(10)
        c(j + 5) = ChrW(47)
        c(j + 6) = ChrW(63)
        c(j + 7) = ChrW(92)
        c(j + 8) = ChrW(33)
        For i = 0 To c.Length - 1
            fnm = fnm.Replace(c(i), "")
        Next
        Return fnm
    End Function

End Class
