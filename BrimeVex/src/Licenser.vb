' A dialog that shows a registration record handed in by an owning form, checks it against the
' running machine and against a mail address and four keys, and then shows a licence agreement to
' accept. The caller sets bossForm and the public fields before the form loads. Load copies those
' fields into text boxes, and their TextChanged handlers keep putting those values back. Button3
' runs the checks in a fixed order and, only when all pass, fills RichTextBox1 and enlarges the
' form. The outcome returns through DialogResult and Version: Button1 accepts, Button4 cancels,
' and Button2 ends the whole program.
Imports System.Text
Partial Public Class Licenser
    ''' <summary>
    ''' Owner used to centre this dialog and to read SpecialEmail; it must be set before Load, or
    ''' the null reference is caught there and the remaining boxes stay empty.
    ''' </summary>
    Public bossForm As Form1
    ''' <summary>
    ''' Shown in tbVersion as given; the value "Upgrade" switches on the trial check in
    ''' Button3_Click, and Button4 overwrites it with "Cancel" for the caller.
    ''' </summary>
    Public Version As String
    Public Expiration As DateTime
    ''' <summary>
    ''' Checked against Environment.MachineName, not against tbComputerName, so the box only
    ''' displays it.
    ''' </summary>
    Public ComputerName As String
    ''' <summary>
    ''' Checked against Environment.UserName in Button3_Click, not against tbUserName.
    ''' </summary>
    Public Username As String
    ''' <summary>
    ''' Must equal what is in tbMailAddress when Button3 is clicked, whether it was prefilled or
    ''' typed.
    ''' </summary>
    Public MailAddress As String
    ''' <summary>
    ''' Key1 to key4 are each compared with their own text box, so one wrong box is enough to fail.
    ''' </summary>
    Public Key1 As String
    Public Key2 As String
    Public Key3 As String
    Public key4 As String
    ''' <summary>
    ''' Compared as text with the member names of Form1.theProduct.Trial and Unspecified, so it must
    ''' hold such a name for the upgrade block to apply.
    ''' </summary>
    Public CurrentVersion As String


    ''' <summary>
    ''' Builds the agreement text and shows it in RichTextBox1; called when the checks in
    ''' Button3_Click pass and again whenever RichTextBox1's text changes.
    ''' </summary>
    Public Sub LicenseAgreement()
        ' License Information
        Dim agreement As New System.Text.StringBuilder
        agreement.Append("Electronic End User License Agreement" & vbCrLf & vbCrLf & "For One (1) Computer " & vbCrLf & vbCrLf)
        agreement.Append("NOTICE TO USER:  THIS IS A CONTRACT. BY INDICATING YOUR ACCEPTANCE BELOW, YOU ACCEPT ALL THE TERMS AND CONDITIONS OF THIS AGREEMENT. IF YOU DO NOT AGREE WITH THE TERMS AND CONDITIONS OF THIS AGREEMENT, DECLINE WHERE INSTRUCTED, AND YOU WILL NOT BE ABLE TO USE THE SOFTWARE." & vbCrLf)
        agreement.Append("This Examplesoft　Incorporated (""Examplesoft"") End User License Agreement (the ""Agreement"") accompanies software (""Software"") and related explanatory written materials (""Documentation""). The term ""Software"" shall also include any upgrades, modified versions, updates, additions, and copies of the Software licensed to you by Examplesoft. Examplesoft grants to you a nonexclusive license to use the Software and Documentation, provided that you agree to the following:" & vbCrLf)
        agreement.Append("1.	Use of the Software. " & vbCrLf & "You may--" & vbCrLf)
        agreement.Append("	1.1.	Install the Software in a single location on a hard disk or other storage device of up to the number of computers indicated in the upper left hand corner (""Permitted Number of Computers"") of this Agreement." & vbCrLf)
        agreement.Append("	1.2.	Provided the Software is configured for network use, install and use the Software on a single file server for use on a single local area network for either (but not both) of the following purposes: " & vbCrLf)
        agreement.Append("	 (a)	permanent installation onto a hard disk or other storage device of up to the Permitted Number of Computers; or " & vbCrLf)
        agreement.Append("	 (b)	use of the Software over such network, provided the number of different computers on which the Software is used does not exceed the Permitted Number of Computers. For example, if there are 100 computers connected to the server, with no more than 15 computers ever using the Software concurrently, but the Software will be used on 25 different computers at various times, the Permitted Number of Computers for which you need a license is 25. " & vbCrLf)
        agreement.Append("	1.3.	Display, modify, reproduce and distribute any photographs, clip art or other artistic works, in whole or in part, that are included with the Software (unless a specific notice to the contrary is indicated), provided such photographs, clip art or artistic works are not distributed on a stand-alone basis.  Such photographs, clip art and artistic works may not be used in the production of lewd, obscene or pornographic material. " & vbCrLf)
        agreement.Append("	1.4.	Make one backup copy of the Software, provided your backup copy is not installed or used on any computer. " & vbCrLf)
        agreement.Append("2.	Copyright.  The Software is owned by Examplesoft and its suppliers, and its structure, organization and code are the valuable trade secrets of Examplesoft and its suppliers. The Software is also protected by Canadian and International　Copyright Law and International Treaty provisions. You must treat the Software just as you would any other copyrighted material, such as a book. You may not copy the Software or the Documentation, except as set forth in the ""Use of the Software"" section. Any copies that you are permitted to make pursuant to this Agreement must contain the same copyright and other proprietary notices that appear on or in the Software. You agree not to modify, adapt or translate the Software. You also agree not to reverse engineer, decompile, disassemble or otherwise attempt to discover the source code of the Software. Trademarks shall be used in accordance with accepted trademark practice, including identification of trademark owner's name. Trademarks can only be used to identify printed output produced by the Software. Such use of any trademark does not give you any rights of ownership in that trademark. Except as stated above, this Agreement does not grant you any intellectual property rights in the Software." & vbCrLf & vbCrLf)
        agreement.Append("3.	Transfer.  You may not rent, lease, sublicense or lend the Software or Documentation. You may, however, transfer all your rights to use the Software to another person or legal entity provided (1) that you transfer this Agreement, the Software, including all copies, updates and prior versions and all copies of font software converted into other formats, and all Documentation to such person or entity, (2) that you retain no copies, including copies stored on a computer, and (3) that the receiving party accept the terms and conditions of this Agreement. " & vbCrLf)
        agreement.Append("4.	Multiple Environment Software/Multiple Language Software/Dual Media Software/Multiple Copies/Upgrades.  If the Software includes, or, in connection with the acquisition of the Software you receive, two or more operating environment versions of the Software (e.g., Macintosh and Windowsｮ ), two or more language translation versions of the Software, the same Software on two or more media (e.g., diskettes and a CD-ROM), and/or you otherwise receive two or more copies of the Software, the total aggregate number of computers on which all versions of the Software are used may not exceed the Permitted Number of Computers. You may make one back-up copy, in accordance with the terms of this Agreement, for each version of the Software you use. You may not rent, lease, sublicense, lend or transfer versions or copies of the Software you do not use, or Software contained on any unused media, except as part of the permanent transfer of all Software and Documentation as described above. If you acquire an upgrade or update for Software, you may use the previous version for ninety (90) days after you receive the new version in order to assist you in the transition to the new version, after which time you no longer have a license to use the previous version. " & vbCrLf & vbCrLf)
        agreement.Append("5.	Limited Warranty.  Examplesoft warrants to you that the Software will perform substantially in accordance with the Documentation for the ninety (90) day period following your receipt of the Software. To make a warranty claim, you must return the Software to the location where you obtained it along with a copy of your sales receipt within such ninety (90) day period. If the Software does not perform substantially in accordance with the Documentation, the entire and exclusive liability and remedy shall be limited to either, at Examplesoft's option, the replacement of the Software or the refund of the license fee you paid for the Software. Examplesoft AND ITS SUPPLIERS DO NOT AND CANNOT WARRANT THE PERFORMANCE OR RESULTS YOU MAY OBTAIN BY USING THE SOFTWARE OR DOCUMENTATION. THE FOREGOING STATES THE SOLE AND EXCLUSIVE REMEDIES FOR Examplesoft' OR ITS SUPPLIERS' BREACH OF WARRANTY. EXCEPT FOR THE FOREGOING LIMITED WARRANTY, Examplesoft AND ITS SUPPLIERS MAKE NO WARRANTIES, EXPRESS OR IMPLIED, AS TO NONINFRINGEMENT OF THIRD PARTY RIGHTS, MERCHANTABILITY, OR FITNESS FOR ANY PARTICULAR PURPOSE. Some regions or jurisdictions do not allow the exclusion of implied warranties or limitations on how long an implied warranty may last, so the above limitations may not apply to you. To the extent permissible, any implied warranties are limited to ninety (90) days. This warranty gives you specific legal rights. You may have other rights which vary from region to region or jurisdiction to jurisdiction. For further warranty information, please contact Examplesoft's Customer Support Department." & vbCrLf)
        agreement.Append("6.	Limitation of Liability.  IN NO EVENT WILL Examplesoft OR ITS SUPPLIERS BE LIABLE TO YOU FOR ANY CONSEQUENTIAL, INCIDENTAL OR SPECIAL DAMAGES, INCLUDING ANY LOST PROFITS OR LOST SAVINGS, EVEN IF AN Examplesoft REPRESENTATIVE HAS BEEN ADVISED OF THE POSSIBILITY OF SUCH DAMAGES, OR FOR ANY CLAIM BY ANY THIRD PARTY." & vbCrLf)
        agreement.Append("7.	Governing Law and General Provisions.  This Agreement will be governed by the laws in force in the Province of Ontario excluding the application of its conflicts of law rules. This Agreement will not be governed by the United Nations Convention on Contracts for the International Sale of Goods, the application of which is expressly excluded. If any part of this Agreement is found void and unenforceable, it will not affect the validity of the balance of the Agreement, which shall remain valid and enforceable according to its terms. You agree that the Software will not be shipped, transferred or exported into any country or used in any manner prohibited by the Canadian Export Administration Act or any other export laws, restrictions or regulations. This Agreement shall automatically terminate upon failure by you to comply with its terms. This Agreement may only be modified in writing signed by an authorized officer of Examplesoft." & vbCrLf & vbCrLf)
        agreement.Append("8.	Notice to Government End Users. The Software and Documentation are ""Commercial Items,"" as that term is defined at 48 C.F.R. ｧ2.101, consisting of ""Commercial Computer Software"" and ""Commercial Computer Software Documentation,"" as such terms are used in 48 C.F.R. ｧ12.212 or 48 C.F.R. ｧ227.7202, as applicable. Consistent with 48 C.F.R. ｧ12.212 or 48 C.F.R. ｧｧ227.7202-1 through 227.7202-4, as applicable, the Commercial Computer Software and Commercial Computer Software Documentation are being licensed to Canadian Government end users (A) only as Commercial Items and (B) with only those rights as are granted to all other end users pursuant to the terms and conditions herein. Unpublished-rights reserved under the copyright laws of the Canada. Examplesoft Incorporated, 100 Sample Road, Sampletown, ON A1A1A1." & vbCrLf & vbCrLf)
        agreement.Append("Microsoft, Windows, .NET Framework and Internet Explorer are either a registered trademark or a trademark of Microsoft Corporation.")
        ' Assigning Text replaces the whole contents, so repeated calls never stack copies of the
        ' agreement.
        RichTextBox1.Text = agreement.ToString
    End Sub
    Private Sub Licenser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Centres on the owner using this form's size before the resizes below, e.g. owner Top
            ' 100 and Height 600, dialog Height 400 gives 100 + 300 - 200 = 200.
            Top = (bossForm.Top + (bossForm.Height / 2)) - (Height / 2)
            Left = (bossForm.Left + (bossForm.Width / 2)) - (Width / 2)
            Height = 408
            ' Cuts the form off 30 pixels below Button3, so controls placed lower stay out of view
            ' until Button3_Click grows it; this replaces the 408 just set.
            Height = Button3.Top + Button3.Height + 30
            ' Width ends 30 pixels to the right of tbProduct, using tbProduct as the rightmost
            ' edge of the layout.
            Width = tbProduct.Left + tbProduct.Width + 30
            tbProduct.Text = "Internet My-way"
            tbVersion.Text = Version
            tbComputerName.Text = ComputerName
            tbUserName.Text = Username
            ' Only when the owner's SpecialEmail is set are the mail address and keys prefilled;
            ' otherwise the user must type them to match.
            If bossForm.SpecialEmail Then
                tbMailAddress.Text = MailAddress
                tbKey1.Text = Key1
                tbKey2.Text = Key2
                tbKey3.Text = Key3
                tbKey4.Text = key4
            End If
        Catch ex As Exception
            ' An exception here leaves every box after the failing step unfilled, while the form
            ' still opens.
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Set before any check, so the form grows down to Button1 even when a check below fails.
        Height = Button1.Top + Button1.Height + 30
        ' VB evaluates left to right as (ComputerName = MachineName) = False, so this is true on a
        ' mismatch, e.g. "PC1" vs "PC2" gives False = False, which is True.
        If ComputerName = Environment.MachineName = False Then
            MsgBox("Registered computer name does not match with your environment.")
        ElseIf Username = Environment.UserName = False Then
            MsgBox("Registered user name does not match with your environment.")
        ElseIf MailAddress = tbMailAddress.Text = False Then
            MsgBox("Entered mail address does not match with registered mail address.")
        ElseIf Key1 = tbKey1.Text = False Or Key2 = tbKey2.Text = False Or Key3 = tbKey3.Text = False Or key4 = tbKey4.Text = False Then
            MsgBox("Entered license key does not with supplied license key.")
        ElseIf Version = "Upgrade" And (CurrentVersion = Form1.theProduct.Trial.ToString Or CurrentVersion = Form1.theProduct.Unspecified.ToString) Then
            MsgBox("Trial version cannot be upgraded")
        Else
            ' Reached only after all checks pass; the form grows to a fixed 560 so the agreement
            ' and accept button show.
            LicenseAgreement()
            Height = 560
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Button1 also ends the dialog and hides the form, and the caller reads Version, so "Cancel"
        ' in Version is what separates a cancel from an agreement. Hide keeps the form and its
        ' fields for the caller to read.
        Version = "Cancel"
        ' Setting DialogResult on a form shown with ShowDialog closes the modal loop and returns
        ' Cancel to the caller.
        DialogResult = DialogResult.Cancel
        Hide()
    End Sub

    ''' <summary>
    ''' Button2's End stops the whole application at once, so no DialogResult reaches the caller and
    ''' any code after ShowDialog never runs.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    ''' <summary>
    ''' Any edit is overwritten with the stored ComputerName, so the box only ever shows the
    ''' registered value.
    ''' </summary>
    Private Sub tbComputerName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbComputerName.TextChanged
        tbComputerName.Text = ComputerName
    End Sub
    ''' <summary>
    ''' Same as tbComputerName: edits give way to the stored Username.
    ''' </summary>
    Private Sub tbUserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUserName.TextChanged
        tbUserName.Text = Username
    End Sub

    ''' <summary>
    ''' Keeps the product name fixed at the literal that Load also sets.
    ''' </summary>
    Private Sub tbProduct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbProduct.TextChanged
        tbProduct.Text = "Internet My-way"
    End Sub

    ''' <summary>
    ''' Restores Version on any edit; changing Version later in Button4 does not refresh the box, as
    ''' no TextChanged fires then.
    ''' </summary>
    Private Sub tbVersion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVersion.TextChanged
        tbVersion.Text = Version
    End Sub
    ''' <summary>
    ''' Any edit to the agreement is replaced by rebuilding the full text.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        LicenseAgreement()
    End Sub
    ''' <summary>
    ''' This ends the dialog and hides the form, so Version keeps the value the caller set.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Returns OK with Version unchanged, so the caller can tell acceptance from Button4's
        ' "Cancel".
        DialogResult = DialogResult.OK
        Hide()
    End Sub
End Class
