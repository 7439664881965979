Partial Class frmRegistration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents picBuyNow As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdContinue As System.Windows.Forms.Button
    Friend WithEvents cmdBuyNow As System.Windows.Forms.Button
    Friend WithEvents cmdActivate As System.Windows.Forms.Button
    Friend WithEvents tmrContinue As System.Timers.Timer
    Friend WithEvents pnlActivate As System.Windows.Forms.Panel
    Friend WithEvents pnlActivateInner As System.Windows.Forms.Panel
    Friend WithEvents cmdBeginActivation As System.Windows.Forms.Button
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents pnlRegister As System.Windows.Forms.Panel
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents pnlRegisterInner As System.Windows.Forms.Panel
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblRegKey As System.Windows.Forms.Label
    Friend WithEvents cmdCloseRegister As System.Windows.Forms.Button
    Friend WithEvents cmdCloseActivate As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegistration))
        Me.picBuyNow = New System.Windows.Forms.PictureBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cmdContinue = New System.Windows.Forms.Button
        Me.cmdBuyNow = New System.Windows.Forms.Button
        Me.cmdActivate = New System.Windows.Forms.Button
        Me.tmrContinue = New System.Timers.Timer
        Me.pnlActivate = New System.Windows.Forms.Panel
        Me.cmdCloseActivate = New System.Windows.Forms.Button
        Me.cmdBeginActivation = New System.Windows.Forms.Button
        Me.pnlActivateInner = New System.Windows.Forms.Panel
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.pnlRegister = New System.Windows.Forms.Panel
        Me.cmdCloseRegister = New System.Windows.Forms.Button
        Me.cmdRegister = New System.Windows.Forms.Button
        Me.pnlRegisterInner = New System.Windows.Forms.Panel
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.lblRegKey = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        CType(Me.tmrContinue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlActivate.SuspendLayout()
        Me.pnlActivateInner.SuspendLayout()
        Me.pnlRegister.SuspendLayout()
        Me.pnlRegisterInner.SuspendLayout()
        Me.SuspendLayout()
        '
        'picBuyNow
        '
        Me.picBuyNow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picBuyNow.Image = CType(resources.GetObject("picBuyNow.Image"), System.Drawing.Image)
        Me.picBuyNow.Location = New System.Drawing.Point(0, 0)
        Me.picBuyNow.Name = "picBuyNow"
        Me.picBuyNow.Size = New System.Drawing.Size(480, 480)
        Me.picBuyNow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBuyNow.TabIndex = 0
        Me.picBuyNow.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.White
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(30, 323)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(208, 32)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "Only 15 day(s) left"
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.Color.White
        Me.cmdContinue.Enabled = False
        Me.cmdContinue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdContinue.ForeColor = System.Drawing.Color.Black
        Me.cmdContinue.Location = New System.Drawing.Point(248, 424)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.Size = New System.Drawing.Size(90, 24)
        Me.cmdContinue.TabIndex = 1
        Me.cmdContinue.Text = "Continue >>"
        '
        'cmdBuyNow
        '
        Me.cmdBuyNow.BackColor = System.Drawing.Color.White
        Me.cmdBuyNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuyNow.ForeColor = System.Drawing.Color.Black
        Me.cmdBuyNow.Location = New System.Drawing.Point(144, 424)
        Me.cmdBuyNow.Name = "cmdBuyNow"
        Me.cmdBuyNow.Size = New System.Drawing.Size(90, 24)
        Me.cmdBuyNow.TabIndex = 3
        Me.cmdBuyNow.Text = "Buy Now!"
        '
        'cmdActivate
        '
        Me.cmdActivate.BackColor = System.Drawing.Color.White
        Me.cmdActivate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdActivate.ForeColor = System.Drawing.Color.Black
        Me.cmdActivate.Location = New System.Drawing.Point(40, 424)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(90, 24)
        Me.cmdActivate.TabIndex = 2
        Me.cmdActivate.Text = "Activate"
        '
        'tmrContinue
        '
        Me.tmrContinue.Enabled = True
        Me.tmrContinue.Interval = 1000
        Me.tmrContinue.SynchronizingObject = Me
        '
        'pnlActivate
        '
        Me.pnlActivate.BackColor = System.Drawing.Color.White
        Me.pnlActivate.Controls.Add(Me.cmdCloseActivate)
        Me.pnlActivate.Controls.Add(Me.cmdBeginActivation)
        Me.pnlActivate.Controls.Add(Me.pnlActivateInner)
        Me.pnlActivate.ForeColor = System.Drawing.Color.Black
        Me.pnlActivate.Location = New System.Drawing.Point(1, 24)
        Me.pnlActivate.Name = "pnlActivate"
        Me.pnlActivate.Size = New System.Drawing.Size(478, 432)
        Me.pnlActivate.TabIndex = 5
        '
        'cmdCloseActivate
        '
        Me.cmdCloseActivate.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmdCloseActivate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCloseActivate.Location = New System.Drawing.Point(224, 248)
        Me.cmdCloseActivate.Name = "cmdCloseActivate"
        Me.cmdCloseActivate.Size = New System.Drawing.Size(96, 24)
        Me.cmdCloseActivate.TabIndex = 3
        Me.cmdCloseActivate.Text = "<< Back"
        '
        'cmdBeginActivation
        '
        Me.cmdBeginActivation.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmdBeginActivation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBeginActivation.Location = New System.Drawing.Point(328, 248)
        Me.cmdBeginActivation.Name = "cmdBeginActivation"
        Me.cmdBeginActivation.Size = New System.Drawing.Size(96, 24)
        Me.cmdBeginActivation.TabIndex = 1
        Me.cmdBeginActivation.Text = "Activate"
        '
        'pnlActivateInner
        '
        Me.pnlActivateInner.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlActivateInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlActivateInner.Controls.Add(Me.txtEmail)
        Me.pnlActivateInner.Controls.Add(Me.lblEmail)
        Me.pnlActivateInner.Location = New System.Drawing.Point(56, 112)
        Me.pnlActivateInner.Name = "pnlActivateInner"
        Me.pnlActivateInner.Size = New System.Drawing.Size(368, 120)
        Me.pnlActivateInner.TabIndex = 0
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Location = New System.Drawing.Point(24, 56)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(320, 20)
        Me.txtEmail.TabIndex = 1
        Me.txtEmail.Text = ""
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(24, 32)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(220, 17)
        Me.lblEmail.TabIndex = 0
        Me.lblEmail.Text = "Please Enter your E-mail Address:"
        '
        'pnlRegister
        '
        Me.pnlRegister.BackColor = System.Drawing.Color.White
        Me.pnlRegister.Controls.Add(Me.cmdCloseRegister)
        Me.pnlRegister.Controls.Add(Me.cmdRegister)
        Me.pnlRegister.Controls.Add(Me.pnlRegisterInner)
        Me.pnlRegister.ForeColor = System.Drawing.Color.Black
        Me.pnlRegister.Location = New System.Drawing.Point(32, 64)
        Me.pnlRegister.Name = "pnlRegister"
        Me.pnlRegister.Size = New System.Drawing.Size(478, 432)
        Me.pnlRegister.TabIndex = 7
        '
        'cmdCloseRegister
        '
        Me.cmdCloseRegister.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmdCloseRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCloseRegister.Location = New System.Drawing.Point(224, 328)
        Me.cmdCloseRegister.Name = "cmdCloseRegister"
        Me.cmdCloseRegister.Size = New System.Drawing.Size(96, 24)
        Me.cmdCloseRegister.TabIndex = 2
        Me.cmdCloseRegister.Text = "<< Back"
        '
        'cmdRegister
        '
        Me.cmdRegister.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmdRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRegister.Location = New System.Drawing.Point(328, 328)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(96, 24)
        Me.cmdRegister.TabIndex = 1
        Me.cmdRegister.Text = "Register"
        '
        'pnlRegisterInner
        '
        Me.pnlRegisterInner.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlRegisterInner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRegisterInner.Controls.Add(Me.txtKey)
        Me.pnlRegisterInner.Controls.Add(Me.lblRegKey)
        Me.pnlRegisterInner.Location = New System.Drawing.Point(56, 56)
        Me.pnlRegisterInner.Name = "pnlRegisterInner"
        Me.pnlRegisterInner.Size = New System.Drawing.Size(368, 256)
        Me.pnlRegisterInner.TabIndex = 0
        '
        'txtKey
        '
        Me.txtKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKey.Location = New System.Drawing.Point(24, 56)
        Me.txtKey.Multiline = True
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(320, 176)
        Me.txtKey.TabIndex = 1
        Me.txtKey.Text = ""
        '
        'lblRegKey
        '
        Me.lblRegKey.AutoSize = True
        Me.lblRegKey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegKey.Location = New System.Drawing.Point(24, 32)
        Me.lblRegKey.Name = "lblRegKey"
        Me.lblRegKey.Size = New System.Drawing.Size(198, 17)
        Me.lblRegKey.TabIndex = 0
        Me.lblRegKey.Text = "Please Enter Registration Key:"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.White
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.ForeColor = System.Drawing.Color.Black
        Me.cmdClose.Location = New System.Drawing.Point(352, 424)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(90, 24)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        '
        'frmRegistration
        '
        Me.AcceptButton = Me.cmdContinue
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(480, 480)
        Me.Controls.Add(Me.pnlActivate)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdActivate)
        Me.Controls.Add(Me.cmdBuyNow)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.picBuyNow)
        Me.Controls.Add(Me.pnlRegister)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SpiderPuller 1.00"
        CType(Me.tmrContinue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlActivate.ResumeLayout(False)
        Me.pnlActivateInner.ResumeLayout(False)
        Me.pnlRegister.ResumeLayout(False)
        Me.pnlRegisterInner.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
