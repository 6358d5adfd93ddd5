' Runs a batch of clip, explore and file-download jobs on background threads and shows each job as
' a row of ListViewDLMonitor. Load builds the rows from three sets of parallel lists (ACL for
' clips, AEX for explorations, ADL for downloads), in that order. Button1, or a macro run, then
' starts the first threads and Timer1. On every tick PolldlStatus copies each dlThread's state
' into its row and turns files and next-page links found by finished tasks into new rows; it also
' frees dead threads and starts more through StartDLthread. The rows act as the shared job table,
' and the CurrentTasks lock guards the thread and server-contention tables against the dlCompleted
' handler.
Imports System.IO
Imports System.ComponentModel
Public Class AutoDownloader

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Module level declarations "

    ''' <summary>
    ''' Owner window; it must be set before Load, which reads its product, demo flag, window bounds,
    ''' KeyWord and site lookup.
    ''' </summary>
    Public mainForm As Form1
    Public Version As Form1.theProduct
    ''' <summary>
    ''' Settings kept under the given key path and this form's name; read in Load and written by
    ''' ButtonExit.
    ''' </summary>
    Dim ParamSettings As ParamSettingStore
    ''' <summary>
    ''' Cap on how many tasks StartDLthread may start in this session, set in Load from the product.
    ''' </summary>
    Private maxTasks As Integer
    ''' <summary>
    ''' Buffer size passed to every new dlThread; a macro caller sets it before Load, and afterwards
    ''' the spinners keep it in step.
    ''' </summary>
    Public BufferSize As Integer
    ''' <summary>
    ''' Also the limit on column 18: a row whose retry count reaches it is treated as done by the
    ''' poll and by dlCompleted.
    ''' </summary>
    Public RetryCount As Integer
    ''' <summary>
    ''' Upper bound on threads running at once; taken from NumericUpDown3 only during Load.
    ''' </summary>
    Public NumThreads As Integer
    ''' <summary>
    ''' When set, CheckBox1 makes TaskToBeQueued allow one task per URL directory at a time.
    ''' </summary>
    Public OneTaskPSV As Boolean
    ''' <summary>
    ''' True for a macro run: Load then keeps the caller's settings and starts downloading at once.
    ''' </summary>
    Public Execmacro As Boolean
    ''' <summary>
    ''' The AEX lists are parallel: entry i of each describes one page to explore. The index i is
    ''' kept in column 10 of its row, so found files and chased links can reach the same label, site
    ''' and title again.
    ''' </summary>
    Public AEXlinks As New ArrayList()
    Public AEXlabels As New ArrayList()
    Public AEXcategories As New ArrayList()
    Public AEXsiteIDs As New ArrayList()
    Public AEXfullPaths As New ArrayList()
    Public AEXAutoChase As New ArrayList 'chase the page-source and go for the next link
    'MACRO *******************
    Public AEXSiteTitle As New ArrayList()
    ''' <summary>
    ''' The ACL lists are parallel, one entry per page to clip; they fill the first rows, so an
    ''' entry's index equals its row number.
    ''' </summary>
    Public ACLlinks As New ArrayList()
    Public ACLlabels As New ArrayList()
    Public ACLcategories As New ArrayList()
    Public ACLsiteIDs As New ArrayList()
    Public ACLfullPaths As New ArrayList()
    Public ACLSiteTitle As New ArrayList()
    ''' <summary>
    ''' The ADL lists are parallel, one entry per file to download directly.
    ''' </summary>
    Public ADLlinks As New ArrayList()
    Public ADLlabels As New ArrayList()
    Public ADLcategories As New ArrayList()
    Public ADLsiteIDs As New ArrayList()
    Public ADLfullPaths As New ArrayList()
    Public ADLSiteTitle As New ArrayList()
    ''' <summary>
    ''' Chooses the .rtf extension and the ClipRTF task type for clip rows; otherwise .htm and
    ''' ClipHTM.
    ''' </summary>
    Public ClipAsRTF As Boolean
    Dim sh As New SiteHandler
    Dim nt As New NextThread(0)
    ''' <summary>
    ''' dlThread objects indexed by task number (column 17). The array grows with each fill, each
    ''' expanded row and each retry, so a newly started task has a slot.
    ''' </summary>
    Dim dl(10) As dlThread
    Dim tn(10) As Integer
    Dim dl_t As Threading.Thread
    ''' <summary>
    ''' Index of the next ListView row a fill method will create.
    ''' </summary>
    Dim LVNextFill As Integer = 0
    Dim LVNextPick As String = "0"
    ''' <summary>
    ''' URLs already handed to a task; NewURL relies on key uniqueness to spot duplicates.
    ''' </summary>
    Dim URLvisited As New Hashtable
    ''' <summary>
    ''' Maps a ListView row number to the thread running that row; guarded by SyncLock on itself.
    ''' </summary>
    Dim CurrentTasks As New Hashtable
    Dim URLtoDownload As New Queue
    Dim URLtoChase As New Queue
    Dim URLtoExplore As New Queue
    Dim ps As New PathSolver
    ''' <summary>
    ''' Set by each poll; it stays True only when every row has a task whose DlDone is True.
    ''' </summary>
    Private allDone As Boolean = False
    ''' <summary>
    ''' Start of the run, taken when Button1 is pressed; the overall rate divides by the time since
    ''' then.
    ''' </summary>
    Dim InitialTime As Date
    Private TotalToDownload As Integer = 0
    Private TotalDownloaded As Integer = 0
    ''' <summary>
    ''' Recomputed on each tick as the sum of BytesDLD over the rows that have a task.
    ''' </summary>
    Private TotalBytesDLD As Integer = 0
    ''' <summary>
    ''' Counts ticks with nothing waiting, nothing to retry and no live thread; once it passes 100
    ''' the run ends.
    ''' </summary>
    Private PollCount As Integer
    ''' <summary>
    ''' Set by FindNextNewTask and FindRetryTask when their scan finds no candidate row.
    ''' </summary>
    Private NoNewTask As Boolean = False
    Private NoRetryTask As Boolean = False
    ''' <summary>
    ''' Maps a URL directory to its ListView row while one-task-per-directory is on. An entry blocks
    ''' other rows in that directory until dlCompleted or the poll removes it.
    ''' </summary>
    Private ServerContention As New System.Collections.Hashtable
    Private SessionTasks As New System.Collections.Hashtable 'time file pathes that are being downloaded at present
#End Region

    ''' <summary>
    ''' Reads the stored settings, sets the task cap, centres the form and applies macro or stored
    ''' settings. It then builds all rows and, for a macro run, starts at once.
    ''' </summary>
    Private Sub AutoDownloader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ParamSettings = New ParamSettingStore("Software\BrimeVex-InternetClipper\", Me.Name)
        ParamSettings.RetrieveParameters()

        ' With aDemo True, or a version that matches none of the cases below, the cap stays at
        ' 9999.
        maxTasks = 9999 ' should be much larger than any possible
        If mainForm.aDemo <> True Then
            If mainForm.theVersion = Form1.theProduct.Unspecified Then
                maxTasks = 64
            End If

            If mainForm.theVersion = Form1.theProduct.Standard Then
                maxTasks = 256
            End If

            If mainForm.theVersion = Form1.theProduct.Professional Then
                maxTasks = 4096
            End If

            If mainForm.theVersion = Form1.theProduct.Upgrade Then
                maxTasks = 4096
            End If
        End If

        ' Centres this form over mainForm.
        Me.Top = mainForm.Top + (mainForm.Height / 2) - (Me.Height / 2)
        Me.Left = mainForm.Left + (mainForm.Width / 2) - (Me.Width / 2)
        ' The values given for a macro run, kept before ValueChanged below overwrites the fields.
        Dim macroBufferSize As Integer = BufferSize, macroRetryCount As Integer = RetryCount
        'set download parameters
        NumericUpDown1.Value = ParamSettings.BufferSize
        NumericUpDown2.Value = ParamSettings.RetryCount
        NumericUpDown3.Value = ParamSettings.NumThreads
        CheckBox1.Checked = ParamSettings.OneTaskPSV
        ' The ValueChanged handlers of NumericUpDown1 and 2 reread both spinners into BufferSize
        ' and RetryCount, so the macro values are restored from the locals. NumThreads and
        ' OneTaskPSV have no such handler and can be read back directly.
        If Execmacro = True Then
            NumericUpDown1.Value = macroBufferSize
            NumericUpDown2.Value = macroRetryCount
            NumericUpDown3.Value = NumThreads
            CheckBox1.Checked = OneTaskPSV
        Else
            BufferSize = NumericUpDown1.Value
            RetryCount = NumericUpDown2.Value
        End If

        ' Whichever branch ran, the fields end up equal to the controls.
        BufferSize = NumericUpDown1.Value
        RetryCount = NumericUpDown2.Value
        NumThreads = NumericUpDown3.Value

        StatusBar1.ShowPanels = True
        ' Order matters. FillACLlist resizes dl without Preserve and numbers its rows from 0, so
        ' it must come first; the other two append at LVNextFill.
        FillACLlist()
        FillAEXlist()
        FillADLlist()
        Me.Refresh()
        PollCount = 0
        ' A macro run presses Start itself.
        If Execmacro = True Then
            Button1_Click(Nothing, Nothing)
        End If
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        PolldlStatus()
    End Sub


    ''' <summary>
    ''' Called on every Timer1 tick. It syncs rows with their tasks, expands finished explorations,
    ''' reaps dead threads and updates the totals; then it either ends the run or starts more tasks.
    ''' </summary>
    Private Sub PolldlStatus() 'this updates the LV
        Dim lvu As ListViewUpdater
        Dim rowNo As Integer
        Dim taskNo As Integer
        Dim aTask As Threading.Thread
        Dim numDLing As Integer

        allDone = True 'initialize, check for all elements down the line

        TotalBytesDLD = 0
        lvu = New ListViewUpdater(Me.ListViewDLMonitor)
        ' The For bound is fixed when the loop starts. Rows that ExpandAEXList adds during this
        ' pass are first seen on the next tick, where their -1 task number keeps allDone False.
        For rowNo = 0 To ListViewDLMonitor.Items.Count - 1

            'make sure the active dl objects are Done
            taskNo = CType(Me.ListViewDLMonitor.Items(rowNo).SubItems(17).Text, Integer)
            ' Column 17 holds -1 until StartDLthread gives the row a task.
            If taskNo >= 0 Then
                'retrieve row that this object is working with
                If CType(ListViewDLMonitor.Items(rowNo).SubItems(18).Text, Integer) >= RetryCount Then
                    ' A row that has used up its retries counts as done whatever its status, so
                    ' the run can still finish.
                    dl(taskNo).DlDone = True
                End If
                ' Any task that is not done keeps the run going.
                If dl(taskNo).DlDone = False Then
                    allDone = False
                End If
                With Me.ListViewDLMonitor.Items(rowNo)

                    'expand URLtoExplore
                    If dl(taskNo).DlDone = True Then
                        ' Each NewFiles entry is a list of an AEX index and a found file URL.
                        ' Every entry becomes a FileDownload row whose referer is this row's URL,
                        ' and the whole queue is drained in one tick.
                        If dl(taskNo).NewFiles.Count > 0 Then
                            Debug.WriteLine("Expanding for " & dl(taskNo).LinkLabel)
                            While dl(taskNo).NewFiles.Count > 0
                                Dim ffields As New ArrayList
                                ffields = dl(taskNo).NewFiles.Dequeue
                                ExpandAEXList(False, CType(ffields(0).ToString, Integer), ffields(1).ToString(), .SubItems(4).Text)
                            End While
                            ' New rows were added, so this tick must not report completion.
                            allDone = False
                            Debug.WriteLine("Expanded for " & dl(taskNo).LinkLabel & " new count = " & ListViewDLMonitor.Items.Count)

                        End If

                        ' A ChaseNext task hands over one next-page URL per tick, which becomes a
                        ' new ChaseNext row with the same AEX index.
                        If dl(taskNo).DldType = dlThread.DlType.ChaseNext Then
                            If dl(taskNo).URLtoChase.Count > 0 Then
                                'dequeue the URL and recreate on the fly as a link
                                Dim nextURL As String = CType(dl(taskNo).URLtoChase.Dequeue, String)
                                ExpandAEXList(True, CType(dl(taskNo).AEXref, Integer), nextURL, .SubItems(4).Text)
                                allDone = False
                            End If
                        End If
                    End If

                    'process status
                    TotalBytesDLD += dl(taskNo).BytesDLD
                    ' Each status rewrites the row only when the shown text differs. Steady rows
                    ' cause no redraw, and TotalDownloaded counts a row once, when it turns
                    ' Completed.
                    Select Case dl(taskNo).DLDstatus
                        Case dlThread.DLstatus.Completed
                            If .SubItems(3).Text <> "Completed" Then
                                lvu.UpdateRow(rowNo, 3, "Completed", ImageIndex.Complete, Color.LightBlue)
                                TotalDownloaded += 1
                            End If
                        Case dlThread.DLstatus.Connected
                            If .SubItems(3).Text <> "Connected" Then
                                lvu.UpdateRow(rowNo, 3, "Connected", ImageIndex.Active, Color.LightGreen)
                            End If
                        Case dlThread.DLstatus.Connecting
                            If .SubItems(3).Text <> "Connecting" Then
                                lvu.UpdateRow(rowNo, 3, "Connecting", ImageIndex.Active, Color.LightGreen)
                            End If

                        Case dlThread.DLstatus.Downloading
                            If .SubItems(3).Text <> "Downloading" Then
                                lvu.UpdateRow(rowNo, 3, "Downloading", ImageIndex.Active, Color.LimeGreen)
                            End If
                        Case dlThread.DLstatus.DownloadingFiles
                            If .SubItems(3).Text <> "Downloading Files" Then
                                lvu.UpdateRow(rowNo, 3, "Downloading Files", ImageIndex.Active, Color.LimeGreen)
                            End If
                        Case dlThread.DLstatus.Failed
                            If .SubItems(3).Text <> "Failed" Then
                                lvu.UpdateRow(rowNo, 3, "Failed", ImageIndex.Failed, Color.Red)
                            End If
                        Case dlThread.DLstatus.InvalidFormat
                            If .SubItems(3).Text <> "InvalidFormat" Then
                                lvu.UpdateRow(rowNo, 3, "InvalidFormat", ImageIndex.Failed, Color.Red)
                            End If

                        Case dlThread.DLstatus.PictureTooSmall
                            If .SubItems(3).Text <> "PictureTooSmall" Then
                                lvu.UpdateRow(rowNo, 3, "PictureTooSmall", ImageIndex.Failed, Color.LightGray)
                            End If
                        Case dlThread.DLstatus.SiteNotResponding
                            If .SubItems(3).Text <> "SiteNotResponding" Then
                                lvu.UpdateRow(rowNo, 3, "SiteNotResponding", ImageIndex.Failed, Color.Red)
                            End If
                        Case dlThread.DLstatus.Retry
                            If .SubItems(3).Text <> "In Retry" Then
                                lvu.UpdateRow(rowNo, 3, "In Retry", ImageIndex.Active, Color.Yellow)
                            End If
                        Case dlThread.DLstatus.Started
                            If .SubItems(3).Text <> "Started" Then
                                lvu.UpdateRow(rowNo, 3, "Started", ImageIndex.Active, Color.PaleGreen)
                            End If
                        Case dlThread.DLstatus.TextClipped
                            If .SubItems(3).Text <> "Text Clipped" Then
                                lvu.UpdateRow(rowNo, 3, "Text Clipped", ImageIndex.Active, Color.LightBlue)
                            End If
                        Case dlThread.DLstatus.DuplicateURL
                            If .SubItems(3).Text <> "DuplicateURL" Then
                                lvu.UpdateRow(rowNo, 3, "DuplicateURL", ImageIndex.Failed, Color.LightGray)
                            End If
                    End Select

                    'results 6 through 9
                    If .SubItems(6).Text <> CType(dl(taskNo).FileSize, String) Then
                        lvu.UpdateRow(rowNo, 6, dl(taskNo).FileSize)
                    End If
                    If .SubItems(7).Text <> CType(dl(taskNo).BytesDLD, String) Then
                        lvu.UpdateRow(rowNo, 7, dl(taskNo).BytesDLD)
                    End If
                    Dim tempSpeed As String
                    ' DownloadSpeed is divided by 1000 and multiplied by 8; a value of 125000
                    ' shows as 1000.00.
                    tempSpeed = String.Format("{0:f}", dl(taskNo).DownloadSpeed / 1000 * 8)
                    If .SubItems(8).Text <> tempSpeed Then
                        lvu.UpdateRow(rowNo, 8, tempSpeed)
                    End If
                    Dim tempPct As String
                    tempPct = String.Format("{0:P}", dl(taskNo).BytesDLD / dl(taskNo).FileSize)
                    ' Rows that start with n/a in column 9 (clip and explore rows) never show a
                    ' percentage.
                    If (.SubItems(9).Text <> "n/a") And (.SubItems(9).Text <> tempPct) Then
                        lvu.UpdateRow(rowNo, 9, tempPct)
                    End If
                    If .SubItems(15).Text <> CType(dl(taskNo).PictureWidth, String) Then
                        lvu.UpdateRow(rowNo, 15, dl(taskNo).PictureWidth)
                    End If
                    If .SubItems(16).Text <> CType(dl(taskNo).PictureHeight, String) Then
                        lvu.UpdateRow(rowNo, 16, dl(taskNo).PictureHeight)
                    End If
                End With 'listview item
            Else
                allDone = False
            End If
        Next 'row In LVdlMonitor

        'now samples the next task
        '********loop thru the CurrentTasks hash to update the LV again******
        Dim ctentry As DictionaryEntry
        numDLing = 0
        ' dlCompleted removes entries from the download threads under the same lock.
        SyncLock (CurrentTasks)
            ' Enumerates a clone, because removing from a Hashtable while enumerating it would
            ' throw.
            For Each ctentry In CurrentTasks.Clone
                aTask = ctentry.Value
                If aTask.IsAlive Then
                    numDLing += 1
                Else
                    Dim removerow As Integer
                    removerow = ctentry.Key
                    Try
                        CurrentTasks.Remove(ctentry.Key)
                    Catch ex As Exception
                        'its not there
                    End Try
                    'make sure the read-tag is also taken care of
                    If ServerContention.Contains(System.IO.Path.GetDirectoryName(ListViewDLMonitor.Items(removerow).SubItems(4).Text)) Then
                        Try
                            ServerContention.Remove(System.IO.Path.GetDirectoryName(ListViewDLMonitor.Items(removerow).SubItems(4).Text))
                        Catch ex As Exception
                            'do nothing
                        End Try
                    End If
                End If
            Next
        End SyncLock
        'update time, nos
        If StatusBarPanelTasks.Text <> CType(numDLing, String) Then
            StatusBarPanelTasks.Text = CType(numDLing, String)
        End If
        If StatusBarPanelFileNo.Text <> CType(TotalDownloaded, String) Then
            StatusBarPanelFileNo.Text = CType(TotalDownloaded, String)
        End If
        If StatusBarPanelTotalBytes.Text <> String.Format("{0:##,###}", TotalBytesDLD) Then StatusBarPanelTotalBytes.Text = String.Format("{0:##,###}", TotalBytesDLD)
        Dim ts As TimeSpan

        ts = Date.Now.Subtract(InitialTime)
        Dim KBPSd As Double
        ' Overall rate: bytes per second since Button1 was pressed, divided by 1000 and multiplied
        ' by 8. For example, 500000 bytes over 10 s gives 400.00.
        KBPSd = (CType(TotalBytesDLD, Double) / ts.TotalSeconds / 1000) * 8

        Dim KBPS As String
        KBPS = String.Format("{0:f}", KBPSd)

        If StatusBarPanelKBPS.Text <> KBPS & "kbps" Then StatusBarPanelKBPS.Text = KBPS & " kbps"

        ' PollCount only climbs while both scans found nothing and no thread is alive; any
        ' candidate row resets it to 0.
        If (NoNewTask = True) And (NoRetryTask = True) And (numDLing = 0) Then PollCount += 1

        If NoNewTask = False Then PollCount = 0
        If NoRetryTask = False Then PollCount = 0

        'let the timer go thru another pass if necessary
        If PollCount > 100 Then 'allowance for 100 passes
            Timer1.Stop()
            Me.ListViewDLMonitor.Visible = True
            MsgBox("Download completed with possibly some errors.")
            Exit Sub
        End If

        ' Otherwise the tick tries to fill free thread slots.
        If allDone = True Then
            Timer1.Stop()
            Me.ListViewDLMonitor.Visible = True
            MsgBox("Download completed with no errors.")
        Else
            'start a new thread
            'find next entry to be downloaded
            StartDLthread()
        End If
    End Sub

    ''' <summary>
    ''' Builds one clip row per ACL entry starting at row 0, with the save path from ps and the task
    ''' type chosen by ClipAsRTF. The ListView must be empty, and dl is reset to one slot per entry.
    ''' </summary>
    Private Sub FillACLlist()

        If Me.ACLlinks Is Nothing Then Exit Sub
        If ACLlinks.Count < 1 Then Exit Sub

        ReDim dl(ACLlinks.Count - 1)
        ReDim tn(ACLlinks.Count - 1)

        With Me.ListViewDLMonitor
            Dim pfn As String
            Dim i As Integer
            For i = 0 To ACLlinks.Count - 1
                '*******Set PathSolver Parameters*******
                ps.OriginalFileName = System.IO.Path.GetFileName(Me.ACLlinks(i).ToString)
                ps.WebPageTitle = ACLSiteTitle(i).ToString
                ps.Link_Label = Me.ACLlabels(i).ToString

                If ClipAsRTF = True Then
                    ps.Extension = ".rtf"
                Else
                    ps.Extension = ".htm"
                End If

                ps.ArticleTitle = Me.ACLlabels(i).ToString
                ps.Key_Word = mainForm.KeyWord
                ' The site key is TheRoot, then the full path, a separator and the site ID; a
                ' lookup that gives Nothing falls back to mainForm.TheSite.
                Dim tmpsh As Site = mainForm.sh("TheRoot" & ACLfullPaths(i).ToString & System.IO.Path.DirectorySeparatorChar & ACLsiteIDs(i).ToString)
                ' A site made by GO is not in the tree; it is the main window's site.
                If tmpsh Is Nothing Then tmpsh = mainForm.TheSite
                pfn = ps(PathSolver.Auto_Action.AutoClip, tmpsh)

                'status 
                .Items.Add(Me.ACLlabels(i).ToString)
                .Items(i).SubItems.Add(Me.ACLsiteIDs(i).ToString)
                If ClipAsRTF = True Then
                    .Items(i).SubItems.Add("ClipRTF")
                Else
                    .Items(i).SubItems.Add("ClipHTM")
                End If
                .Items(i).SubItems.Add("Waiting")

                .Items(i).SubItems.Add(Me.ACLlinks(i).ToString)
                .Items(i).SubItems.Add(pfn)
                .Items(i).SubItems.Add("n/a")
                .Items(i).SubItems.Add("n/a")
                .Items(i).SubItems.Add("n/a")
                .Items(i).SubItems.Add("n/a")
                .Items(i).SubItems.Add("0")
                .Items(i).SubItems.Add(ACLfullPaths(i).ToString)
                .Items(i).SubItems.Add("")
                .Items(i).SubItems.Add("0")
                .Items(i).SubItems.Add("0")
                .Items(i).SubItems.Add("0")
                .Items(i).SubItems.Add("0")
                .Items(i).SubItems.Add("-1")
                .Items(i).SubItems.Add("0")
                .Items(i).ImageIndex = ImageIndex.Waiting

                LVNextFill += 1
            Next
            .View = View.Details
        End With

        ' TotalToDownload grows by the number of rows added.
        TotalToDownload = TotalToDownload + ACLlinks.Count

    End Sub
    ''' <summary>
    ''' Appends one explore row per AEX entry at LVNextFill. A row is typed ChaseNext when its
    ''' AEXAutoChase flag is set, else ExploreHTM, and column 10 keeps the entry's index.
    ''' </summary>
    Private Sub FillAEXlist()
        If Me.AEXlinks Is Nothing Then Exit Sub
        If AEXlinks.Count < 1 Then Exit Sub

        ' Grows dl by the entry count and keeps the slots already made.
        ReDim Preserve dl(dl.Length + AEXlinks.Count - 1)
        ReDim Preserve tn(dl.Length + AEXlinks.Count - 1)

        With ListViewDLMonitor

            Dim i As Integer
            Dim row As Integer
            For i = 0 To AEXlinks.Count - 1
                Try
                    row = i + LVNextFill

                    'status 
                    .Items.Add(Me.AEXlabels(i).ToString)
                    .Items(row).SubItems.Add(Me.AEXsiteIDs(i).ToString)
                    If CType(AEXAutoChase(i), Boolean) = True Then
                        .Items(row).SubItems.Add("ChaseNext")
                        Debug.WriteLine("Label to chase: :" & Me.AEXlabels(i).ToString)
                    Else
                        .Items(row).SubItems.Add("ExploreHTM")
                    End If
                    .Items(row).SubItems.Add("Waiting")

                    .Items(row).SubItems.Add(Me.AEXlinks(i).ToString)
                    ' Fixed placeholder in the path column; rows expanded from this one get their
                    ' path from ps.
                    .Items(row).SubItems.Add("c:\filePath")
                    .Items(row).SubItems.Add("n/a")
                    .Items(row).SubItems.Add("n/a")
                    .Items(row).SubItems.Add("n/a")
                    .Items(row).SubItems.Add("n/a")
                    .Items(row).SubItems.Add(CType(i, String))
                    .Items(row).SubItems.Add(AEXfullPaths(i).ToString)
                    .Items(row).SubItems.Add("")
                    .Items(row).SubItems.Add("0")
                    .Items(row).SubItems.Add("0")
                    .Items(row).SubItems.Add("n/a")
                    .Items(row).SubItems.Add("n/a")
                    .Items(row).SubItems.Add("-1")
                    .Items(row).SubItems.Add("0")
                    .Items(row).ImageIndex = ImageIndex.Waiting

                Catch e As Exception
                    MsgBox(e.Message & "Error in filling AEX")
                End Try
            Next
            ' row is the last index written, so the next fill starts right after it.
            LVNextFill = row + 1
            .View = View.Details
        End With
        TotalToDownload = TotalToDownload + AEXlinks.Count

    End Sub

    ''' <summary>
    ''' Adds one row for a file or next-page URL found by a finished task; ref indexes the AEX lists
    ''' and referer is the parent row's URL. Timer1 is stopped while the row and its dl slot are
    ''' added, and restarted at the end.
    ''' </summary>
    Private Sub ExpandAEXList(ByVal ac As Boolean, ByVal ref As Integer, ByVal newFile As String, ByVal referer As String)
        'called from Timer1_tick when a download object is done with an Exploration
        'so as to expand the List for the next task--URL from URLtoExplore
        'ac stands for autochase and is different from autoexlist.
        'ac = true means urltoChase should be used.
        Timer1.Stop()

        ' One more dl slot for the task this row will need.
        ReDim Preserve dl(dl.Length)
        ReDim Preserve tn(dl.Length)
        Dim picFilePath As String
        Dim LVrow As Integer = LVNextFill
        Dim minPicH, minPicW As Integer
        Dim lvu As ListViewUpdater

        ' A found file gets a path for the AutoExplorer action, plus the site's minimum picture
        ' sizes in columns 13-14.
        If ac = False Then
            ps.OriginalFileName = System.IO.Path.GetFileName(newFile)
            ps.WebPageTitle = AEXSiteTitle(ref).ToString
            ps.Link_Label = Me.AEXlabels(ref).ToString
            ps.ArticleTitle = Me.AEXlabels(ref).ToString
            ps.Key_Word = mainForm.KeyWord
            Debug.WriteLine("Webpage title set at ExpandAEXList: " & AEXSiteTitle(ref).ToString)
            Dim tmpsh As Site = mainForm.sh("TheRoot" & Me.AEXfullPaths(ref).ToString & System.IO.Path.DirectorySeparatorChar & Me.AEXsiteIDs(ref).ToString)
            If tmpsh Is Nothing Then tmpsh = mainForm.TheSite
            picFilePath = ps(PathSolver.Auto_Action.AutoExplorer, tmpsh)
            minPicH = tmpsh.MinimumPictureHeight
            minPicW = tmpsh.MinimumPictureWidth
            lvu = New ListViewUpdater(Me.ListViewDLMonitor)
            lvu.AddRow(LVrow, Me.AEXlabels(ref).ToString, Me.AEXsiteIDs(ref).ToString, "FileDownload", "Waiting", newFile, picFilePath, "0", "0", "0", "0", CType(ref, String), Me.AEXfullPaths(ref).ToString, referer, CType(minPicW, String), CType(minPicH, String), "0", "0", "-1", "0")

        Else 'its from urlChase
            ' A chased page gets the placeholder path; minPicW and minPicH stay 0 here, as VB
            ' locals start at zero.
            picFilePath = "c:\filePath"

            lvu = New ListViewUpdater(Me.ListViewDLMonitor)
            lvu.AddRow(LVrow, Me.AEXlabels(ref).ToString, Me.AEXsiteIDs(ref).ToString, "ChaseNext", "Waiting", newFile, picFilePath, "0", "0", "0", "0", CType(ref, String), Me.AEXfullPaths(ref).ToString, referer, CType(minPicW, String), CType(minPicH, String), "0", "0", "-1", "0")
        End If

        TotalToDownload = TotalToDownload + 1
        LVNextFill = LVrow + 1
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Appends one FileDownload row per ADL entry, with its path from ps for the AutoDownload
    ''' action and the site's minimum picture sizes in columns 13-14.
    ''' </summary>
    Private Sub FillADLlist()


        If Me.ADLlinks Is Nothing Then Exit Sub
        If ADLlinks.Count < 1 Then Exit Sub

        ReDim Preserve dl(dl.Length + ADLlinks.Count - 1)
        ReDim Preserve tn(dl.Length + ADLlinks.Count - 1)
        Dim LVrow As Integer = LVNextFill

        With ListViewDLMonitor
            Dim pfn As String
            Dim i As Integer
            Dim minPicH, minPicW As Integer
            Dim tmpSH As Site

            For i = 0 To ADLlinks.Count - 1 'since the LVrow pointer is on the last row
                '*******Set PathSolver Parameters*******
                ps.OriginalFileName = System.IO.Path.GetFileName(Me.ADLlinks(i).ToString)
                ps.WebPageTitle = CType(ADLSiteTitle(i), String)
                ps.Link_Label = Me.ADLlabels(i).ToString
                ps.ArticleTitle = Me.ADLlabels(i).ToString
                ps.Key_Word = mainForm.KeyWord
                tmpSH = mainForm.sh("TheRoot" & Me.ADLfullPaths(i).ToString & System.IO.Path.DirectorySeparatorChar & Me.ADLsiteIDs(i).ToString)
                If tmpSH Is Nothing Then tmpSH = mainForm.TheSite
                pfn = ps(PathSolver.Auto_Action.AutoDownload, tmpSH)
                minPicH = tmpSH.MinimumPictureHeight
                minPicW = tmpSH.MinimumPictureWidth

                System.Diagnostics.Debug.WriteLine("FillADLlist+++++++++++++++")
                System.Diagnostics.Debug.WriteLine("OriginalFileName: " & ps.OriginalFileName)
                System.Diagnostics.Debug.WriteLine("Link_Label: " & ps.Link_Label)
                System.Diagnostics.Debug.WriteLine("Key_Word: " & ps.Key_Word)

                'status 
                Try
                    ' The row number is computed afresh from LVNextFill on each pass; LVNextFill
                    ' itself moves only after the loop.
                    LVrow = i + LVNextFill

                    .Items.Add(Me.ADLlabels(i).ToString)
                    .Items(LVrow).SubItems.Add(Me.ADLsiteIDs(i).ToString)
                    .Items(LVrow).SubItems.Add("FileDownload")
                    .Items(LVrow).SubItems.Add("Waiting")

                    .Items(LVrow).SubItems.Add(Me.ADLlinks(i).ToString)
                    .Items(LVrow).SubItems.Add(pfn)
                    ' Size, bytes, speed and percent start at 0 rather than n/a, so PolldlStatus
                    ' updates the percent column for these rows.
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).SubItems.Add(Me.ADLfullPaths(i).ToString)
                    .Items(LVrow).SubItems.Add("")
                    .Items(LVrow).SubItems.Add(CType(minPicW, String))
                    .Items(LVrow).SubItems.Add(CType(minPicH, String))
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).SubItems.Add("-1")
                    .Items(LVrow).SubItems.Add("0")
                    .Items(LVrow).ImageIndex = ImageIndex.Waiting
                Catch ex As Exception
                    MsgBox("Error in filling ADL")
                End Try
            Next
            LVNextFill = LVrow + 1
            .View = View.Details
        End With

        TotalToDownload = TotalToDownload + ADLlinks.Count

    End Sub
    ''' <summary>
    ''' Starts waiting rows (else rows to retry) while fewer than NumThreads tasks run and fewer than
    ''' maxTasks were started. A new row whose URL was already visited is marked a duplicate and done.
    ''' </summary>
    Private Sub StartDLthread()
        Dim lvu As New ListViewUpdater(ListViewDLMonitor)
        Dim row, n As Integer
        Dim isNew As Boolean
        ' FindNextNewTask and FindRetryTask read row 0 before testing the count, so an empty list
        ' must stop here.
        If ListViewDLMonitor.Items.Count < 1 Then Exit Sub
        ' Holding the CurrentTasks lock keeps dlCompleted from removing entries while slots are
        ' counted and filled.
        SyncLock (CurrentTasks)
            ' The loop stops when no thread slot is free, when nt.N reaches maxTasks, or when
            ' neither scan returns a row.
            While CurrentTasks.Count < NumThreads And nt.N < maxTasks
                row = FindNextNewTask()
                isNew = row >= 0
                ' A retry is only looked for when no new row can start.
                If Not isNew Then row = FindRetryTask()
                If row < 0 Then Exit While
                n = nt.N
                nt.IncrementN()
                With ListViewDLMonitor.Items(row)
                    ' Each attempt, a retry included, gets a fresh dlThread and task number.
                    ' Column 17 is pointed at it, so the poll reads the newest attempt.
                    dl(n) = New dlThread(n, .SubItems(2).Text, row)
                    dl(n).URL = .SubItems(4).Text
                    dl(n).LinkLabel = .Text
                    dl(n).Referer = .SubItems(12).Text
                    dl(n).AEXref = .SubItems(10).Text
                    dl(n).DLSite = mainForm.sh("TheRoot" & .SubItems(11).Text & System.IO.Path.DirectorySeparatorChar & .SubItems(1).Text)
                    If dl(n).DLSite Is Nothing Then dl(n).DLSite = mainForm.TheSite
                    dl(n).BuffSize = BufferSize
                    dl(n).MaxTries = RetryCount
                    lvu.UpdateRow(row, 17, n.ToString)
                    ' Only a first attempt is checked against URLvisited; a retried row's URL was
                    ' recorded on its first try.
                    If isNew AndAlso NewURL(dl(n).URL) = False Then
                        ' A duplicate gets no thread and no CurrentTasks entry and is marked done
                        ' at once.
                        dl(n).DLDstatus = dlThread.DLstatus.DuplicateURL
                        dl(n).DlDone = True
                        lvu.UpdateRow(row, 3, "DuplicateURL", ImageIndex.Failed, Color.LightGray)
                    Else
                        dl_t = New Threading.Thread(AddressOf dl(n).dlStart)
                        ' AddFile may return a numbered variant of the path if another task in
                        ' this session already reserved it.
                        dl(n).FilePath = AddFile(dl_t, .SubItems(5).Text)
                        AddHandler dl(n).dlCompleted, AddressOf dlCompleted
                        ' Apartment state has to be set before Start; ClipRTF tasks run in a
                        ' single-threaded apartment.
                        If dl(n).DldType = dlThread.DlType.ClipRTF Then dl_t.SetApartmentState(Threading.ApartmentState.STA)
                        CurrentTasks(row) = dl_t
                        lvu.UpdateRow(row, 3, "Started", ImageIndex.Active, Color.PaleGreen)
                        dl_t.Start()
                    End If
                End With
            End While
        End SyncLock
    End Sub

    ''' <summary>
    ''' Indexes into ImageList1 for a row's state.
    ''' </summary>
    Private Enum ImageIndex
        Waiting
        Active
        Complete
        Failed
    End Enum

    ''' <summary>
    ''' Scans rows from 0 for the first Waiting or Queued row whose directory is free, marking a
    ''' blocked row Queued and moving on. Returns -1 when no row can start.
    ''' </summary>
    Private Function FindNextNewTask() As Integer
        'this returns the row for ListviewdlMonitor for which the next task is
        Dim row As Integer
        Dim lvu As ListViewUpdater
        ' Stays True only if no row is Waiting or Queued at all, blocked ones included.
        NoNewTask = True

        lvu = New ListViewUpdater(ListViewDLMonitor)
        row = 0
        Do
            If ListViewDLMonitor.Items(row).SubItems(3).Text = "Waiting" Or ListViewDLMonitor.Items(row).SubItems(3).Text = "Queued" Then
                NoNewTask = False
                'look for incomplete task
                If TaskToBeQueued(ListViewDLMonitor.Items(row).SubItems(4).Text, row) Then
                    If ListViewDLMonitor.Items(row).SubItems(3).Text <> "Queued" Then
                        Debug.WriteLine("FindNextNewTask: " & ListViewDLMonitor.Items(row).SubItems(3).Text)
                        lvu.UpdateRow(row, 3, "Queued", ImageIndex.Waiting, Color.White)
                    End If
                Else
                    Return row
                End If
            End If
            row += 1
        Loop While row < ListViewDLMonitor.Items.Count
        Return -1 'no new tasks found

    End Function

    'seems to be a hang up here.
    Private Function FindRetryTask() As Integer
        'this looks for any FAILED task in the LV.  It also resize the tasklist array dl

        Dim row As Integer
        Dim lvu As ListViewUpdater
        NoRetryTask = True

        lvu = New ListViewUpdater(ListViewDLMonitor)
        row = 0
        Do
            ' A row qualifies when it is Failed or SiteNotResponding and its column-18 count is
            ' below RetryCount. With RetryCount 3, counts 0, 1 and 2 qualify, which allows three
            ' retries.
            If (ListViewDLMonitor.Items(row).SubItems(3).Text = "Failed" Or ListViewDLMonitor.Items(row).SubItems(3).Text = "SiteNotResponding") And CType(ListViewDLMonitor.Items(row).SubItems(18).Text, Integer) < RetryCount Then

                NoNewTask = False
                If TaskToBeQueued(ListViewDLMonitor.Items(row).SubItems(4).Text, row) = False Then
                    ' The count is raised before the start, so the poll's done check sees it at
                    ' once; dl grows by one for the new task number.
                    lvu.UpdateRow(row, 18, CType(CType(ListViewDLMonitor.Items(row).SubItems(18).Text, Integer) + 1, String))
                    ReDim Preserve dl(dl.Length)
                    'tn() Can just resized not used.
                    Return row
                End If
            End If
            row += 1
        Loop While row < ListViewDLMonitor.Items.Count
        Return -1 'no failed tasks found

    End Function
    ''' <summary>
    ''' Reserves the URL's directory for the row in ServerContention and returns False, or returns
    ''' True when another row holds that directory. With CheckBox1 clear, nothing is reserved and
    ''' False is returned.
    ''' </summary>
    Private Function TaskToBeQueued(ByVal url As String, ByVal row As Integer) As Boolean
        'this checks the Server Contention hashtable to see if there is another task connecting to the same server
        Dim ret As Boolean, dir As String
        If Me.CheckBox1.Checked = False Then Return False 'no restriction

        dir = System.IO.Path.GetDirectoryName(url)
        Try
            ' Hashtable.Add throws on an existing key, which is how a busy directory is detected.
            ServerContention.Add(dir, row)
            ret = False 'no problem here, can proceed
        Catch ex As Exception
            ret = True 'another thread is doing the same -- do not start new thread
        End Try
        Return ret

    End Function

    ''' <summary>
    ''' Handles a task's dlCompleted event. It marks the task done when it completed or when its row
    ''' has used its retries. It then frees the row's CurrentTasks entry and its URL directory in
    ''' ServerContention, so waiting rows can start. A failed task with retries left stays not done,
    ''' so FindRetryTask can start its row again.
    ''' </summary>
    Private Sub dlCompleted(ByVal sender As Object, ByVal e As dlCompletedEventArgs)
        'adds url to URLvisited.  start reading next one on queue

        SyncLock (CurrentTasks)
            If dl(e.TaskID).DLDstatus = dlThread.DLstatus.Completed Then
                dl(e.TaskID).DlDone = True
            End If


            'if retry count exceeded, Done
            If CType(ListViewDLMonitor.Items((dl(e.TaskID).LVline)).SubItems(18).Text, Integer) >= RetryCount Then
                'awaiting another call for new task
                dl(e.TaskID).DlDone = True
            End If
            Try
                ' The table is keyed by ListView row, which the task keeps as LVline.
                CurrentTasks.Remove(dl(e.TaskID).LVline)
            Catch ex As Exception
                'do nothing
            End Try
            Try
                ServerContention.Remove(System.IO.Path.GetDirectoryName(dl(e.TaskID).URL))
            Catch ex As Exception
                'do nothing
            End Try
        End SyncLock

    End Sub
    ''' <summary>
    ''' Returns True the first time a URL is offered and False afterwards, recording it in
    ''' URLvisited. The match is exact and case-sensitive, since the Hashtable compares string keys
    ''' by default equality.
    ''' </summary>
    Public Function NewURL(ByVal url As String) As Boolean
        'linput is a site and an URL, doesn't return until the page is visited.works like a pipe

        Try
            SyncLock (URLvisited)
                URLvisited.Add(url, "to visit")
            End SyncLock
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reserves an output path for a thread. It uses the path itself if nothing in this session has
    ''' it, else the first free name with (1), (2) and so on before the extension; with C:\dl\a.jpg
    ''' taken, it gives C:\dl\a(1).jpg. Entries are not removed in this class, so a path stays
    ''' reserved for the session.
    ''' </summary>
    Public Function AddFile(ByVal dlThread As Threading.Thread, ByVal fpath As String) As String
        'I probably should use file id instead of property

        Dim dirName, fName, fExt As String
        Dim sqNo As Integer
        'approach -- most likely to be different already, if same, add (1) ,(2) etc
        Try
            SyncLock (SessionTasks)
                SessionTasks.Add(fpath, dlThread) 'object is the file Name
            End SyncLock
            Return fpath
        Catch ex As Exception
            'the name is there. look for (1) , (2) ...
            fName = System.IO.Path.GetFileNameWithoutExtension(fpath)
            fExt = fpath
            dirName = System.IO.Directory.GetParent(fpath).FullName
            Debug.WriteLine("Dir from AddFile: " & dirName)
            sqNo = 0

            fpath = dirName & System.IO.Path.DirectorySeparatorChar & fName & "(" & sqNo & ")" & System.IO.Path.GetExtension(fExt)
            Dim success As Boolean = False
            ' Counts up from 1 until a name is accepted.
            Do
                sqNo += 1
                fpath = dirName & System.IO.Path.DirectorySeparatorChar & fName & "(" & sqNo & ")" & System.IO.Path.GetExtension(fExt)
                Try
                    SyncLock (SessionTasks)
                        SessionTasks.Add(fpath, dlThread)
                    End SyncLock
                    success = True 'If you get here, it worked
                Catch
                    success = False
                End Try
            Loop Until success = True

            Return fpath


        End Try

    End Function

    ''' <summary>
    ''' Only toggles the list's visibility; the downloads keep running.
    ''' </summary>
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        If ListViewDLMonitor.Visible = True Then
            Me.ListViewDLMonitor.Visible = False
            ButtonStop.Text = "Show Progress"
        Else
            Me.ListViewDLMonitor.Visible = True
            ButtonStop.Text = "Hide Progress"
        End If
    End Sub

    ''' <summary>
    ''' Starts the first tasks, then the timer, hides the list and shrinks the form. InitialTime is
    ''' taken here for the rate shown in the status bar.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        StartDLthread()
        Timer1.Start()
        ListViewDLMonitor.Visible = False
        Me.Height = 200
        InitialTime = Date.Now
    End Sub

    ''' <summary>
    ''' Aborts the live download threads; ButtonExit also calls it directly.
    ''' </summary>
    Private Sub AutoDownloader_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'stop all download
        Dim CTEntry As DictionaryEntry
        Dim aTask As Threading.Thread
        Dim tasks As Hashtable

        ' No tick may start new threads once the running ones are aborted.
        Timer1.Stop()
        ' A copy taken under the lock, as a finishing thread removes its entry meanwhile; an
        ' aborted thread may still need the lock, so it is not held while aborting.
        SyncLock (CurrentTasks)
            tasks = CurrentTasks.Clone
        End SyncLock
        For Each CTEntry In tasks
            aTask = CTEntry.Value
            If aTask.IsAlive Then
                aTask.Abort()
            End If
        Next
        'abort everything
    End Sub

    ''' <summary>
    ''' Saves the spinner and checkbox values, stops the threads and hides the form rather than
    ''' closing it.
    ''' </summary>
    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        ParamSettings.BufferSize = NumericUpDown1.Value
        ParamSettings.RetryCount = NumericUpDown2.Value
        ParamSettings.NumThreads = NumericUpDown3.Value
        ParamSettings.OneTaskPSV = CheckBox1.Checked

        ParamSettings.SaveParameters()
        AutoDownloader_Closing(Nothing, Nothing) 'Stop all threads
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Both spinner handlers reread both controls, so a change to either keeps BufferSize and
    ''' RetryCount matching the spinners.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged

        BufferSize = NumericUpDown1.Value
        RetryCount = NumericUpDown2.Value
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        BufferSize = NumericUpDown1.Value
        RetryCount = NumericUpDown2.Value
    End Sub

    ''' <summary>
    ''' Opens the help page at the auto-downloader anchor under mainForm.HomePath.
    ''' </summary>
    Private Sub ButtonADLhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonADLhelp.Click
        Dim frmOnePageBrowser As New BrimeVex.OnePageBrowser
        frmOnePageBrowser.PageToView = mainForm.HomePath & "Help.htm#_autoDownloader"
        frmOnePageBrowser.Show()


    End Sub
End Class
