Partial Class ACLThread
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents rtfBox As System.Windows.Forms.RichTextBox

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.rtfBox = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'rtfBox
        '
        Me.rtfBox.Location = New System.Drawing.Point(0, 0)
        Me.rtfBox.Name = "rtfBox"
        ' Large enough that pasting an address never scrolls it: under Mono, scrolling a box of a
        ' form made on a download thread can hang the X connection.
        Me.rtfBox.Size = New System.Drawing.Size(1024, 768)
        Me.rtfBox.TabIndex = 0
        '
        'ACLThread
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(120, 51)
        Me.ControlBox = False
        Me.Controls.Add(Me.rtfBox)
        Me.MaximizeBox = False
        Me.Name = "ACLThread"
        Me.Opacity = 0.05
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
