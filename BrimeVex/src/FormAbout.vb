''' <summary>
''' Shows an About box centred over the owning Form1, filling its labels from the public fields and
''' from the owner's four license key parts. The caller must set bossForm, Version, Licensee and
''' Expired before the form loads. Expired decides which buttons appear. Every button path hides the
''' form with DialogResult OK, except No thanks, which ends the application.
''' </summary>
Public Class FormAbout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before showing, because Load reads its position and key parts; the centering
    ''' lines sit outside the Try, so Nothing there fails unhandled.
    ''' </summary>
    Public bossForm As Form1

    Public Version As String
    Public Licensee As String
    Public Expired As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FormAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Center the form in the bossForm
        Me.Top = bossForm.Top + bossForm.Height / 2 - Me.Height / 2
        Me.Left = bossForm.Left + bossForm.Width / 2 - Me.Width / 2

        Try
            LabelVersion.Text = Version
            LabelLicensee.Text = Licensee
            LabelBuildNo.Text = Application.ProductVersion
            LabelLicenseNumber.Text = "License Number: " & bossForm.Key1 & "-" & bossForm.Key2 & "-" & bossForm.Key3 & "-" & bossForm.key4
            ' The expired set and the OK button are toggled oppositely, so exactly one way to
            ' close is offered.
            If Expired Then
                ExpireMessage.Visible = True
                BuynowButton.Visible = True
                BuynowButton.Enabled = True
                NothanksButton.Visible = True
                NothanksButton.Enabled = True

                OKButton.Visible = False
                OKButton.Enabled = False
            Else
                ExpireMessage.Visible = False
                BuynowButton.Visible = False
                BuynowButton.Enabled = False
                NothanksButton.Visible = False
                NothanksButton.Enabled = False

                OKButton.Visible = True
                OKButton.Enabled = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub BuynowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuynowButton.Click

        ' Go buy now button is clicked
        Dim inst As New BrimeVex.OnePageBrowser
        inst.PageToView = "http://www.samplesoftware.example/BrimeVex/download1.htm"
        ' ShowDialog blocks until the browser window closes, and only then does this form hide.
        inst.ShowDialog()
        Me.DialogResult = DialogResult.OK
        Me.Hide()

    End Sub

    ' No thanks button click
    Private Sub NothanksButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NothanksButton.Click
        End
    End Sub
End Class
