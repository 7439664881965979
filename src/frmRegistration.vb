Public Class frmRegistration

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private ObjAct As ActivationCode.CodeGen
    Private Tick As Integer

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmRegistration)
    End Sub

    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.pnlActivate.SendToBack() 'Place pnlActivate on the bottom
        Me.pnlRegister.SendToBack() 'Place pnlRegister on the bottom

        Me.pnlRegister.Top = Me.pnlActivate.Top
        Me.pnlRegister.Left = Me.pnlActivate.Left

        ObjAct = New ActivationCode.CodeGen("ACTIVATION_SECRET_PLACEHOLDER")

        'Add handler
        AddHandler ObjAct.Status, AddressOf Status

        'Set Properties
        With ObjAct
            .ActivationURL = "http://www.vendor.example/store/activate.php"
            .RegistrationURL = "http://www.vendor.example/store/register.php"
            .ApplicationName = "SpiderPuller"
            .ApplicationVersion = "1.00"
            .TrialLimit = 15
        End With
        Call CheckStatus()
    End Sub

    Private Sub Status(ByVal Message As String)
        Select Case Message
            Case "Activated"

                txtEmail.Enabled = True 'Enable the email address textbox
                Me.cmdBeginActivation.Enabled = True 'Enable the Activate/Register button
                Me.cmdBeginActivation.Text = "Activate" 'Set Text of the enable button to Activate

                Me.pnlActivate.SendToBack() 'Put Activate panel to back
                Me.tmrContinue.Enabled = True 'Activate the Timer
                Tick = 0 'Set ticks to zero

                Call CheckStatus() 'Check Status, so that, Continue button will work properly

            Case "Registered" 'When the product is registered

                Me.txtKey.Enabled = True 'Enable the Registration Key Textbox
                Me.cmdRegister.Enabled = True 'Enable the Register button
                Me.pnlRegister.SendToBack() 'Force The registration panel to back

                Me.tmrContinue.Enabled = True 'Enable the timer
                Tick = 0 'Set ticks to zero

                Call CheckStatus() 'Check Status, so that, Continue button will work properly

            Case "Registration Failed"

                Me.txtKey.Enabled = True 'Enable the Registration Key Textbox
                Me.cmdRegister.Enabled = True 'Enable the Register button

            Case "Waiting for E-mail"

                Me.txtEmail.Enabled = True 'Enable the email address textbox
                Me.cmdBeginActivation.Enabled = True 'Enable the Activate/Register button
                Me.cmdBeginActivation.Text = "Enter Key" 'Change the text to Enter Key

                Me.pnlActivate.SendToBack() 'Put Activate panel to back
                Me.tmrContinue.Enabled = True 'Activate the Timer
                Tick = 0 'Set ticks to zero

                Call CheckStatus() 'Check Status, so that, Continue button will work properly

            Case "Activation Error"

                Me.txtEmail.Enabled = True 'Enable the email address textbox
                Me.cmdBeginActivation.Enabled = True 'Enable the Activate/Register button

                Me.cmdBeginActivation.Text = "Register" 'Change the text to Register
                Me.txtEmail.Focus() 'Focus on email address text box
        End Select
    End Sub

    ' ----------------------- Custom Sub ------------------------

    Private Sub CheckStatus()
        Me.lblStatus.Text = ObjAct.CheckStatus() 'Refresh the status

        Select Case ObjAct.State
            Case ActivationCode.CodeGen.RegistrationState.NotActivated
                'The program is not activated

                Me.tmrContinue.Enabled = False 'Deactivate Timer
                Me.cmdContinue.Enabled = False 'Disable Continue button

                Select Case MsgBox("Do you want Activate SpiderPuller Right Now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                    Case MsgBoxResult.Yes
                        'if the response is yes, the activate panel is brought
                        'to the front so that we can activate it :)
                        Me.pnlActivate.BringToFront()
                End Select

            Case ActivationCode.CodeGen.RegistrationState.Activated
                'The Module is currently activated

                Me.cmdActivate.Text = "Register"

            Case ActivationCode.CodeGen.RegistrationState.Expired
                Me.tmrContinue.Enabled = False 'Deactivate Timer
                Me.cmdContinue.Enabled = False 'Disable Continue button

                Me.cmdActivate.Text = "Register"

            Case ActivationCode.CodeGen.RegistrationState.Blocked
                Me.cmdActivate.Text = "Register"
            Case ActivationCode.CodeGen.RegistrationState.RegistrationPending
                Me.cmdActivate.Text = "Enter Key"
                Me.cmdContinue.Enabled = False

            Case ActivationCode.CodeGen.RegistrationState.Registered
                Dim frmOne As frmMain = New frmMain
                Width = 0
                Height = 0
                ShowInTaskbar = False
                Hide()
                frmOne.Show()

        End Select
    End Sub

    Private Sub tmrContinue_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrContinue.Elapsed
        ' This Code is used to enable the Continue button after 5 seconds
        Tick += 1
        Me.cmdContinue.Text = "Continue (" & CStr(5 - Tick) & ")"
        If Tick >= 5 Or Tick <= 0 Then
            Me.tmrContinue.Enabled = False
            Me.cmdContinue.Enabled = True
            Me.cmdContinue.Text = "Continue >>"
        End If
    End Sub

    ' ----------------------- End of Custom Sub ------------------------

    ' ----------------------- Click Event Sub --------------------------

    Private Sub cmdBeginActivation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBeginActivation.Click
        'Following Code will Activate/Register the Product

        If Me.txtEmail.Text = "" Then
            'The E-mail Address is Required for Activation/Registration!
            MsgBox("E-mail address is Required for Product Activation", vbInformation)
            Exit Sub 'Exit out of this Sub
        End If

        If Me.cmdBeginActivation.Text = "Activate" Then
            Me.cmdBeginActivation.Text = "Please Wait..."
            Me.txtEmail.Enabled = False
            Me.cmdBeginActivation.Enabled = False

            ObjAct.Activate(Me.txtEmail.Text)
        Else
            Me.cmdBeginActivation.Text = "Please Wait..."
            Me.txtEmail.Enabled = False
            Me.cmdBeginActivation.Enabled = False

            'Product Must be activated before this is called
            ObjAct.InitiateRegister(Me.txtEmail.Text)
        End If

        'Recap
        ' Call ObjAct.Activate if you want to Activate the Product
        ' Call ObjAct.InitiateRegister if you want to Register the Product

        Me.Tick = 0
        Me.tmrContinue.Enabled = True
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        'Deactivate Timer
        Me.tmrContinue.Enabled = False
        Me.cmdContinue.Enabled = False

        'Check for Registration
        If Me.cmdActivate.Text = "Activate" Then
            'The Product Activation does not begun
            Me.cmdBeginActivation.Text = "Activate"
        ElseIf Me.cmdActivate.Text = "Enter Key" Then 'The Program is in Registration state
            'There is a key waiting for registration
            Me.pnlRegister.BringToFront()
            Me.txtKey.Focus()
            Exit Sub

        Else
            Me.cmdBeginActivation.Text = "Register"
        End If

        Me.pnlActivate.BringToFront()
        Me.txtEmail.Focus()
    End Sub

    Private Sub cmdRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        'Registration Code

        If Me.txtKey.Text = "" Then 'Check if the Registration Key is entered
            'Registration Key is Required to Register the Product
            MsgBox("Key is Required to Register the Product", vbInformation)
            Exit Sub
        End If

        'Product must be activated before this is called
        'and Registration Initiated
        ObjAct.Register(Me.txtKey.Text)

        Me.Tick = 0
        Me.tmrContinue.Enabled = True
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        Me.CheckStatus() 'Check The Status Again
        If ((ObjAct.State = ActivationCode.CodeGen.RegistrationState.Activated) _
            Or (ObjAct.State = ActivationCode.CodeGen.RegistrationState.Registered)) Then

            Dim frmOne As frmMain
            Dim frmTemp As New frmMain
            frmOne = New frmMain
            Width = 0
            Height = 0
            ShowInTaskbar = False
            Hide()
            frmOne.Show()
        Else
            'The Product is not Activated
            Me.cmdContinue.Enabled = False
        End If
    End Sub

    Private Sub cmdBuyNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuyNow.Click
        Process.Start("http://www.vendor.example/store")
    End Sub

    Private Sub cmdCloseRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseRegister.Click
        Me.pnlRegister.SendToBack()
        Me.Tick = 0
        Me.tmrContinue.Enabled = True
    End Sub

    Private Sub cmdCloseActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseActivate.Click
        Me.pnlActivate.SendToBack()
        Me.Tick = 0
        Me.tmrContinue.Enabled = True

        Me.txtEmail.Enabled = True
        Me.cmdBeginActivation.Enabled = True
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Application.Exit()
    End Sub

End Class
