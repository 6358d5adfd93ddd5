Partial Class SiteProperty
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelSiteTitle As System.Windows.Forms.Label
    Friend WithEvents LabelSiteURL As System.Windows.Forms.Label
    Friend WithEvents LabelSiteEncoding As System.Windows.Forms.Label
    Friend WithEvents TextBoxSiteID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTopFolder As System.Windows.Forms.TextBox
    Friend WithEvents ComboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxJPG As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxGIF As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMPEG As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRM As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxWMV As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAVI As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxOtherFileTypes As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxWAV As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMP4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMP3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxQT As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ButtonRemove As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CheckBoxHTM As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonSetFolder As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents CheckBoxBMP As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPicMinH As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPicMinW As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxDefault As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonSample As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Combo3rdClip As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2ndClip As System.Windows.Forms.ComboBox
    Friend WithEvents Combo1stClip As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFileNameClip As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboFileNameADL As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Combo3rdADL As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2ndADL As System.Windows.Forms.ComboBox
    Friend WithEvents Combo1stADL As System.Windows.Forms.ComboBox
    Friend WithEvents PanelConfigSample As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelMyself As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelNext As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxSampleFor As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxSample As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SiteProperty))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelSiteTitle = New System.Windows.Forms.Label
        Me.LabelSiteURL = New System.Windows.Forms.Label
        Me.LabelSiteEncoding = New System.Windows.Forms.Label
        Me.TextBoxSiteID = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboDateFormat = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBoxTopFolder = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ButtonSetFolder = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Combo3rdClip = New System.Windows.Forms.ComboBox
        Me.Combo2ndClip = New System.Windows.Forms.ComboBox
        Me.Combo1stClip = New System.Windows.Forms.ComboBox
        Me.ComboFileNameClip = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboFileNameADL = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Combo3rdADL = New System.Windows.Forms.ComboBox
        Me.Combo2ndADL = New System.Windows.Forms.ComboBox
        Me.Combo1stADL = New System.Windows.Forms.ComboBox
        Me.ButtonSample = New System.Windows.Forms.Button
        Me.PanelConfigSample = New System.Windows.Forms.Panel
        Me.PictureBoxSample = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LinkLabelMyself = New System.Windows.Forms.LinkLabel
        Me.LinkLabelSelect = New System.Windows.Forms.LinkLabel
        Me.LinkLabelNext = New System.Windows.Forms.LinkLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBoxSampleFor = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBoxPicMinH = New System.Windows.Forms.TextBox
        Me.TextBoxPicMinW = New System.Windows.Forms.TextBox
        Me.CheckBoxBMP = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.CheckBoxWAV = New System.Windows.Forms.CheckBox
        Me.CheckBoxMP4 = New System.Windows.Forms.CheckBox
        Me.CheckBoxMP3 = New System.Windows.Forms.CheckBox
        Me.CheckBoxQT = New System.Windows.Forms.CheckBox
        Me.TextBoxOtherFileTypes = New System.Windows.Forms.TextBox
        Me.CheckBoxMPEG = New System.Windows.Forms.CheckBox
        Me.CheckBoxRM = New System.Windows.Forms.CheckBox
        Me.CheckBoxWMV = New System.Windows.Forms.CheckBox
        Me.CheckBoxAVI = New System.Windows.Forms.CheckBox
        Me.CheckBoxHTM = New System.Windows.Forms.CheckBox
        Me.CheckBoxGIF = New System.Windows.Forms.CheckBox
        Me.CheckBoxJPG = New System.Windows.Forms.CheckBox
        Me.ButtonRemove = New System.Windows.Forms.Button
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.CheckBoxDefault = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PanelConfigSample.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(328, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Site Property"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Site Title:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "URL:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Site ID:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Site Encoding:"
        '
        'LabelSiteTitle
        '
        Me.LabelSiteTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSiteTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelSiteTitle.Location = New System.Drawing.Point(96, 40)
        Me.LabelSiteTitle.Name = "LabelSiteTitle"
        Me.LabelSiteTitle.Size = New System.Drawing.Size(640, 16)
        Me.LabelSiteTitle.TabIndex = 5
        '
        'LabelSiteURL
        '
        Me.LabelSiteURL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSiteURL.ForeColor = System.Drawing.Color.Black
        Me.LabelSiteURL.Location = New System.Drawing.Point(96, 72)
        Me.LabelSiteURL.Name = "LabelSiteURL"
        Me.LabelSiteURL.Size = New System.Drawing.Size(632, 16)
        Me.LabelSiteURL.TabIndex = 6
        '
        'LabelSiteEncoding
        '
        Me.LabelSiteEncoding.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelSiteEncoding.ForeColor = System.Drawing.Color.Black
        Me.LabelSiteEncoding.Location = New System.Drawing.Point(128, 136)
        Me.LabelSiteEncoding.Name = "LabelSiteEncoding"
        Me.LabelSiteEncoding.Size = New System.Drawing.Size(128, 16)
        Me.LabelSiteEncoding.TabIndex = 7
        '
        'TextBoxSiteID
        '
        Me.TextBoxSiteID.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxSiteID.Location = New System.Drawing.Point(96, 104)
        Me.TextBoxSiteID.Name = "TextBoxSiteID"
        Me.TextBoxSiteID.Size = New System.Drawing.Size(296, 22)
        Me.TextBoxSiteID.TabIndex = 1
        Me.TextBoxSiteID.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboDateFormat)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TextBoxTopFolder)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.ButtonSetFolder)
        Me.GroupBox2.Controls.Add(Me.TabControl1)
        Me.GroupBox2.Controls.Add(Me.ButtonSample)
        Me.GroupBox2.Controls.Add(Me.PanelConfigSample)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(16, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(392, 384)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Auto-Save Configuration"
        '
        'ComboDateFormat
        '
        Me.ComboDateFormat.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboDateFormat.Items.AddRange(New Object() {"yyyy-MM-dd:         2006-01-01", "yyyyMMdd:            20060101", "yy-MM-dd:            06-01-01", "yyMMdd:" & vbTab & "             060101", "yyyyMMMdd:          2006Jan01", "ggyy-MMMMdd       ERAyy-MMdd"})
        Me.ComboDateFormat.Location = New System.Drawing.Point(120, 352)
        Me.ComboDateFormat.Name = "ComboDateFormat"
        Me.ComboDateFormat.Size = New System.Drawing.Size(256, 23)
        Me.ComboDateFormat.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(16, 360)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 16)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Date Format:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(16, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 16)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Sub Folder Structure:"
        '
        'TextBoxTopFolder
        '
        Me.TextBoxTopFolder.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxTopFolder.Location = New System.Drawing.Point(88, 32)
        Me.TextBoxTopFolder.Name = "TextBoxTopFolder"
        Me.TextBoxTopFolder.Size = New System.Drawing.Size(264, 22)
        Me.TextBoxTopFolder.TabIndex = 5
        Me.TextBoxTopFolder.Text = ""
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(8, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Top Folder:"
        '
        'ButtonSetFolder
        '
        Me.ButtonSetFolder.Image = CType(resources.GetObject("ButtonSetFolder.Image"), System.Drawing.Image)
        Me.ButtonSetFolder.Location = New System.Drawing.Point(352, 32)
        Me.ButtonSetFolder.Name = "ButtonSetFolder"
        Me.ButtonSetFolder.Size = New System.Drawing.Size(24, 23)
        Me.ButtonSetFolder.TabIndex = 17
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(8, 96)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(376, 248)
        Me.TabControl1.TabIndex = 24
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Combo3rdClip)
        Me.TabPage1.Controls.Add(Me.Combo2ndClip)
        Me.TabPage1.Controls.Add(Me.Combo1stClip)
        Me.TabPage1.Controls.Add(Me.ComboFileNameClip)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(368, 220)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Auto-Clip"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(16, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(328, 14)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "File naming:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(16, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(328, 14)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "3rd Sub Folder"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(16, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(328, 14)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "2nd Sub Folder"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(328, 14)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "1st Sub Folder"
        '
        'Combo3rdClip
        '
        Me.Combo3rdClip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo3rdClip.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date"})
        Me.Combo3rdClip.Location = New System.Drawing.Point(16, 136)
        Me.Combo3rdClip.Name = "Combo3rdClip"
        Me.Combo3rdClip.Size = New System.Drawing.Size(336, 23)
        Me.Combo3rdClip.TabIndex = 22
        '
        'Combo2ndClip
        '
        Me.Combo2ndClip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo2ndClip.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date"})
        Me.Combo2ndClip.Location = New System.Drawing.Point(16, 80)
        Me.Combo2ndClip.Name = "Combo2ndClip"
        Me.Combo2ndClip.Size = New System.Drawing.Size(336, 23)
        Me.Combo2ndClip.TabIndex = 21
        '
        'Combo1stClip
        '
        Me.Combo1stClip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo1stClip.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date", "Category Tree"})
        Me.Combo1stClip.Location = New System.Drawing.Point(16, 24)
        Me.Combo1stClip.Name = "Combo1stClip"
        Me.Combo1stClip.Size = New System.Drawing.Size(336, 23)
        Me.Combo1stClip.TabIndex = 20
        '
        'ComboFileNameClip
        '
        Me.ComboFileNameClip.DisplayMember = "Link Label"
        Me.ComboFileNameClip.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboFileNameClip.Items.AddRange(New Object() {"Article title", "KeyWord + Article Title", "Date + Article", "------------", "Article title + Date", "Key Word", "Date", "Key Word + Date", "Site ID", "Site ID + Date", "Site ID + Article title", "Site ID + Article title + Date", "Site ID + Key Word", "Site ID + Key Word + Date", "Category + Site ID ", "Category + Site ID + Date", "Category + Site ID + Article title", "Category + Site ID + Article title + Date", "Category + Site ID + Key Word", "Category + Site ID + Key Word + Date"})
        Me.ComboFileNameClip.Location = New System.Drawing.Point(16, 192)
        Me.ComboFileNameClip.Name = "ComboFileNameClip"
        Me.ComboFileNameClip.Size = New System.Drawing.Size(336, 20)
        Me.ComboFileNameClip.TabIndex = 23
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.ComboFileNameADL)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Combo3rdADL)
        Me.TabPage2.Controls.Add(Me.Combo2ndADL)
        Me.TabPage2.Controls.Add(Me.Combo1stADL)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(368, 220)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Auto-Download"
        Me.TabPage2.Visible = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(16, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(328, 14)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "File naming:"
        '
        'ComboFileNameADL
        '
        Me.ComboFileNameADL.DisplayMember = "Link Label"
        Me.ComboFileNameADL.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboFileNameADL.Items.AddRange(New Object() {"Original File Name from Web", "KeyWord + Original File Name", "Date + Original File Name", "Link label", "Link label + Date", "Key Word", "Date", "Key Word + Date", "Site ID", "Site ID + Date", "Site ID + Link Label", "Site ID + Link Label + Date", "Site ID + Key Word", "Site ID + Key Word + Date", "Category + Site ID ", "Category + Site ID + Date", "Category + Site ID + Link Label", "Category + Site ID + Link Label + Date", "Category + Site ID + Key Word", "Category + Site ID + Key Word + Date"})
        Me.ComboFileNameADL.Location = New System.Drawing.Point(16, 192)
        Me.ComboFileNameADL.Name = "ComboFileNameADL"
        Me.ComboFileNameADL.Size = New System.Drawing.Size(336, 20)
        Me.ComboFileNameADL.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(328, 14)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "3rd Sub Folder"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(16, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(328, 14)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "2nd Sub Folder"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(16, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(328, 14)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "1st Sub Folder"
        '
        'Combo3rdADL
        '
        Me.Combo3rdADL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo3rdADL.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date", "Category Tree"})
        Me.Combo3rdADL.Location = New System.Drawing.Point(16, 136)
        Me.Combo3rdADL.Name = "Combo3rdADL"
        Me.Combo3rdADL.Size = New System.Drawing.Size(336, 23)
        Me.Combo3rdADL.TabIndex = 24
        '
        'Combo2ndADL
        '
        Me.Combo2ndADL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo2ndADL.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date", "Category Tree"})
        Me.Combo2ndADL.Location = New System.Drawing.Point(16, 80)
        Me.Combo2ndADL.Name = "Combo2ndADL"
        Me.Combo2ndADL.Size = New System.Drawing.Size(336, 23)
        Me.Combo2ndADL.TabIndex = 23
        '
        'Combo1stADL
        '
        Me.Combo1stADL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo1stADL.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date", "Category Tree"})
        Me.Combo1stADL.Location = New System.Drawing.Point(16, 24)
        Me.Combo1stADL.Name = "Combo1stADL"
        Me.Combo1stADL.Size = New System.Drawing.Size(336, 23)
        Me.Combo1stADL.TabIndex = 22
        '
        'ButtonSample
        '
        Me.ButtonSample.ForeColor = System.Drawing.Color.Black
        Me.ButtonSample.Location = New System.Drawing.Point(216, 72)
        Me.ButtonSample.Name = "ButtonSample"
        Me.ButtonSample.Size = New System.Drawing.Size(168, 20)
        Me.ButtonSample.TabIndex = 23
        Me.ButtonSample.Text = "Choose from samples"
        '
        'PanelConfigSample
        '
        Me.PanelConfigSample.Controls.Add(Me.PictureBoxSample)
        Me.PanelConfigSample.Controls.Add(Me.Panel2)
        Me.PanelConfigSample.Controls.Add(Me.Panel1)
        Me.PanelConfigSample.Location = New System.Drawing.Point(8, 64)
        Me.PanelConfigSample.Name = "PanelConfigSample"
        Me.PanelConfigSample.Size = New System.Drawing.Size(376, 312)
        Me.PanelConfigSample.TabIndex = 26
        '
        'PictureBoxSample
        '
        Me.PictureBoxSample.Image = CType(resources.GetObject("PictureBoxSample.Image"), System.Drawing.Image)
        Me.PictureBoxSample.Location = New System.Drawing.Point(0, 32)
        Me.PictureBoxSample.Name = "PictureBoxSample"
        Me.PictureBoxSample.Size = New System.Drawing.Size(376, 256)
        Me.PictureBoxSample.TabIndex = 26
        Me.PictureBoxSample.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LinkLabelMyself)
        Me.Panel2.Controls.Add(Me.LinkLabelSelect)
        Me.Panel2.Controls.Add(Me.LinkLabelNext)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 288)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(376, 24)
        Me.Panel2.TabIndex = 30
        '
        'LinkLabelMyself
        '
        Me.LinkLabelMyself.Location = New System.Drawing.Point(240, 5)
        Me.LinkLabelMyself.Name = "LinkLabelMyself"
        Me.LinkLabelMyself.Size = New System.Drawing.Size(120, 23)
        Me.LinkLabelMyself.TabIndex = 27
        Me.LinkLabelMyself.TabStop = True
        Me.LinkLabelMyself.Text = "Configure Myself"
        '
        'LinkLabelSelect
        '
        Me.LinkLabelSelect.Location = New System.Drawing.Point(0, 5)
        Me.LinkLabelSelect.Name = "LinkLabelSelect"
        Me.LinkLabelSelect.Size = New System.Drawing.Size(56, 23)
        Me.LinkLabelSelect.TabIndex = 29
        Me.LinkLabelSelect.TabStop = True
        Me.LinkLabelSelect.Text = "Select"
        '
        'LinkLabelNext
        '
        Me.LinkLabelNext.Location = New System.Drawing.Point(66, 5)
        Me.LinkLabelNext.Name = "LinkLabelNext"
        Me.LinkLabelNext.Size = New System.Drawing.Size(40, 23)
        Me.LinkLabelNext.TabIndex = 28
        Me.LinkLabelNext.TabStop = True
        Me.LinkLabelNext.Text = "Next"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComboBoxSampleFor)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(376, 32)
        Me.Panel1.TabIndex = 29
        '
        'ComboBoxSampleFor
        '
        Me.ComboBoxSampleFor.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.ComboBoxSampleFor.Items.AddRange(New Object() {"For Clipped Files", "For Downloaded Files"})
        Me.ComboBoxSampleFor.Location = New System.Drawing.Point(176, 4)
        Me.ComboBoxSampleFor.Name = "ComboBoxSampleFor"
        Me.ComboBoxSampleFor.Size = New System.Drawing.Size(192, 23)
        Me.ComboBoxSampleFor.TabIndex = 31
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(58, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 23)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Sub Folders for: "
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(432, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 16)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Quick Links"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.TextBoxPicMinH)
        Me.GroupBox6.Controls.Add(Me.TextBoxPicMinW)
        Me.GroupBox6.Controls.Add(Me.CheckBoxBMP)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.CheckBoxWAV)
        Me.GroupBox6.Controls.Add(Me.CheckBoxMP4)
        Me.GroupBox6.Controls.Add(Me.CheckBoxMP3)
        Me.GroupBox6.Controls.Add(Me.CheckBoxQT)
        Me.GroupBox6.Controls.Add(Me.TextBoxOtherFileTypes)
        Me.GroupBox6.Controls.Add(Me.CheckBoxMPEG)
        Me.GroupBox6.Controls.Add(Me.CheckBoxRM)
        Me.GroupBox6.Controls.Add(Me.CheckBoxWMV)
        Me.GroupBox6.Controls.Add(Me.CheckBoxAVI)
        Me.GroupBox6.Controls.Add(Me.CheckBoxHTM)
        Me.GroupBox6.Controls.Add(Me.CheckBoxGIF)
        Me.GroupBox6.Controls.Add(Me.CheckBoxJPG)
        Me.GroupBox6.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(416, 376)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(376, 184)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Download File Types:"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(32, 128)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(168, 32)
        Me.Label25.TabIndex = 56
        Me.Label25.Text = "Minimum picture size for downloading: (pixels):"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(280, 160)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 16)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = "Height"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(200, 160)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 16)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "Width"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(256, 128)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 23)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "X"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxPicMinH
        '
        Me.TextBoxPicMinH.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPicMinH.Location = New System.Drawing.Point(288, 128)
        Me.TextBoxPicMinH.Name = "TextBoxPicMinH"
        Me.TextBoxPicMinH.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxPicMinH.TabIndex = 52
        Me.TextBoxPicMinH.Text = "0"
        Me.TextBoxPicMinH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPicMinW
        '
        Me.TextBoxPicMinW.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPicMinW.Location = New System.Drawing.Point(208, 128)
        Me.TextBoxPicMinW.Name = "TextBoxPicMinW"
        Me.TextBoxPicMinW.Size = New System.Drawing.Size(40, 22)
        Me.TextBoxPicMinW.TabIndex = 51
        Me.TextBoxPicMinW.Text = "0"
        Me.TextBoxPicMinW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxBMP
        '
        Me.CheckBoxBMP.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxBMP.Location = New System.Drawing.Point(24, 72)
        Me.CheckBoxBMP.Name = "CheckBoxBMP"
        Me.CheckBoxBMP.Size = New System.Drawing.Size(64, 24)
        Me.CheckBoxBMP.TabIndex = 22
        Me.CheckBoxBMP.Text = ".BMP"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(264, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 16)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Others:"
        '
        'CheckBoxWAV
        '
        Me.CheckBoxWAV.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxWAV.Location = New System.Drawing.Point(192, 96)
        Me.CheckBoxWAV.Name = "CheckBoxWAV"
        Me.CheckBoxWAV.Size = New System.Drawing.Size(64, 24)
        Me.CheckBoxWAV.TabIndex = 20
        Me.CheckBoxWAV.Text = ".WAV"
        '
        'CheckBoxMP4
        '
        Me.CheckBoxMP4.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxMP4.Location = New System.Drawing.Point(192, 72)
        Me.CheckBoxMP4.Name = "CheckBoxMP4"
        Me.CheckBoxMP4.Size = New System.Drawing.Size(64, 24)
        Me.CheckBoxMP4.TabIndex = 20
        Me.CheckBoxMP4.Text = ".MP4"
        '
        'CheckBoxMP3
        '
        Me.CheckBoxMP3.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxMP3.Location = New System.Drawing.Point(192, 48)
        Me.CheckBoxMP3.Name = "CheckBoxMP3"
        Me.CheckBoxMP3.Size = New System.Drawing.Size(64, 24)
        Me.CheckBoxMP3.TabIndex = 20
        Me.CheckBoxMP3.Text = ".MP3"
        '
        'CheckBoxQT
        '
        Me.CheckBoxQT.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxQT.Location = New System.Drawing.Point(192, 24)
        Me.CheckBoxQT.Name = "CheckBoxQT"
        Me.CheckBoxQT.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxQT.TabIndex = 20
        Me.CheckBoxQT.Text = ".QT"
        '
        'TextBoxOtherFileTypes
        '
        Me.TextBoxOtherFileTypes.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBoxOtherFileTypes.Location = New System.Drawing.Point(264, 48)
        Me.TextBoxOtherFileTypes.Multiline = True
        Me.TextBoxOtherFileTypes.Name = "TextBoxOtherFileTypes"
        Me.TextBoxOtherFileTypes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxOtherFileTypes.Size = New System.Drawing.Size(100, 64)
        Me.TextBoxOtherFileTypes.TabIndex = 21
        Me.TextBoxOtherFileTypes.Text = ""
        '
        'CheckBoxMPEG
        '
        Me.CheckBoxMPEG.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxMPEG.Location = New System.Drawing.Point(112, 96)
        Me.CheckBoxMPEG.Name = "CheckBoxMPEG"
        Me.CheckBoxMPEG.Size = New System.Drawing.Size(72, 24)
        Me.CheckBoxMPEG.TabIndex = 20
        Me.CheckBoxMPEG.Text = ".MPEG"
        '
        'CheckBoxRM
        '
        Me.CheckBoxRM.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxRM.Location = New System.Drawing.Point(112, 72)
        Me.CheckBoxRM.Name = "CheckBoxRM"
        Me.CheckBoxRM.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxRM.TabIndex = 20
        Me.CheckBoxRM.Text = ".RM"
        '
        'CheckBoxWMV
        '
        Me.CheckBoxWMV.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxWMV.Location = New System.Drawing.Point(112, 48)
        Me.CheckBoxWMV.Name = "CheckBoxWMV"
        Me.CheckBoxWMV.Size = New System.Drawing.Size(64, 24)
        Me.CheckBoxWMV.TabIndex = 20
        Me.CheckBoxWMV.Text = ".WMV"
        '
        'CheckBoxAVI
        '
        Me.CheckBoxAVI.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxAVI.Location = New System.Drawing.Point(112, 24)
        Me.CheckBoxAVI.Name = "CheckBoxAVI"
        Me.CheckBoxAVI.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxAVI.TabIndex = 20
        Me.CheckBoxAVI.Text = ".AVI"
        '
        'CheckBoxHTM
        '
        Me.CheckBoxHTM.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxHTM.Location = New System.Drawing.Point(24, 96)
        Me.CheckBoxHTM.Name = "CheckBoxHTM"
        Me.CheckBoxHTM.Size = New System.Drawing.Size(64, 24)
        Me.CheckBoxHTM.TabIndex = 20
        Me.CheckBoxHTM.Text = ".HTM"
        '
        'CheckBoxGIF
        '
        Me.CheckBoxGIF.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxGIF.Location = New System.Drawing.Point(24, 48)
        Me.CheckBoxGIF.Name = "CheckBoxGIF"
        Me.CheckBoxGIF.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxGIF.TabIndex = 20
        Me.CheckBoxGIF.Text = ".GIF"
        '
        'CheckBoxJPG
        '
        Me.CheckBoxJPG.Checked = True
        Me.CheckBoxJPG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxJPG.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxJPG.Location = New System.Drawing.Point(24, 24)
        Me.CheckBoxJPG.Name = "CheckBoxJPG"
        Me.CheckBoxJPG.Size = New System.Drawing.Size(56, 24)
        Me.CheckBoxJPG.TabIndex = 20
        Me.CheckBoxJPG.Text = ".JPG"
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(704, 120)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.TabIndex = 18
        Me.ButtonRemove.Text = "Remove"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(488, 576)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.TabIndex = 30
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(664, 576)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.TabIndex = 31
        Me.ButtonCancel.Text = "Cancel"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(424, 144)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(360, 224)
        Me.ListView1.TabIndex = 19
        '
        'CheckBoxDefault
        '
        Me.CheckBoxDefault.Location = New System.Drawing.Point(16, 576)
        Me.CheckBoxDefault.Name = "CheckBoxDefault"
        Me.CheckBoxDefault.Size = New System.Drawing.Size(216, 24)
        Me.CheckBoxDefault.TabIndex = 34
        Me.CheckBoxDefault.Text = "Use this as default setting.."
        '
        'SiteProperty
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 15)
        Me.ClientSize = New System.Drawing.Size(800, 619)
        Me.Controls.Add(Me.CheckBoxDefault)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonRemove)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBoxSiteID)
        Me.Controls.Add(Me.LabelSiteEncoding)
        Me.Controls.Add(Me.LabelSiteURL)
        Me.Controls.Add(Me.LabelSiteTitle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.Name = "SiteProperty"
        Me.Text = "SiteProperty"
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.PanelConfigSample.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
