Partial Class frmAbout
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

    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lblProductVersion As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblProductInfo As System.Windows.Forms.Label
    Friend WithEvents lblInfoVal As System.Windows.Forms.Label
    Friend WithEvents lblVersionVal As System.Windows.Forms.Label
    Friend WithEvents lblNameVal As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblWarning = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblProductName = New System.Windows.Forms.Label
        Me.lblProductVersion = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblProductInfo = New System.Windows.Forms.Label
        Me.lblInfoVal = New System.Windows.Forms.Label
        Me.lblVersionVal = New System.Windows.Forms.Label
        Me.lblNameVal = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.White
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(16, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(264, 88)
        Me.picLogo.TabIndex = 5
        Me.picLogo.TabStop = False
        '
        'lblWarning
        '
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(16, 272)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(296, 56)
        Me.lblWarning.TabIndex = 6
        Me.lblWarning.Text = "Warning: This computer program is protected by copyright law and international tr" & _
        "eaties. Unauthorized reproduction or distribution of this program, or any portio" & _
        "n of it, may result in severe civil and criminal penalties, and will be prosecut" & _
        "ed to the maximum extent possible under the law"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.Color.White
        Me.cmdOK.Location = New System.Drawing.Point(328, 288)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 24)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Text = "OK"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(-24, 256)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(472, 1)
        Me.Panel1.TabIndex = 17
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.Location = New System.Drawing.Point(32, 120)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(85, 16)
        Me.lblProductName.TabIndex = 18
        Me.lblProductName.Text = "Product Name:"
        '
        'lblProductVersion
        '
        Me.lblProductVersion.AutoSize = True
        Me.lblProductVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductVersion.Location = New System.Drawing.Point(32, 144)
        Me.lblProductVersion.Name = "lblProductVersion"
        Me.lblProductVersion.Size = New System.Drawing.Size(49, 16)
        Me.lblProductVersion.TabIndex = 19
        Me.lblProductVersion.Text = "Version:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(-8, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(472, 1)
        Me.Panel2.TabIndex = 20
        '
        'lblProductInfo
        '
        Me.lblProductInfo.AutoSize = True
        Me.lblProductInfo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductInfo.Location = New System.Drawing.Point(32, 168)
        Me.lblProductInfo.Name = "lblProductInfo"
        Me.lblProductInfo.Size = New System.Drawing.Size(75, 16)
        Me.lblProductInfo.TabIndex = 21
        Me.lblProductInfo.Text = "Product Info:"
        '
        'lblInfoVal
        '
        Me.lblInfoVal.Location = New System.Drawing.Point(32, 184)
        Me.lblInfoVal.Name = "lblInfoVal"
        Me.lblInfoVal.Size = New System.Drawing.Size(360, 64)
        Me.lblInfoVal.TabIndex = 22
        Me.lblInfoVal.Text = "SpiderPuller 1.00 is a complete SEO Suit tailored to fulfill your Search Engine O" & _
        "ptimization needs. It contains various tools for Checking Pages for Errors, Find" & _
        "ing Keyword Occurrence, Finding Rank and Backlinks for Google, Yahoo & MSN and m" & _
        "uch more…"
        '
        'lblVersionVal
        '
        Me.lblVersionVal.AutoSize = True
        Me.lblVersionVal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionVal.Location = New System.Drawing.Point(88, 144)
        Me.lblVersionVal.Name = "lblVersionVal"
        Me.lblVersionVal.Size = New System.Drawing.Size(0, 16)
        Me.lblVersionVal.TabIndex = 24
        '
        'lblNameVal
        '
        Me.lblNameVal.AutoSize = True
        Me.lblNameVal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameVal.Location = New System.Drawing.Point(120, 120)
        Me.lblNameVal.Name = "lblNameVal"
        Me.lblNameVal.Size = New System.Drawing.Size(0, 16)
        Me.lblNameVal.TabIndex = 23
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(426, 344)
        Me.Controls.Add(Me.lblVersionVal)
        Me.Controls.Add(Me.lblNameVal)
        Me.Controls.Add(Me.lblInfoVal)
        Me.Controls.Add(Me.lblProductInfo)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblProductVersion)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.picLogo)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About SpiderPulelr 1.00"
        Me.ResumeLayout(False)

    End Sub

End Class
