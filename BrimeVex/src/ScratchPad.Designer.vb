Partial Class ScratchPad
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ScratchPad))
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
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label26 = New System.Windows.Forms.Label
        Me.ComboFileNameAEX = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Combo3rdAEX = New System.Windows.Forms.ComboBox
        Me.Combo2ndAEX = New System.Windows.Forms.ComboBox
        Me.Combo1stAEX = New System.Windows.Forms.ComboBox
        Me.PanelConfigSample = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LinkLabelMyself = New System.Windows.Forms.LinkLabel
        Me.LinkLabelSelect = New System.Windows.Forms.LinkLabel
        Me.LinkLabelNext = New System.Windows.Forms.LinkLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBoxSampleFor = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.PictureBoxSample = New System.Windows.Forms.PictureBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.PanelConfigSample.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(16, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(376, 248)
        Me.TabControl1.TabIndex = 0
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
        Me.ComboFileNameClip.Items.AddRange(New Object() {"Article title", "KeyWord + Article Title", "Link label", "Link label + Date", "Key Word", "Key Word + Date", "Site ID", "Site ID + Date", "Site ID + Link Label", "Site ID + Link Label + Date", "Site ID + Key Word", "Site ID + Key Word + Date", "Category + Site ID ", "Category + Site ID + Date", "Category + Site ID + Link Label", "Category + Site ID + Link Label + Date", "Category + Site ID + Key Word", "Category + Site ID + Key Word + Date"})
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
        Me.ComboFileNameADL.Items.AddRange(New Object() {"Original File Name from Web", "KeyWord + Original File Name", "Link label", "Link label + Date", "Key Word", "Key Word + Date", "Site ID", "Site ID + Date", "Site ID + Link Label", "Site ID + Link Label + Date", "Site ID + Key Word", "Site ID + Key Word + Date", "Category + Site ID ", "Category + Site ID + Date", "Category + Site ID + Link Label", "Category + Site ID + Link Label + Date", "Category + Site ID + Key Word", "Category + Site ID + Key Word + Date"})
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
        Me.Combo2ndADL.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date"})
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
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.ComboFileNameAEX)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Combo3rdAEX)
        Me.TabPage3.Controls.Add(Me.Combo2ndAEX)
        Me.TabPage3.Controls.Add(Me.Combo1stAEX)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(368, 220)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Auto-Explorer"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(16, 176)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(328, 14)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "File naming:"
        '
        'ComboFileNameAEX
        '
        Me.ComboFileNameAEX.DisplayMember = "Link Label"
        Me.ComboFileNameAEX.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboFileNameAEX.Items.AddRange(New Object() {"Original File Name from Web", "KeyWord + Original File Name", "Link label", "Link label + Date", "Key Word", "Key Word + Date", "Site ID", "Site ID + Date", "Site ID + Link Label", "Site ID + Link Label + Date", "Site ID + Key Word", "Site ID + Key Word + Date", "Category + Site ID ", "Category + Site ID + Date", "Category + Site ID + Link Label", "Category + Site ID + Link Label + Date", "Category + Site ID + Key Word", "Category + Site ID + Key Word + Date"})
        Me.ComboFileNameAEX.Location = New System.Drawing.Point(16, 192)
        Me.ComboFileNameAEX.Name = "ComboFileNameAEX"
        Me.ComboFileNameAEX.Size = New System.Drawing.Size(336, 20)
        Me.ComboFileNameAEX.TabIndex = 25
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(16, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(328, 14)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "3rd Sub Folder"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(16, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(328, 14)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "2nd Sub Folder"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(16, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(328, 14)
        Me.Label21.TabIndex = 19
        Me.Label21.Text = "1st Sub Folder"
        '
        'Combo3rdAEX
        '
        Me.Combo3rdAEX.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo3rdAEX.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date", "Category Tree"})
        Me.Combo3rdAEX.Location = New System.Drawing.Point(16, 136)
        Me.Combo3rdAEX.Name = "Combo3rdAEX"
        Me.Combo3rdAEX.Size = New System.Drawing.Size(336, 23)
        Me.Combo3rdAEX.TabIndex = 24
        '
        'Combo2ndAEX
        '
        Me.Combo2ndAEX.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo2ndAEX.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date"})
        Me.Combo2ndAEX.Location = New System.Drawing.Point(16, 80)
        Me.Combo2ndAEX.Name = "Combo2ndAEX"
        Me.Combo2ndAEX.Size = New System.Drawing.Size(336, 23)
        Me.Combo2ndAEX.TabIndex = 23
        '
        'Combo1stAEX
        '
        Me.Combo1stAEX.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo1stAEX.Items.AddRange(New Object() {"None", "Category", "KeyWord + Category", "SiteID", "KeyWord + SiteID", "Link Label", "KeyWord + Link Label", "Key Word", "Date", "KeyWord + Date", "Category Tree"})
        Me.Combo1stAEX.Location = New System.Drawing.Point(16, 24)
        Me.Combo1stAEX.Name = "Combo1stAEX"
        Me.Combo1stAEX.Size = New System.Drawing.Size(336, 23)
        Me.Combo1stAEX.TabIndex = 22
        '
        'PanelConfigSample
        '
        Me.PanelConfigSample.Controls.Add(Me.Panel2)
        Me.PanelConfigSample.Controls.Add(Me.Panel1)
        Me.PanelConfigSample.Controls.Add(Me.PictureBoxSample)
        Me.PanelConfigSample.Location = New System.Drawing.Point(536, 24)
        Me.PanelConfigSample.Name = "PanelConfigSample"
        Me.PanelConfigSample.Size = New System.Drawing.Size(376, 312)
        Me.PanelConfigSample.TabIndex = 25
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
        Me.ComboBoxSampleFor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBoxSampleFor.Items.AddRange(New Object() {"Auto-Clipped Files", "Auto-Downloaded Files", "Auto-Explored Files"})
        Me.ComboBoxSampleFor.Location = New System.Drawing.Point(176, 4)
        Me.ComboBoxSampleFor.Name = "ComboBoxSampleFor"
        Me.ComboBoxSampleFor.Size = New System.Drawing.Size(192, 20)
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
        'PictureBoxSample
        '
        Me.PictureBoxSample.Image = CType(resources.GetObject("PictureBoxSample.Image"), System.Drawing.Image)
        Me.PictureBoxSample.Location = New System.Drawing.Point(0, 32)
        Me.PictureBoxSample.Name = "PictureBoxSample"
        Me.PictureBoxSample.Size = New System.Drawing.Size(376, 256)
        Me.PictureBoxSample.TabIndex = 26
        Me.PictureBoxSample.TabStop = False
        '
        'ScratchPad
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(990, 571)
        Me.Controls.Add(Me.PanelConfigSample)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "ScratchPad"
        Me.Text = "ScratchPad"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.PanelConfigSample.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboFileNameADL As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Combo3rdADL As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2ndADL As System.Windows.Forms.ComboBox
    Friend WithEvents Combo1stADL As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboFileNameAEX As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Combo3rdAEX As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2ndAEX As System.Windows.Forms.ComboBox
    Friend WithEvents Combo1stAEX As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Combo3rdClip As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2ndClip As System.Windows.Forms.ComboBox
    Friend WithEvents Combo1stClip As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFileNameClip As System.Windows.Forms.ComboBox
    Friend WithEvents PanelConfigSample As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabelMyself As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelNext As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBoxSampleFor As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxSample As System.Windows.Forms.PictureBox
End Class
