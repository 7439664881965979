Imports SpiderPuller.ActivationCode

Public Class LicenceTests

    Private Sub EmptyRegistry()
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SYSTEM\Setup\AllowStart\SamSs\Sps12Data", False)
    End Sub

    <Fact>
    Public Sub NotActivatedAtStartAsksToActivateAndKeepsContinueDisabled()
        EmptyRegistry()
        Ui.Run(Sub()
                   Dim Form As New frmRegistration
                   Ui.AnswerMessage(DialogResult.Yes)
                   Form.Show()
                   Ui.Await(Function() Ui.Messages.Count = 1)
                   Assert.Equal("Do you want Activate SpiderPuller Right Now?", Ui.Messages(0))
                   Assert.Equal("Not Activated", Form.lblStatus.Text)
                   Assert.False(Form.cmdContinue.Enabled)
                   Assert.Equal(0, Form.Controls.GetChildIndex(Form.pnlActivate))
               End Sub)
    End Sub

End Class
