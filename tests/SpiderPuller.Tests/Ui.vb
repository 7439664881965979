Imports System.Threading

''' <summary>
''' Runs every test on one window thread, as the program runs, and answers the modal dialogs that
''' the program opens (message boxes, the status dialog, the wizard, the save dialog) with the
''' handlers a test queues, in the order the dialogs appear.
''' </summary>
Public Module Ui

    Private m_Thread As Thread
    Private m_Invoker As Control
    Private m_Answers As New Queue(Of Func(Of Form, Boolean))
    Private m_Handled As New List(Of Form)
    Private WithEvents m_Watch As System.Windows.Forms.Timer
    Public Messages As New List(Of String)
    Private HandlerFailure As Exception

    ''' <summary>Runs Body on the window thread and waits for it.</summary>
    Public Sub Run(ByVal Body As Action)
        If m_Thread Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            m_Thread = New Thread(Sub()
                                      m_Invoker = New Control()
                                      m_Invoker.CreateControl()
                                      Dim Handle As IntPtr = m_Invoker.Handle
                                      m_Watch = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                      Ready.Set()
                                      ' Closing the main window ends the program with Application.Exit; the next
                                      ' test starts a new message loop on the same thread.
                                      Do
                                          Application.Run()
                                      Loop
                                  End Sub)
            m_Thread.SetApartmentState(ApartmentState.STA)
            m_Thread.IsBackground = True
            m_Thread.Start()
            Ready.WaitOne()
        End If
        Dim Failure As Exception = Nothing
        Dim Result As IAsyncResult = m_Invoker.BeginInvoke(New MethodInvoker(Sub()
                                               m_Answers.Clear()
                                               Messages.Clear()
                                               HandlerFailure = Nothing
                                               Try
                                                   Body()
                                               Catch ex As Exception
                                                   Failure = ex
                                               End Try
                                               If HandlerFailure IsNot Nothing Then Failure = HandlerFailure
                                               ' A window left with unsaved results asks once on the way out: No.
                                               m_Answers.Clear()
                                               For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                   AnswerMessage(DialogResult.No)
                                                   Open.Dispose()
                                               Next
                                           End Sub))
        If Not Result.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(5)) Then
            Throw New TimeoutException("Still running after 5 minutes; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & " " & MessageText(f))))
        End If
        If Failure IsNot Nothing Then Throw New Exception(Failure.ToString(), Failure)
    End Sub

    ''' <summary>Queues the handler of the next modal dialog; it returns True once it has answered.</summary>
    Public Sub Answer(ByVal Handler As Func(Of Form, Boolean))
        m_Answers.Enqueue(Handler)
    End Sub

    ''' <summary>Answers the next message box with Result, keeping its text in Messages.</summary>
    Public Sub AnswerMessage(ByVal Result As DialogResult)
        Answer(Function(f)
                   Messages.Add(MessageText(f))
                   f.DialogResult = Result
                   Return True
               End Function)
    End Sub

    Public Function MessageText(ByVal Box As Form) As String
        Dim Field = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(Field Is Nothing, Box.Text, CStr(Field.GetValue(Box)))
    End Function

    ''' <summary>Pumps the window thread until Done holds, or fails after Seconds.</summary>
    Public Sub Await(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Integer = 60)
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do Until Done()
            If Now > Limit Then Throw New TimeoutException("Still waiting after " & Seconds & " s")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Sub m_Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Watch.Tick
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Open.Visible OrElse Not Open.Modal OrElse m_Handled.Contains(Open) Then Continue For
            If m_Answers.Count = 0 Then Exit Sub
            m_Handled.Add(Open)
            ' Run outside the tick, so the dialogs the handler opens are answered in turn.
            Dim Handler As Func(Of Form, Boolean) = m_Answers.Dequeue()
            Dim Dialog As Form = Open
            m_Invoker.BeginInvoke(New MethodInvoker(Sub()
                                                         Try
                                                             Handler(Dialog)
                                                         Catch ex As Exception
                                                             ' A failed check ends the dialog, and the test fails with it.
                                                             If HandlerFailure Is Nothing Then HandlerFailure = ex
                                                             Dialog.Close()
                                                         End Try
                                                     End Sub))
        Next
    End Sub

End Module
