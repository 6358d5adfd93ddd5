<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelApplication As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelBuildNo As System.Windows.Forms.Label
    Friend WithEvents LabelProducer As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelLicensee As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BuynowButton As System.Windows.Forms.Button
    Friend WithEvents NothanksButton As System.Windows.Forms.Button
    Friend WithEvents ExpireMessage As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents LabelLicenseNumber As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormAbout))
        Me.OKButton = New System.Windows.Forms.Button
        Me.BuynowButton = New System.Windows.Forms.Button
        Me.NothanksButton = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelApplication = New System.Windows.Forms.Label
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelBuildNo = New System.Windows.Forms.Label
        Me.LabelProducer = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelLicensee = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ExpireMessage = New System.Windows.Forms.Label
        Me.LabelLicenseNumber = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.Color.Silver
        Me.OKButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OKButton.Location = New System.Drawing.Point(240, 280)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(96, 32)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "OK"
        '
        'BuynowButton
        '
        Me.BuynowButton.BackColor = System.Drawing.Color.Silver
        Me.BuynowButton.Enabled = False
        Me.BuynowButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BuynowButton.Location = New System.Drawing.Point(72, 280)
        Me.BuynowButton.Name = "BuynowButton"
        Me.BuynowButton.Size = New System.Drawing.Size(120, 32)
        Me.BuynowButton.TabIndex = 6
        Me.BuynowButton.Text = "Buy Now"
        Me.BuynowButton.Visible = False
        '
        'NothanksButton
        '
        Me.NothanksButton.BackColor = System.Drawing.Color.Silver
        Me.NothanksButton.Enabled = False
        Me.NothanksButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NothanksButton.Location = New System.Drawing.Point(376, 280)
        Me.NothanksButton.Name = "NothanksButton"
        Me.NothanksButton.Size = New System.Drawing.Size(120, 32)
        Me.NothanksButton.TabIndex = 7
        Me.NothanksButton.Text = "No Thanks"
        Me.NothanksButton.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(125, 125)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(184, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Application:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(184, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Version:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(184, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 23)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Build No.:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(184, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 23)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Procuder:"
        '
        'LabelApplication
        '
        Me.LabelApplication.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelApplication.Location = New System.Drawing.Point(312, 16)
        Me.LabelApplication.Name = "LabelApplication"
        Me.LabelApplication.Size = New System.Drawing.Size(240, 23)
        Me.LabelApplication.TabIndex = 13
        Me.LabelApplication.Text = "Internet My-way"
        '
        'LabelVersion
        '
        Me.LabelVersion.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(312, 48)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(240, 23)
        Me.LabelVersion.TabIndex = 14
        '
        'LabelBuildNo
        '
        Me.LabelBuildNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBuildNo.Location = New System.Drawing.Point(312, 88)
        Me.LabelBuildNo.Name = "LabelBuildNo"
        Me.LabelBuildNo.Size = New System.Drawing.Size(240, 23)
        Me.LabelBuildNo.TabIndex = 15
        Me.LabelBuildNo.Text = "1.00.0826"
        '
        'LabelProducer
        '
        Me.LabelProducer.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelProducer.Location = New System.Drawing.Point(312, 128)
        Me.LabelProducer.Name = "LabelProducer"
        Me.LabelProducer.Size = New System.Drawing.Size(240, 23)
        Me.LabelProducer.TabIndex = 16
        Me.LabelProducer.Text = "Sample Software Co."
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(184, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(368, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Copyrights:   Sample Software Co., all rights reserved"
        '
        'LabelLicensee
        '
        Me.LabelLicensee.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLicensee.Location = New System.Drawing.Point(312, 168)
        Me.LabelLicensee.Name = "LabelLicensee"
        Me.LabelLicensee.Size = New System.Drawing.Size(240, 16)
        Me.LabelLicensee.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(184, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 23)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Licensed to:"
        '
        'ExpireMessage
        '
        Me.ExpireMessage.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ExpireMessage.ForeColor = System.Drawing.Color.Red
        Me.ExpireMessage.Location = New System.Drawing.Point(72, 320)
        Me.ExpireMessage.Name = "ExpireMessage"
        Me.ExpireMessage.Size = New System.Drawing.Size(456, 16)
        Me.ExpireMessage.TabIndex = 20
        Me.ExpireMessage.Text = "Thank you for trying the product. The trial period has expired."
        Me.ExpireMessage.Visible = False
        '
        'LabelLicenseNumber
        '
        Me.LabelLicenseNumber.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelLicenseNumber.Location = New System.Drawing.Point(184, 208)
        Me.LabelLicenseNumber.Name = "LabelLicenseNumber"
        Me.LabelLicenseNumber.Size = New System.Drawing.Size(360, 23)
        Me.LabelLicenseNumber.TabIndex = 21
        Me.LabelLicenseNumber.Text = "License Number:"
        '
        'FormAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(574, 347)
        Me.Controls.Add(Me.LabelLicenseNumber)
        Me.Controls.Add(Me.ExpireMessage)
        Me.Controls.Add(Me.LabelLicensee)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelProducer)
        Me.Controls.Add(Me.LabelBuildNo)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelApplication)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.NothanksButton)
        Me.Controls.Add(Me.BuynowButton)
        Me.Controls.Add(Me.OKButton)
        Me.Name = "FormAbout"
        Me.Text = "About Internet My-way"
        Me.ResumeLayout(False)

    End Sub

End Class
