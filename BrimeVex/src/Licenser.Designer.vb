Partial Class Licenser
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbMailAddress As System.Windows.Forms.TextBox
    Friend WithEvents tbComputerName As System.Windows.Forms.TextBox
    Friend WithEvents tbUserName As System.Windows.Forms.TextBox
    Friend WithEvents tbKey1 As System.Windows.Forms.TextBox
    Friend WithEvents tbKey4 As System.Windows.Forms.TextBox
    Friend WithEvents tbKey3 As System.Windows.Forms.TextBox
    Friend WithEvents tbKey2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbVersion As System.Windows.Forms.TextBox
    Friend WithEvents tbProduct As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tbMailAddress = New System.Windows.Forms.TextBox
        Me.tbComputerName = New System.Windows.Forms.TextBox
        Me.tbUserName = New System.Windows.Forms.TextBox
        Me.tbKey1 = New System.Windows.Forms.TextBox
        Me.tbKey4 = New System.Windows.Forms.TextBox
        Me.tbKey3 = New System.Windows.Forms.TextBox
        Me.tbKey2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbVersion = New System.Windows.Forms.TextBox
        Me.tbProduct = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your Computer Name:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(216, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Registered  Information:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Your User Name:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(359, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Please enter your registered mail address:"
        '
        'tbMailAddress
        '
        Me.tbMailAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbMailAddress.Location = New System.Drawing.Point(16, 272)
        Me.tbMailAddress.Name = "tbMailAddress"
        Me.tbMailAddress.Size = New System.Drawing.Size(359, 22)
        Me.tbMailAddress.TabIndex = 3
        Me.tbMailAddress.Text = ""
        '
        'tbComputerName
        '
        Me.tbComputerName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbComputerName.Location = New System.Drawing.Point(176, 160)
        Me.tbComputerName.Name = "tbComputerName"
        Me.tbComputerName.Size = New System.Drawing.Size(192, 22)
        Me.tbComputerName.TabIndex = 1
        Me.tbComputerName.TabStop = False
        Me.tbComputerName.Text = ""
        '
        'tbUserName
        '
        Me.tbUserName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbUserName.Location = New System.Drawing.Point(176, 200)
        Me.tbUserName.Name = "tbUserName"
        Me.tbUserName.Size = New System.Drawing.Size(192, 22)
        Me.tbUserName.TabIndex = 2
        Me.tbUserName.TabStop = False
        Me.tbUserName.Text = ""
        '
        'tbKey1
        '
        Me.tbKey1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbKey1.Location = New System.Drawing.Point(112, 312)
        Me.tbKey1.MaxLength = 5
        Me.tbKey1.Name = "tbKey1"
        Me.tbKey1.Size = New System.Drawing.Size(56, 22)
        Me.tbKey1.TabIndex = 4
        Me.tbKey1.Text = ""
        '
        'tbKey4
        '
        Me.tbKey4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbKey4.Location = New System.Drawing.Point(320, 312)
        Me.tbKey4.MaxLength = 5
        Me.tbKey4.Name = "tbKey4"
        Me.tbKey4.Size = New System.Drawing.Size(56, 22)
        Me.tbKey4.TabIndex = 7
        Me.tbKey4.Text = ""
        '
        'tbKey3
        '
        Me.tbKey3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbKey3.Location = New System.Drawing.Point(248, 312)
        Me.tbKey3.MaxLength = 5
        Me.tbKey3.Name = "tbKey3"
        Me.tbKey3.Size = New System.Drawing.Size(56, 22)
        Me.tbKey3.TabIndex = 6
        Me.tbKey3.Text = ""
        '
        'tbKey2
        '
        Me.tbKey2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbKey2.Location = New System.Drawing.Point(184, 312)
        Me.tbKey2.MaxLength = 5
        Me.tbKey2.Name = "tbKey2"
        Me.tbKey2.Size = New System.Drawing.Size(56, 22)
        Me.tbKey2.TabIndex = 5
        Me.tbKey2.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 312)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 23)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "License Key:"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(48, 496)
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "I agree"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(232, 496)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "I disagree"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 384)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(368, 104)
        Me.RichTextBox1.TabIndex = 99
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(40, 352)
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Next"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button4.Location = New System.Drawing.Point(272, 352)
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Cancel"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(107, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 23)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Product Activation"
        '
        'tbVersion
        '
        Me.tbVersion.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbVersion.Location = New System.Drawing.Point(176, 88)
        Me.tbVersion.Name = "tbVersion"
        Me.tbVersion.Size = New System.Drawing.Size(192, 22)
        Me.tbVersion.TabIndex = 104
        Me.tbVersion.TabStop = False
        Me.tbVersion.Text = ""
        '
        'tbProduct
        '
        Me.tbProduct.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbProduct.Location = New System.Drawing.Point(176, 48)
        Me.tbProduct.Name = "tbProduct"
        Me.tbProduct.Size = New System.Drawing.Size(192, 22)
        Me.tbProduct.TabIndex = 103
        Me.tbProduct.TabStop = False
        Me.tbProduct.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 23)
        Me.Label7.TabIndex = 101
        Me.Label7.Text = "Product Version:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 23)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "Product Name:"
        '
        'Licenser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(382, 531)
        Me.Controls.Add(Me.tbVersion)
        Me.Controls.Add(Me.tbProduct)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbKey2)
        Me.Controls.Add(Me.tbKey3)
        Me.Controls.Add(Me.tbKey4)
        Me.Controls.Add(Me.tbKey1)
        Me.Controls.Add(Me.tbUserName)
        Me.Controls.Add(Me.tbComputerName)
        Me.Controls.Add(Me.tbMailAddress)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximumSize = New System.Drawing.Size(700, 800)
        Me.MinimumSize = New System.Drawing.Size(392, 408)
        Me.Name = "Licenser"
        Me.Text = "Licenser"
        Me.ResumeLayout(False)

    End Sub

End Class
