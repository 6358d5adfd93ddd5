' Dialog that asks the user to confirm a keyword, either picked from saved favorites or typed new.
' The caller must set bossForm before showing it, because Load reads it. The caller may also set
' CurrentKeyword to prefill the choice. Typing or choosing flips the matching radio button. The
' button then stores ConfirmedKeyword and DontAsk, sets OK and hides the dialog, so the caller can
' read those fields afterwards.
Partial Public Class KeywordAlert

    Public bossForm As Form1
    Public ConfirmedKeyword As String = Nothing
    Public CurrentKeyword As String
    Public DontAsk As Boolean = False

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private Sub KeywordAlert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centers the dialog over bossForm. With Top 100, Height 600 and a dialog Height of 200,
        ' the result is 100 + 300 - 100 = 300.
        Me.Top = bossForm.Top + bossForm.Height / 2 - Me.Height / 2

        Me.Left = bossForm.Left + bossForm.Width / 2 - Me.Width / 2

        ' ToUpper makes the placeholder check ignore case, so "keyword" is treated the same as
        ' having no keyword.
        If CurrentKeyword Is Nothing OrElse CurrentKeyword.ToUpper = "KEYWORD" Then
            LabelConfirmCurrentKeyword.Visible = False
            cbDontAsk.Visible = True
            ComboBox1.Text = ""
        Else
            ComboBox1.Text = CurrentKeyword
            LabelConfirmCurrentKeyword.Visible = True
            cbDontAsk.Visible = True
        End If

        LabelError.Visible = False

        If Me.bossForm.DefaultSite IsNot Nothing AndAlso Me.bossForm.DefaultSite.FavoriteLabels IsNot Nothing Then

            For i As Integer = 0 To Me.bossForm.DefaultSite.FavoriteLabels.Length - 1
                ComboBox1.Items.Add(Me.bossForm.DefaultSite.FavoriteLabels(i))
            Next

        End If

        TextBox1.Text = ""

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        rbUseNew.Checked = True

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        rbUseFromSaved.Checked = True

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' DontAsk is recorded even when the check below fails and the dialog stays open.
        DontAsk = cbDontAsk.Checked

        ' If neither radio button is checked, the click does nothing and shows no error.
        If rbUseFromSaved.Checked Then

            ' The combo's Text is checked, not its selection, so text typed into the combo also
            ' counts.
            If ComboBox1.Text = "" Then

                LabelError.Visible = True
                Exit Sub

            Else

                ConfirmedKeyword = ComboBox1.Text
                Me.DialogResult = DialogResult.OK
                Me.Hide()

            End If

        End If

        If rbUseNew.Checked Then

            If TextBox1.Text = "" Then

                LabelError.Visible = True
                Exit Sub

            Else

                ConfirmedKeyword = TextBox1.Text
                Me.DialogResult = DialogResult.OK
                Me.Hide()

            End If

        End If

    End Sub
End Class
