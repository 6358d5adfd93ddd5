Partial Class AutoDownloader
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListViewDLMonitor As System.Windows.Forms.ListView
    Friend WithEvents ColumnLinkLabel As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnFileSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnBytesDled As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnURL As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ColumnStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ColumnFilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnDLType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnSiteID As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnAEXref As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnCatPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnReferer As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnMinW As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnMinH As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnPicW As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnPicH As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnTaskNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelTasks As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelFileNo As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelTotalBytes As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ColumnRestarts As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnDLSpeed As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnDLBytes As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanelKBPS As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ButtonADLhelp As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AutoDownloader))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelTasks = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelFileNo = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelTotalBytes = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanelKBPS = New System.Windows.Forms.StatusBarPanel
        Me.ListViewDLMonitor = New System.Windows.Forms.ListView
        Me.ColumnLinkLabel = New System.Windows.Forms.ColumnHeader
        Me.ColumnSiteID = New System.Windows.Forms.ColumnHeader
        Me.ColumnDLType = New System.Windows.Forms.ColumnHeader
        Me.ColumnStatus = New System.Windows.Forms.ColumnHeader
        Me.ColumnURL = New System.Windows.Forms.ColumnHeader
        Me.ColumnFilePath = New System.Windows.Forms.ColumnHeader
        Me.ColumnFileSize = New System.Windows.Forms.ColumnHeader
        Me.ColumnBytesDled = New System.Windows.Forms.ColumnHeader
        Me.ColumnDLSpeed = New System.Windows.Forms.ColumnHeader
        Me.ColumnDLBytes = New System.Windows.Forms.ColumnHeader
        Me.ColumnAEXref = New System.Windows.Forms.ColumnHeader
        Me.ColumnCatPath = New System.Windows.Forms.ColumnHeader
        Me.ColumnReferer = New System.Windows.Forms.ColumnHeader
        Me.ColumnMinW = New System.Windows.Forms.ColumnHeader
        Me.ColumnMinH = New System.Windows.Forms.ColumnHeader
        Me.ColumnPicW = New System.Windows.Forms.ColumnHeader
        Me.ColumnPicH = New System.Windows.Forms.ColumnHeader
        Me.ColumnTaskNo = New System.Windows.Forms.ColumnHeader
        Me.ColumnRestarts = New System.Windows.Forms.ColumnHeader
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonADLhelp = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Button1 = New System.Windows.Forms.Button
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelFileNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelTotalBytes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanelKBPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.StatusBar1)
        Me.Panel1.Controls.Add(Me.ListViewDLMonitor)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(958, 563)
        Me.Panel1.TabIndex = 0
        '
        'StatusBar1
        '
        Me.StatusBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusBar1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 541)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanelTasks, Me.StatusBarPanel2, Me.StatusBarPanelFileNo, Me.StatusBarPanel3, Me.StatusBarPanelTotalBytes, Me.StatusBarPanel4, Me.StatusBarPanelKBPS})
        Me.StatusBar1.Size = New System.Drawing.Size(958, 22)
        Me.StatusBar1.TabIndex = 2
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel1.Text = "Tasks running: "
        Me.StatusBarPanel1.Width = 120
        '
        'StatusBarPanelTasks
        '
        Me.StatusBarPanelTasks.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanelTasks.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanelTasks.Width = 10
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel2.Text = "Files downloaded:"
        Me.StatusBarPanel2.Width = 150
        '
        'StatusBarPanelFileNo
        '
        Me.StatusBarPanelFileNo.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanelFileNo.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanelFileNo.Width = 10
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel3.Text = "Bytes downloaded:"
        Me.StatusBarPanel3.Width = 150
        '
        'StatusBarPanelTotalBytes
        '
        Me.StatusBarPanelTotalBytes.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanelTotalBytes.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.StatusBarPanelTotalBytes.MinWidth = 100
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel4.Text = "Average Download Speed:"
        Me.StatusBarPanel4.Width = 200
        '
        'StatusBarPanelKBPS
        '
        Me.StatusBarPanelKBPS.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanelKBPS.Text = "kbps"
        '
        'ListViewDLMonitor
        '
        Me.ListViewDLMonitor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewDLMonitor.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnLinkLabel, Me.ColumnSiteID, Me.ColumnDLType, Me.ColumnStatus, Me.ColumnURL, Me.ColumnFilePath, Me.ColumnFileSize, Me.ColumnBytesDled, Me.ColumnDLSpeed, Me.ColumnDLBytes, Me.ColumnAEXref, Me.ColumnCatPath, Me.ColumnReferer, Me.ColumnMinW, Me.ColumnMinH, Me.ColumnPicW, Me.ColumnPicH, Me.ColumnTaskNo, Me.ColumnRestarts})
        Me.ListViewDLMonitor.LargeImageList = Me.ImageList2
        Me.ListViewDLMonitor.Location = New System.Drawing.Point(0, 30)
        Me.ListViewDLMonitor.Name = "ListViewDLMonitor"
        Me.ListViewDLMonitor.Size = New System.Drawing.Size(958, 506)
        Me.ListViewDLMonitor.SmallImageList = Me.ImageList1
        Me.ListViewDLMonitor.TabIndex = 1
        '
        'ColumnLinkLabel
        '
        Me.ColumnLinkLabel.Text = "Link Label"
        Me.ColumnLinkLabel.Width = 180
        '
        'ColumnSiteID
        '
        Me.ColumnSiteID.Text = "SiteID"
        '
        'ColumnDLType
        '
        Me.ColumnDLType.Text = "Dl Type"
        '
        'ColumnStatus
        '
        Me.ColumnStatus.Text = "Status"
        Me.ColumnStatus.Width = 100
        '
        'ColumnURL
        '
        Me.ColumnURL.Text = "URL"
        '
        'ColumnFilePath
        '
        Me.ColumnFilePath.Text = "File Path"
        '
        'ColumnFileSize
        '
        Me.ColumnFileSize.Text = "Size"
        Me.ColumnFileSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnBytesDled
        '
        Me.ColumnBytesDled.Text = "Downloaded"
        Me.ColumnBytesDled.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnDLSpeed
        '
        Me.ColumnDLSpeed.Text = "Speed.kbps"
        Me.ColumnDLSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnDLBytes
        '
        Me.ColumnDLBytes.Text = "% downloaded"
        Me.ColumnDLBytes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnAEXref
        '
        Me.ColumnAEXref.Text = "Ref No"
        '
        'ColumnCatPath
        '
        Me.ColumnCatPath.Text = "Category"
        '
        'ColumnReferer
        '
        Me.ColumnReferer.Text = "Referer"
        Me.ColumnReferer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnMinW
        '
        Me.ColumnMinW.Text = "Min Picture Width"
        Me.ColumnMinW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnMinH
        '
        Me.ColumnMinH.Text = "Min Picture Height"
        Me.ColumnMinH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnPicW
        '
        Me.ColumnPicW.Text = "Picture Width"
        Me.ColumnPicW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnPicH
        '
        Me.ColumnPicH.Text = "Picture Height"
        Me.ColumnPicH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnTaskNo
        '
        Me.ColumnTaskNo.Text = "Task No"
        Me.ColumnTaskNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ColumnRestarts
        '
        Me.ColumnRestarts.Text = "Restart Count"
        Me.ColumnRestarts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonADLhelp)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.NumericUpDown3)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.NumericUpDown2)
        Me.Panel2.Controls.Add(Me.NumericUpDown1)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.ButtonStop)
        Me.Panel2.Controls.Add(Me.ButtonExit)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(958, 30)
        Me.Panel2.TabIndex = 0
        '
        'ButtonADLhelp
        '
        Me.ButtonADLhelp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonADLhelp.Image = CType(resources.GetObject("ButtonADLhelp.Image"), System.Drawing.Image)
        Me.ButtonADLhelp.Location = New System.Drawing.Point(648, 8)
        Me.ButtonADLhelp.Name = "ButtonADLhelp"
        Me.ButtonADLhelp.Size = New System.Drawing.Size(23, 23)
        Me.ButtonADLhelp.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(320, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 23)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "No. of threads:"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NumericUpDown3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumericUpDown3.Location = New System.Drawing.Point(424, 9)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(41, 22)
        Me.NumericUpDown3.TabIndex = 12
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CheckBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(482, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(160, 24)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "One task per server"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(192, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Retry count:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Buffer Size:"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NumericUpDown2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumericUpDown2.Location = New System.Drawing.Point(280, 9)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 22)
        Me.NumericUpDown2.TabIndex = 8
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(80, 9)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {32768, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(80, 22)
        Me.NumericUpDown1.TabIndex = 7
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {4096, 0, 0, 0})
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(680, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Start"
        '
        'ButtonStop
        '
        Me.ButtonStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonStop.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonStop.Location = New System.Drawing.Point(760, 8)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(112, 23)
        Me.ButtonStop.TabIndex = 1
        Me.ButtonStop.Text = "Show Progress"
        '
        'ButtonExit
        '
        Me.ButtonExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonExit.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonExit.Location = New System.Drawing.Point(879, 8)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.TabIndex = 0
        Me.ButtonExit.Text = "Exit"
        '
        'AutoDownloader
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(958, 563)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "AutoDownloader"
        Me.Text = "AutoDownloader"
        Me.Panel1.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelTasks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelFileNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelTotalBytes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanelKBPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
