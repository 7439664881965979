''' <summary>
''' Modal progress dialog that frmMain shows while a task runs. frmMain's Status and Progress
''' handlers write to its labels and bar, and hide it when the task raises "Done".
''' </summary>
Public Class frmStatus

    Public m_Target As frmMain

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        m_Target.StopActivity()
    End Sub

End Class
