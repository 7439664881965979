''' <summary>
''' Shows an about dialog whose labels are filled on load from the application's product name and
''' version; the OK button closes it.
''' </summary>
Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblNameVal.Text = Application.ProductName
        Me.lblVersionVal.Text = Application.ProductVersion
    End Sub

End Class
