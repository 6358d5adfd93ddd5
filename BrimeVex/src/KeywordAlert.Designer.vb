Partial Public Class KeywordAlert
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbUseFromSaved As System.Windows.Forms.RadioButton
    Friend WithEvents rbUseNew As System.Windows.Forms.RadioButton
    Friend WithEvents LabelConfirmCurrentKeyword As System.Windows.Forms.Label
    Friend WithEvents cbDontAsk As System.Windows.Forms.CheckBox
    Friend WithEvents LabelError As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbUseNew = New System.Windows.Forms.RadioButton
        Me.rbUseFromSaved = New System.Windows.Forms.RadioButton
        Me.LabelError = New System.Windows.Forms.Label
        Me.LabelConfirmCurrentKeyword = New System.Windows.Forms.Label
        Me.cbDontAsk = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.Location = New System.Drawing.Point(16, 72)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(344, 23)
        Me.ComboBox1.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(16, 136)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(344, 22)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ""
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(264, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Use This"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Saved Keywords"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "New Keyword"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbUseNew)
        Me.GroupBox1.Controls.Add(Me.rbUseFromSaved)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 80)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Use"
        '
        'rbUseNew
        '
        Me.rbUseNew.Location = New System.Drawing.Point(32, 48)
        Me.rbUseNew.Name = "rbUseNew"
        Me.rbUseNew.Size = New System.Drawing.Size(112, 24)
        Me.rbUseNew.TabIndex = 1
        Me.rbUseNew.Text = "New Keyword"
        '
        'rbUseFromSaved
        '
        Me.rbUseFromSaved.Checked = True
        Me.rbUseFromSaved.Location = New System.Drawing.Point(32, 24)
        Me.rbUseFromSaved.Name = "rbUseFromSaved"
        Me.rbUseFromSaved.Size = New System.Drawing.Size(168, 24)
        Me.rbUseFromSaved.TabIndex = 0
        Me.rbUseFromSaved.TabStop = True
        Me.rbUseFromSaved.Text = "from Saved Keywords"
        '
        'LabelError
        '
        Me.LabelError.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelError.ForeColor = System.Drawing.Color.Red
        Me.LabelError.Location = New System.Drawing.Point(16, 264)
        Me.LabelError.Name = "LabelError"
        Me.LabelError.Size = New System.Drawing.Size(349, 16)
        Me.LabelError.TabIndex = 6
        Me.LabelError.Text = "Choose from Saved Keywords or type a new one."
        Me.LabelError.Visible = False
        '
        'LabelConfirmCurrentKeyword
        '
        Me.LabelConfirmCurrentKeyword.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelConfirmCurrentKeyword.ForeColor = System.Drawing.Color.Blue
        Me.LabelConfirmCurrentKeyword.Location = New System.Drawing.Point(24, 16)
        Me.LabelConfirmCurrentKeyword.Name = "LabelConfirmCurrentKeyword"
        Me.LabelConfirmCurrentKeyword.Size = New System.Drawing.Size(344, 23)
        Me.LabelConfirmCurrentKeyword.TabIndex = 7
        Me.LabelConfirmCurrentKeyword.Text = "Keyword has not been changed for this site."
        Me.LabelConfirmCurrentKeyword.Visible = False
        '
        'cbDontAsk
        '
        Me.cbDontAsk.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbDontAsk.ForeColor = System.Drawing.Color.Blue
        Me.cbDontAsk.Location = New System.Drawing.Point(24, 288)
        Me.cbDontAsk.Name = "cbDontAsk"
        Me.cbDontAsk.Size = New System.Drawing.Size(176, 16)
        Me.cbDontAsk.TabIndex = 8
        Me.cbDontAsk.Text = "Don't ask me again."
        Me.cbDontAsk.Visible = False
        '
        'KeywordAlert
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(382, 315)
        Me.Controls.Add(Me.cbDontAsk)
        Me.Controls.Add(Me.LabelConfirmCurrentKeyword)
        Me.Controls.Add(Me.LabelError)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Name = "KeywordAlert"
        Me.Text = "KeywordAlert"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
