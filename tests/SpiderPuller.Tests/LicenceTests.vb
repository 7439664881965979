Imports SpiderPuller.ActivationCode

''' <summary>
''' Drives the registration form with its activation registry key emptied, then checks the prompts,
''' the status text and which buttons are enabled.
''' </summary>
Public Class LicenceTests

    Private Sub EmptyRegistry()
        ' Passing False means no error is raised when the key is already absent, so each test
        ' starts from an empty key whether or not an earlier run created it.
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SYSTEM\Setup\AllowStart\SamSs\Sps12Data", False)
    End Sub

    <Fact>
    Public Sub NotActivatedAtStartAsksToActivateAndKeepsContinueDisabled()
        EmptyRegistry()
        Ui.Run(Sub()
                   Dim Form As New frmRegistration
                   ' Yes is set before Show, so the activation question raised while the form
                   ' opens gets that answer.
                   Ui.AnswerMessage(DialogResult.Yes)
                   Form.Show()
                   Ui.Await(Function() Ui.Messages.Count = 1)
                   Assert.Equal("Do you want Activate SpiderPuller Right Now?", Ui.Messages(0))
                   Assert.Equal("Not Activated", Form.lblStatus.Text)
                   Assert.False(Form.cmdContinue.Enabled)
                   ' Child index 0 is the front of the z-order, so the activate panel sits on top.
                   Assert.Equal(0, Form.Controls.GetChildIndex(Form.pnlActivate))
               End Sub)
    End Sub

    <Fact>
    Public Sub ActivationWithoutEmailIsRefusedThenTheServerRefusesActivationRegistrationAndAWrongKey()
        EmptyRegistry()
        Ui.Run(Sub()
                   Dim Form As New frmRegistration
                   Ui.AnswerMessage(DialogResult.Yes)
                   Form.Show()
                   Form.cmdActivate.PerformClick()
                   Ui.AnswerMessage(DialogResult.OK)
                   Form.cmdBeginActivation.PerformClick()
                   Assert.Equal("E-mail address is Required for Product Activation", Ui.Messages.Last())

                   Form.txtEmail.Text = "user@gardenseeds.example"
                   Ui.AnswerMessage(DialogResult.OK)
                   Form.cmdBeginActivation.PerformClick()
                   ' The first server answer is awaited by the button's text turning to Register.
                   ' The refusal leaves the form not activated.
                   Ui.Await(Function() Form.cmdBeginActivation.Text = "Register")
                   Assert.StartsWith("Refused", Ui.Messages.Last())
                   Assert.Equal("Not Activated", Form.lblStatus.Text)
                   Assert.False(Form.cmdContinue.Enabled)

                   Ui.AnswerMessage(DialogResult.OK)
                   Form.cmdBeginActivation.PerformClick()
                   ' The second click, now on Register, also ends in a refusal, by which time four
                   ' messages have been shown.
                   Ui.Await(Function() Ui.Messages.Count = 4 AndAlso Form.cmdBeginActivation.Text = "Register")
                   Assert.StartsWith("Refused", Ui.Messages.Last())

                   ' The key screen needs a pending registration, which the server never grants.
                   Dim Act As New CodeGen("ACTIVATION_SECRET_PLACEHOLDER") With {.ApplicationName = "SpiderPuller"}
                   Ui.AnswerMessage(DialogResult.OK)
                   ' Register, called directly with a malformed code, reports the invalid code and
                   ' leaves the status at not activated.
                   Act.Register("not-a-key")
                   Assert.Equal("Invalid Registration Code !", Ui.Messages.Last())
                   Assert.Equal("Not Activated", Act.CheckStatus())
               End Sub)
    End Sub

    <Fact>
    Public Sub BuyNowOpensTheStoreAndCloseEndsTheProgram()
        EmptyRegistry()
        Ui.Run(Sub()
                   Dim Form As New frmRegistration
                   Ui.AnswerMessage(DialogResult.No)
                   Form.Show()
                   ' The blank background picture keeps the designer's size, so it covers the panels.
                   Assert.Equal(New Size(480, 480), Form.picBuyNow.Size)
                   ' The mark separates the addresses opened by this click from any opened
                   ' earlier.
                   Dim Mark As Integer = OpenedMark()
                   Form.cmdBuyNow.PerformClick()
                   Ui.Await(Function() Opened(Mark).Length = 1)
                   Assert.Equal("http://www.vendor.example/store", Opened(Mark)(0))
                   Form.cmdClose.PerformClick()
                   ' After Close is clicked, the test waits until the form is no longer visible.
                   Ui.Await(Function() Not Form.Visible)
               End Sub)
    End Sub

End Class
