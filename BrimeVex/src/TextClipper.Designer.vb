Partial Class TextClipper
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

    Friend WithEvents PanelTextClipper As System.Windows.Forms.Panel
    Friend WithEvents PanelTextEditor As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ButtonTextULine As System.Windows.Forms.Button
    Friend WithEvents ButtonTextItalic As System.Windows.Forms.Button
    Friend WithEvents ButtonTextFlip As System.Windows.Forms.Button
    Friend WithEvents ButtonTextSmaller As System.Windows.Forms.Button
    Friend WithEvents ButtonTextBold As System.Windows.Forms.Button
    Friend WithEvents ButtonTextLarger As System.Windows.Forms.Button
    Friend WithEvents ButtonPicNext As System.Windows.Forms.Button
    Friend WithEvents ButtonPicPrev As System.Windows.Forms.Button
    Friend WithEvents PanelPictureLinks As System.Windows.Forms.Panel
    Friend WithEvents PanelPicture As System.Windows.Forms.Panel
    Friend WithEvents PanelClipperControl As System.Windows.Forms.Panel
    Friend WithEvents LabelClippedPicture As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents PanelPictureControl As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents PanelLink As System.Windows.Forms.Panel
    Friend WithEvents PanelLinks As System.Windows.Forms.Panel
    Friend WithEvents PanelLinkControl As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ButtonFont As System.Windows.Forms.Button
    Friend WithEvents ButtonTextCancel As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ButtonFormatBar As System.Windows.Forms.Button
    Friend WithEvents PanelTextFormat As System.Windows.Forms.Panel
    Friend WithEvents ButtonUndoDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonPasteLinks As System.Windows.Forms.Button
    Friend WithEvents ButtonCopyLinks As System.Windows.Forms.Button
    Friend WithEvents ButtonPastePicture As System.Windows.Forms.Button
    Friend WithEvents ButtonCopyPicture As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteToTop As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteToEnd As System.Windows.Forms.Button
    Protected Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonTextHelp As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TextClipper))
        Me.PanelTextClipper = New System.Windows.Forms.Panel
        Me.PanelPictureLinks = New System.Windows.Forms.Panel
        Me.PanelLink = New System.Windows.Forms.Panel
        Me.PanelLinks = New System.Windows.Forms.Panel
        Me.PanelLinkControl = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.PanelPicture = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PanelPictureControl = New System.Windows.Forms.Panel
        Me.ButtonPicNext = New System.Windows.Forms.Button
        Me.ButtonPicPrev = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.PanelTextEditor = New System.Windows.Forms.Panel
        Me.PanelTextFormat = New System.Windows.Forms.Panel
        Me.ButtonUndoDelete = New System.Windows.Forms.Button
        Me.ButtonPasteLinks = New System.Windows.Forms.Button
        Me.ButtonCopyLinks = New System.Windows.Forms.Button
        Me.ButtonPastePicture = New System.Windows.Forms.Button
        Me.ButtonCopyPicture = New System.Windows.Forms.Button
        Me.ButtonDeleteToTop = New System.Windows.Forms.Button
        Me.ButtonDeleteToEnd = New System.Windows.Forms.Button
        Me.ButtonTextBold = New System.Windows.Forms.Button
        Me.ButtonTextItalic = New System.Windows.Forms.Button
        Me.ButtonTextULine = New System.Windows.Forms.Button
        Me.ButtonTextLarger = New System.Windows.Forms.Button
        Me.ButtonTextSmaller = New System.Windows.Forms.Button
        Me.ButtonFont = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.PanelClipperControl = New System.Windows.Forms.Panel
        Me.ButtonTextHelp = New System.Windows.Forms.Button
        Me.ButtonFormatBar = New System.Windows.Forms.Button
        Me.ButtonTextCancel = New System.Windows.Forms.Button
        Me.ButtonTextFlip = New System.Windows.Forms.Button
        Me.LabelClippedPicture = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.PanelTextClipper.SuspendLayout()
        Me.PanelPictureLinks.SuspendLayout()
        Me.PanelLink.SuspendLayout()
        Me.PanelLinks.SuspendLayout()
        Me.PanelLinkControl.SuspendLayout()
        Me.PanelPicture.SuspendLayout()
        Me.PanelPictureControl.SuspendLayout()
        Me.PanelTextEditor.SuspendLayout()
        Me.PanelTextFormat.SuspendLayout()
        Me.PanelClipperControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTextClipper
        '
        Me.PanelTextClipper.Controls.Add(Me.PanelPictureLinks)
        Me.PanelTextClipper.Controls.Add(Me.Splitter1)
        Me.PanelTextClipper.Controls.Add(Me.PanelTextEditor)
        Me.PanelTextClipper.Controls.Add(Me.PanelClipperControl)
        Me.PanelTextClipper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTextClipper.Location = New System.Drawing.Point(0, 0)
        Me.PanelTextClipper.Name = "PanelTextClipper"
        Me.PanelTextClipper.Size = New System.Drawing.Size(790, 667)
        Me.PanelTextClipper.TabIndex = 0
        '
        'PanelPictureLinks
        '
        Me.PanelPictureLinks.Controls.Add(Me.PanelLink)
        Me.PanelPictureLinks.Controls.Add(Me.Splitter2)
        Me.PanelPictureLinks.Controls.Add(Me.PanelPicture)
        Me.PanelPictureLinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelPictureLinks.Location = New System.Drawing.Point(483, 30)
        Me.PanelPictureLinks.Name = "PanelPictureLinks"
        Me.PanelPictureLinks.Size = New System.Drawing.Size(307, 637)
        Me.PanelPictureLinks.TabIndex = 2
        '
        'PanelLink
        '
        Me.PanelLink.Controls.Add(Me.PanelLinks)
        Me.PanelLink.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLink.Location = New System.Drawing.Point(0, 329)
        Me.PanelLink.Name = "PanelLink"
        Me.PanelLink.Size = New System.Drawing.Size(307, 308)
        Me.PanelLink.TabIndex = 2
        '
        'PanelLinks
        '
        Me.PanelLinks.Controls.Add(Me.PanelLinkControl)
        Me.PanelLinks.Controls.Add(Me.ListBox2)
        Me.PanelLinks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLinks.Location = New System.Drawing.Point(0, 0)
        Me.PanelLinks.Name = "PanelLinks"
        Me.PanelLinks.Size = New System.Drawing.Size(307, 308)
        Me.PanelLinks.TabIndex = 0
        '
        'PanelLinkControl
        '
        Me.PanelLinkControl.Controls.Add(Me.Label1)
        Me.PanelLinkControl.Controls.Add(Me.Label2)
        Me.PanelLinkControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLinkControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelLinkControl.Name = "PanelLinkControl"
        Me.PanelLinkControl.Size = New System.Drawing.Size(307, 44)
        Me.PanelLinkControl.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(307, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Hyperlinks on this page:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(304, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Double-click link label to browse"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListBox2
        '
        Me.ListBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox2.ItemHeight = 12
        Me.ListBox2.Location = New System.Drawing.Point(0, 46)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(307, 256)
        Me.ListBox2.TabIndex = 5
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 327)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(307, 2)
        Me.Splitter2.TabIndex = 1
        Me.Splitter2.TabStop = False
        '
        'PanelPicture
        '
        Me.PanelPicture.Controls.Add(Me.PictureBox1)
        Me.PanelPicture.Controls.Add(Me.PanelPictureControl)
        Me.PanelPicture.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelPicture.Location = New System.Drawing.Point(0, 0)
        Me.PanelPicture.Name = "PanelPicture"
        Me.PanelPicture.Size = New System.Drawing.Size(307, 327)
        Me.PanelPicture.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 55)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(307, 270)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'PanelPictureControl
        '
        Me.PanelPictureControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPictureControl.Controls.Add(Me.ButtonPicNext)
        Me.PanelPictureControl.Controls.Add(Me.ButtonPicPrev)
        Me.PanelPictureControl.Location = New System.Drawing.Point(3, 30)
        Me.PanelPictureControl.Name = "PanelPictureControl"
        Me.PanelPictureControl.Size = New System.Drawing.Size(300, 24)
        Me.PanelPictureControl.TabIndex = 3
        '
        'ButtonPicNext
        '
        Me.ButtonPicNext.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonPicNext.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPicNext.Image = CType(resources.GetObject("ButtonPicNext.Image"), System.Drawing.Image)
        Me.ButtonPicNext.Location = New System.Drawing.Point(151, 0)
        Me.ButtonPicNext.Name = "ButtonPicNext"
        Me.ButtonPicNext.Size = New System.Drawing.Size(23, 23)
        Me.ButtonPicNext.TabIndex = 15
        '
        'ButtonPicPrev
        '
        Me.ButtonPicPrev.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonPicPrev.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPicPrev.Image = CType(resources.GetObject("ButtonPicPrev.Image"), System.Drawing.Image)
        Me.ButtonPicPrev.Location = New System.Drawing.Point(127, 0)
        Me.ButtonPicPrev.Name = "ButtonPicPrev"
        Me.ButtonPicPrev.Size = New System.Drawing.Size(23, 23)
        Me.ButtonPicPrev.TabIndex = 14
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(480, 30)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 637)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'PanelTextEditor
        '
        Me.PanelTextEditor.Controls.Add(Me.PanelTextFormat)
        Me.PanelTextEditor.Controls.Add(Me.RichTextBox1)
        Me.PanelTextEditor.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelTextEditor.Location = New System.Drawing.Point(0, 30)
        Me.PanelTextEditor.Name = "PanelTextEditor"
        Me.PanelTextEditor.Size = New System.Drawing.Size(480, 637)
        Me.PanelTextEditor.TabIndex = 0
        '
        'PanelTextFormat
        '
        Me.PanelTextFormat.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PanelTextFormat.Controls.Add(Me.ButtonUndoDelete)
        Me.PanelTextFormat.Controls.Add(Me.ButtonPasteLinks)
        Me.PanelTextFormat.Controls.Add(Me.ButtonCopyLinks)
        Me.PanelTextFormat.Controls.Add(Me.ButtonPastePicture)
        Me.PanelTextFormat.Controls.Add(Me.ButtonCopyPicture)
        Me.PanelTextFormat.Controls.Add(Me.ButtonDeleteToTop)
        Me.PanelTextFormat.Controls.Add(Me.ButtonDeleteToEnd)
        Me.PanelTextFormat.Controls.Add(Me.ButtonTextBold)
        Me.PanelTextFormat.Controls.Add(Me.ButtonTextItalic)
        Me.PanelTextFormat.Controls.Add(Me.ButtonTextULine)
        Me.PanelTextFormat.Controls.Add(Me.ButtonTextLarger)
        Me.PanelTextFormat.Controls.Add(Me.ButtonTextSmaller)
        Me.PanelTextFormat.Controls.Add(Me.ButtonFont)
        Me.PanelTextFormat.Location = New System.Drawing.Point(320, 0)
        Me.PanelTextFormat.Name = "PanelTextFormat"
        Me.PanelTextFormat.Size = New System.Drawing.Size(160, 272)
        Me.PanelTextFormat.TabIndex = 4
        Me.PanelTextFormat.Visible = False
        '
        'ButtonUndoDelete
        '
        Me.ButtonUndoDelete.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonUndoDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonUndoDelete.Location = New System.Drawing.Point(8, 136)
        Me.ButtonUndoDelete.Name = "ButtonUndoDelete"
        Me.ButtonUndoDelete.Size = New System.Drawing.Size(144, 23)
        Me.ButtonUndoDelete.TabIndex = 32
        Me.ButtonUndoDelete.Text = "Undo Delete"
        '
        'ButtonPasteLinks
        '
        Me.ButtonPasteLinks.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonPasteLinks.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPasteLinks.Location = New System.Drawing.Point(8, 240)
        Me.ButtonPasteLinks.Name = "ButtonPasteLinks"
        Me.ButtonPasteLinks.Size = New System.Drawing.Size(144, 24)
        Me.ButtonPasteLinks.TabIndex = 30
        Me.ButtonPasteLinks.Text = "Paste links"
        '
        'ButtonCopyLinks
        '
        Me.ButtonCopyLinks.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonCopyLinks.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCopyLinks.Location = New System.Drawing.Point(8, 216)
        Me.ButtonCopyLinks.Name = "ButtonCopyLinks"
        Me.ButtonCopyLinks.Size = New System.Drawing.Size(144, 24)
        Me.ButtonCopyLinks.TabIndex = 29
        Me.ButtonCopyLinks.Text = "Copy links"
        '
        'ButtonPastePicture
        '
        Me.ButtonPastePicture.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonPastePicture.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonPastePicture.Location = New System.Drawing.Point(8, 192)
        Me.ButtonPastePicture.Name = "ButtonPastePicture"
        Me.ButtonPastePicture.Size = New System.Drawing.Size(144, 23)
        Me.ButtonPastePicture.TabIndex = 28
        Me.ButtonPastePicture.Text = "Paste picture"
        '
        'ButtonCopyPicture
        '
        Me.ButtonCopyPicture.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonCopyPicture.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonCopyPicture.Location = New System.Drawing.Point(8, 168)
        Me.ButtonCopyPicture.Name = "ButtonCopyPicture"
        Me.ButtonCopyPicture.Size = New System.Drawing.Size(144, 23)
        Me.ButtonCopyPicture.TabIndex = 27
        Me.ButtonCopyPicture.Text = "Copy picture"
        '
        'ButtonDeleteToTop
        '
        Me.ButtonDeleteToTop.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonDeleteToTop.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDeleteToTop.Location = New System.Drawing.Point(8, 88)
        Me.ButtonDeleteToTop.Name = "ButtonDeleteToTop"
        Me.ButtonDeleteToTop.Size = New System.Drawing.Size(144, 23)
        Me.ButtonDeleteToTop.TabIndex = 26
        Me.ButtonDeleteToTop.Text = "Delete to the Top"
        '
        'ButtonDeleteToEnd
        '
        Me.ButtonDeleteToEnd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonDeleteToEnd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDeleteToEnd.Location = New System.Drawing.Point(8, 112)
        Me.ButtonDeleteToEnd.Name = "ButtonDeleteToEnd"
        Me.ButtonDeleteToEnd.Size = New System.Drawing.Size(144, 23)
        Me.ButtonDeleteToEnd.TabIndex = 25
        Me.ButtonDeleteToEnd.Text = "Delete to the End"
        '
        'ButtonTextBold
        '
        Me.ButtonTextBold.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonTextBold.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextBold.Location = New System.Drawing.Point(8, 40)
        Me.ButtonTextBold.Name = "ButtonTextBold"
        Me.ButtonTextBold.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextBold.TabIndex = 19
        Me.ButtonTextBold.Text = "B"
        '
        'ButtonTextItalic
        '
        Me.ButtonTextItalic.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonTextItalic.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextItalic.Location = New System.Drawing.Point(38, 40)
        Me.ButtonTextItalic.Name = "ButtonTextItalic"
        Me.ButtonTextItalic.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextItalic.TabIndex = 21
        Me.ButtonTextItalic.Text = "I"
        '
        'ButtonTextULine
        '
        Me.ButtonTextULine.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonTextULine.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextULine.Location = New System.Drawing.Point(68, 40)
        Me.ButtonTextULine.Name = "ButtonTextULine"
        Me.ButtonTextULine.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextULine.TabIndex = 22
        Me.ButtonTextULine.Text = "U"
        '
        'ButtonTextLarger
        '
        Me.ButtonTextLarger.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonTextLarger.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextLarger.Location = New System.Drawing.Point(98, 40)
        Me.ButtonTextLarger.Name = "ButtonTextLarger"
        Me.ButtonTextLarger.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextLarger.TabIndex = 23
        Me.ButtonTextLarger.Text = "A"
        '
        'ButtonTextSmaller
        '
        Me.ButtonTextSmaller.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonTextSmaller.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextSmaller.Location = New System.Drawing.Point(128, 40)
        Me.ButtonTextSmaller.Name = "ButtonTextSmaller"
        Me.ButtonTextSmaller.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextSmaller.TabIndex = 20
        Me.ButtonTextSmaller.Text = "A"
        Me.ButtonTextSmaller.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ButtonFont
        '
        Me.ButtonFont.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ButtonFont.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonFont.Location = New System.Drawing.Point(8, 64)
        Me.ButtonFont.Name = "ButtonFont"
        Me.ButtonFont.Size = New System.Drawing.Size(144, 23)
        Me.ButtonFont.TabIndex = 24
        Me.ButtonFont.Text = "Select Font"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 32)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(480, 600)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = "Clipped article"
        '
        'PanelClipperControl
        '
        Me.PanelClipperControl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelClipperControl.Controls.Add(Me.ButtonTextHelp)
        Me.PanelClipperControl.Controls.Add(Me.ButtonFormatBar)
        Me.PanelClipperControl.Controls.Add(Me.ButtonTextCancel)
        Me.PanelClipperControl.Controls.Add(Me.ButtonTextFlip)
        Me.PanelClipperControl.Controls.Add(Me.LabelClippedPicture)
        Me.PanelClipperControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelClipperControl.Location = New System.Drawing.Point(0, 0)
        Me.PanelClipperControl.Name = "PanelClipperControl"
        Me.PanelClipperControl.Size = New System.Drawing.Size(790, 30)
        Me.PanelClipperControl.TabIndex = 0
        '
        'ButtonTextHelp
        '
        Me.ButtonTextHelp.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextHelp.Image = CType(resources.GetObject("ButtonTextHelp.Image"), System.Drawing.Image)
        Me.ButtonTextHelp.Location = New System.Drawing.Point(240, 2)
        Me.ButtonTextHelp.Name = "ButtonTextHelp"
        Me.ButtonTextHelp.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextHelp.TabIndex = 27
        '
        'ButtonFormatBar
        '
        Me.ButtonFormatBar.Image = CType(resources.GetObject("ButtonFormatBar.Image"), System.Drawing.Image)
        Me.ButtonFormatBar.Location = New System.Drawing.Point(328, 2)
        Me.ButtonFormatBar.Name = "ButtonFormatBar"
        Me.ButtonFormatBar.Size = New System.Drawing.Size(144, 23)
        Me.ButtonFormatBar.TabIndex = 26
        '
        'ButtonTextCancel
        '
        Me.ButtonTextCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextCancel.Location = New System.Drawing.Point(144, 2)
        Me.ButtonTextCancel.Name = "ButtonTextCancel"
        Me.ButtonTextCancel.Size = New System.Drawing.Size(80, 23)
        Me.ButtonTextCancel.TabIndex = 18
        Me.ButtonTextCancel.Text = "Cancel"
        '
        'ButtonTextFlip
        '
        Me.ButtonTextFlip.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonTextFlip.Location = New System.Drawing.Point(8, 2)
        Me.ButtonTextFlip.Name = "ButtonTextFlip"
        Me.ButtonTextFlip.Size = New System.Drawing.Size(128, 23)
        Me.ButtonTextFlip.TabIndex = 17
        Me.ButtonTextFlip.Text = "Show Web Page"
        '
        'LabelClippedPicture
        '
        Me.LabelClippedPicture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelClippedPicture.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelClippedPicture.Location = New System.Drawing.Point(520, 3)
        Me.LabelClippedPicture.Name = "LabelClippedPicture"
        Me.LabelClippedPicture.Size = New System.Drawing.Size(232, 18)
        Me.LabelClippedPicture.TabIndex = 0
        Me.LabelClippedPicture.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextClipper
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(790, 667)
        Me.Controls.Add(Me.PanelTextClipper)
        Me.Name = "TextClipper"
        Me.Text = "TextClipper"
        Me.PanelTextClipper.ResumeLayout(False)
        Me.PanelPictureLinks.ResumeLayout(False)
        Me.PanelLink.ResumeLayout(False)
        Me.PanelLinks.ResumeLayout(False)
        Me.PanelLinkControl.ResumeLayout(False)
        Me.PanelPicture.ResumeLayout(False)
        Me.PanelPictureControl.ResumeLayout(False)
        Me.PanelTextEditor.ResumeLayout(False)
        Me.PanelTextFormat.ResumeLayout(False)
        Me.PanelClipperControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
