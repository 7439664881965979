''' <summary>
''' Opens the main window as frmRegistration does after a successful licence check, and the
''' example project of the stand-in web.
''' </summary>
Public Module Program

    Public ReadOnly Property ProjectsDir() As String
        Get
            Return Path.Combine(Application.StartupPath, "SEOProjects")
        End Get
    End Property

    Public ReadOnly Property OpenedLog() As String
        Get
            Return Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        End Get
    End Property

    ''' <summary>Opens frmMain; the New-project wizard it shows at start is closed.</summary>
    Public Function OpenMain() As frmMain
        Dim Main As New frmMain
        Ui.Answer(Function(f)
                      Raise(CType(f, frmNew).cmdCancelOpen, "Click")
                      Return True
                  End Function)
        Main.Show()
        Return Main
    End Function

    ''' <summary>Opens frmMain on a copy of the example project (tests/data).</summary>
    Public Function OpenExampleFile() As String
        Dim Dir As String = Path.Combine(ProjectsDir, "gardenseeds.example")
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        Directory.CreateDirectory(Dir)
        File.Copy(Path.Combine(Application.StartupPath, "data", "www.gardenseeds.example.xml"), Path.Combine(Dir, "gardenseeds.example.xml"))
        ' The program builds its project paths with backslashes (MONO_IOMAP maps them).
        Return Application.StartupPath & "\SEOProjects\gardenseeds.example\gardenseeds.example.xml"
    End Function

    Public Function OpenExample() As frmMain
        Dim Main As frmMain = OpenMain()
        Main.LoadProject(OpenExampleFile())
        Return Main
    End Function

    ''' <summary>Presses Stop in the status dialog at the first tick (every 100 ms) where it is open and Ready
    ''' holds, after handing the dialog to Check.</summary>
    Public Sub StopWhen(ByVal Ready As Func(Of Boolean), ByVal Check As Action(Of frmStatus))
        Dim Clock As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Clock.Tick, Sub()
                                   Dim Status As frmStatus = Application.OpenForms.OfType(Of frmStatus)().SingleOrDefault()
                                   If Status Is Nothing OrElse Not Ready() Then Exit Sub
                                   Clock.Stop()
                                   Check(Status)
                                   Status.cmdStop.PerformClick()
                               End Sub
        Clock.Start()
    End Sub

    ''' <summary>Raises a control's Click, MouseEnter or another protected On... event.</summary>
    Public Sub Raise(ByVal Target As Control, ByVal EventName As String, Optional ByVal Args As EventArgs = Nothing)
        Target.GetType().GetMethod("On" & EventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {If(Args, EventArgs.Empty).GetType()}, Nothing).Invoke(Target, {If(Args, EventArgs.Empty)})
    End Sub

    ''' <summary>A list's rows by their first cell, with the other cells.</summary>
    Public Function Rows(ByVal List As ListView) As Dictionary(Of String, String())
        Return List.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text, Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(c) c.Text).ToArray())
    End Function

    ''' <summary>Lines the opener stand-in recorded since Mark.</summary>
    Public Function Opened(ByVal Mark As Integer) As String()
        If Not File.Exists(OpenedLog) Then Return New String() {}
        Return File.ReadAllLines(OpenedLog).Skip(Mark).ToArray()
    End Function

    Public Function OpenedMark() As Integer
        Return If(File.Exists(OpenedLog), File.ReadAllLines(OpenedLog).Length, 0)
    End Function

End Module
