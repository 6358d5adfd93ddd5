''' <summary>
''' For a Supervisor licence: the supervisor picks the edition used for this session
''' (licenseOnProduct) and the one stored in the site tree (licenseOnSite).
''' </summary>
Public Class Supervisor
    Inherits System.Windows.Forms.Form

    Public bossForm As Form1
    ''' <summary>
    ''' These two are set only by OK; if the form closes any other way, they keep the enum's zero
    ''' value.
    ''' </summary>
    Public licenseOnProduct As Form1.theProduct
    Public licenseOnSite As Form1.theProduct
    Friend ComboBoxProduct As New ComboBox
    Friend ComboBoxSite As New ComboBox
    ''' <summary>
    ''' WithEvents is what lets ButtonOK_Click hook the button through its Handles clause.
    ''' </summary>
    Friend WithEvents ButtonOK As New Button

    Public Sub New()
        MyBase.New()
        Text = "Supervisor"
        ClientSize = New Size(300, 110)
        Dim labelProduct As New Label
        labelProduct.Text = "This session:"
        labelProduct.SetBounds(5, 10, 110, 20)
        Dim labelSite As New Label
        labelSite.Text = "Site tree:"
        labelSite.SetBounds(5, 40, 110, 20)
        ComboBoxProduct.SetBounds(120, 8, 170, 21)
        ComboBoxSite.SetBounds(120, 38, 170, 21)
        For Each cb As ComboBox In New ComboBox() {ComboBoxProduct, ComboBoxSite}
            cb.DropDownStyle = ComboBoxStyle.DropDownList
            ' Enum.GetNames gives the names in order of their values, so the list order follows
            ' the enum's value order.
            cb.Items.AddRange([Enum].GetNames(GetType(Form1.theProduct)))
            ' Both lists open on SuperVisor, whose numeric value is used as the list position.
            cb.SelectedIndex = Form1.theProduct.SuperVisor
        Next
        ButtonOK.Text = "OK"
        ButtonOK.SetBounds(215, 75, 75, 25)
        Controls.AddRange(New Control() {labelProduct, labelSite, ComboBoxProduct, ComboBoxSite, ButtonOK})
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' The position is cast straight back to the enum, so position n reads as value n, matching
        ' how the lists were filled.
        licenseOnProduct = CType(ComboBoxProduct.SelectedIndex, Form1.theProduct)
        licenseOnSite = CType(ComboBoxSite.SelectedIndex, Form1.theProduct)
        Close()
    End Sub
End Class
