' Each test starts Form1 the way the launcher does (My.Application's OnCreateMainForm, then shown)
' and drives it through its own controls. The test command runs them from a copy of the build in a
' temporary folder, with the settings in that folder too.
Public Class LauncherTests
    Implements IDisposable

    ''' <summary>
    ''' Reaches the non-public instance members the tests drive: the application's OnCreateMainForm
    ''' and MainForm, Form1's fields and handlers, and the controls' protected On... methods.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    ''' <summary>
    ''' The same shared settings instance the form uses, so Reload shows what the form saved to
    ''' disk.
    ''' </summary>
    Private ReadOnly settings As PlayGTA5.My.MySettings = PlayGTA5.My.MySettings.Default
    Private ReadOnly folder As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    Private form As Form1

    ' Each test starts as a new user, with no saved settings.
    Public Sub New()
        For Each saved As String In Directory.GetFiles(folder, "user.config", SearchOption.AllDirectories)
            File.Delete(saved)
        Next
        ' Reload is needed because the shared instance still holds the previous test's values in
        ' memory.
        settings.Reload()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Tests that close the form through its buttons leave it disposed, so it is skipped here.
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
    End Sub

    Private Sub Start()
        Dim app As New PlayGTA5.My.MyApplication()
        app.GetType().GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        form = CType(app.GetType().GetProperty("MainForm", Hidden).GetValue(app), Form1)
        form.Show()
        ' Pumps pending messages so that the form's startup work runs before the test continues.
        Application.DoEvents()
    End Sub

    ' Calls a protected On... method of a control, as its window would on user input.
    Private Shared Sub Send(target As Control, method As String, e As EventArgs)
        ' An exception thrown inside the invoked method arrives wrapped in
        ' TargetInvocationException.
        target.GetType().GetMethod(method, Hidden).Invoke(target, New Object() {e})
    End Sub

    Private Property TheLink As String
        Get
            Return CStr(GetType(Form1).GetField("theLink", Hidden).GetValue(form))
        End Get
        Set(value As String)
            GetType(Form1).GetField("theLink", Hidden).SetValue(form, value)
        End Set
    End Property

    ' Runs the action while a watcher closes each window that opens over Form1 (the file dialog,
    ' a message box); returns their titles.
    Private Shared Function ClosingDialogs(action As Action) As List(Of String)
        Dim titles As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread while a modal dialog pumps messages, so it
        ' can close the dialog and let the action return.
        Using watcher As New Timer With {.Interval = 300}
            AddHandler watcher.Tick, Sub()
                                         ' ToList takes a snapshot, because closing a form changes
                                         ' OpenForms during the loop.
                                         For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             If Not TypeOf open Is Form1 Then
                                                 titles.Add(open.Text)
                                                 open.Close()
                                             End If
                                         Next
                                     End Sub
            watcher.Start()
            action()
        End Using
        Return titles
    End Function

    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(5)
        ' Pumps messages every 20 ms for up to 5 seconds, so cursor and timer events reach the
        ' form. The last check still reports success if the condition turned true at the deadline.
        Do Until condition() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    <Fact>
    Public Sub StartShowsVersionAndSavedModsChoice()
        ' Set before Start so that the form reads it while loading.
        settings.mods = True
        Start()
        Assert.StartsWith("Version: " & FileVersionInfo.GetVersionInfo(GetType(Form1).Assembly.Location).ProductVersion & " | Created by: ", form.lblVer.Text)
        Assert.True(form.togMods.Checked)
    End Sub

    <Fact>
    Public Sub DraggingTheHeaderMovesTheWindowUntilReleased()
        Start()
        Dim before As Point = form.Location
        ' The real cursor and the event coordinates both move by (100,40), so the expected
        ' location is before plus (100,40).
        Cursor.Position = form.PointToScreen(New Point(300, 30))
        Send(form.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 300, 30, 0))
        Cursor.Position += New Size(100, 40)
        Send(form.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 400, 70, 0))
        Assert.Equal(before + New Size(100, 40), form.Location)
        Send(form.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 400, 70, 0))
        Cursor.Position += New Size(50, 50)
        ' After the release, a further (50,50) move must leave the window where it was.
        Send(form.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 450, 120, 0))
        Assert.Equal(before + New Size(100, 40), form.Location)
    End Sub

    <Fact>
    Public Sub CloseButtonClosesTheLauncher()
        Start()
        Send(form.btnClose, "OnClick", EventArgs.Empty)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub NewsLinkUnderThePointerIsKeptAndOnlyHttpLinksAreOpened()
        Start()
        ' Moving the real cursor over this control raises its pointer events through the message
        ' loop that WaitFor pumps.
        Dim news As Control = CType(GetType(Form1).GetProperty("wcNews", Hidden).GetValue(form), Control)
        Cursor.Position = news.PointToScreen(New Point(100, 100))
        Assert.True(WaitFor(Function() TheLink = "http://news.example/gta5mods/news.html"))
        Cursor.Position = New Point(0, 0)
        ' VB string equality treats Nothing as "", so a cleared field also passes.
        Assert.True(WaitFor(Function() TheLink = ""))

        ' Button up: nothing opens. A press opens the link once, however long it is held, and only
        ' an absolute http or https link; on this Mono opening one throws.
        Dim tick As Action = Sub() GetType(Form1).GetMethod("Timer1_Tick", Hidden).Invoke(form, New Object() {Nothing, EventArgs.Empty})
        TheLink = "http://news.example/other.html"
        ' With the button up, a tick must open nothing, which shows as no exception.
        tick()
        For Each link As String In {"", "news.html", "ftp://news.example/file", "http://news.example/other.html"}
            TheLink = link
            Process.Start("xdotool", "mousedown 1").WaitForExit()
            Try
                ' Of these links only the last starts with http. Its first tick while pressed
                ' throws, which proves an open was tried, and the second tick must stay quiet.
                ' Releasing in Finally keeps a failed assertion from leaving the button down.
                If link.StartsWith("http") Then Assert.Throws(Of TargetInvocationException)(tick) Else tick()
                tick()
            Finally
                Process.Start("xdotool", "mouseup 1").WaitForExit()
            End Try
            tick()
        Next
    End Sub

    <Fact>
    Public Sub PlayThroughSteamClosesTheLauncher()
        Start()
        Send(form.btnPlaySteam, "OnClick", EventArgs.Empty)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub FirstPlayAsksForTheExecutableAndConfirmingSavesIt()
        Start()
        Dim titles As List(Of String) = ClosingDialogs(Sub() Send(form.btnPlaySC, "OnClick", EventArgs.Empty))
        Assert.Equal({"Browse..."}, titles)
        ' Cancelling the dialog leaves the filename at its default "null" and the launcher open.
        Assert.Equal("null", settings.filename)
        Assert.False(form.IsDisposed)

        Dim game As String = Path.Combine(folder, "PlayGTAV.exe")
        form.ofd.FileName = game
        ' Imitates the user confirming the dialog. The message box it raises is closed and its
        ' title is recorded.
        titles = ClosingDialogs(Sub() GetType(Form1).GetMethod("ofd_FileOk", Hidden).Invoke(form, New Object() {form.ofd, New ComponentModel.CancelEventArgs()}))
        Assert.Equal({"Grand Theft Auto V"}, titles)
        ' Reading back from disk proves that the handler saved the choice.
        settings.Reload()
        Assert.Equal(game, settings.filename)
    End Sub

    <Fact>
    Public Sub PlayRunsTheChosenExecutableAndClosesTheLauncher()
        settings.filename = Path.Combine(folder, "PlayGTAV.exe")
        Start()
        Dim output As String = Path.Combine(folder, "game-output.txt")
        ' The started program inherits the redirected output, so its text lands in the file that
        ' WaitFor polls.
        Using capture As New StandardOutputCapture(output)
            Send(form.btnPlaySC, "OnClick", EventArgs.Empty)
            Assert.True(WaitFor(Function() File.ReadAllText(output).Contains("stand-in started")))
        End Using
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ResetItemOpensTheFileDialog()
        settings.filename = Path.Combine(folder, "PlayGTAV.exe")
        Start()
        ' The reset item belongs to the menu attached to the play button.
        Assert.Same(form.FlatContextMenuStrip1, form.btnPlaySC.ContextMenuStrip)
        Dim titles As List(Of String) = ClosingDialogs(Sub() form.ResetToolStripMenuItem.PerformClick())
        Assert.Equal({"Browse..."}, titles)
    End Sub

    <Fact>
    Public Sub ModsToggleRenamesTheModFilesAndSavesTheChoice()
        Dim names As String() = {"ScriptHookV", "ScriptHookVDotNet", "dinput8"}
        For Each name As String In names
            File.WriteAllText(Path.Combine(folder, name & ".disabled"), "")
        Next
        Start()

        Send(form.togMods, "OnClick", EventArgs.Empty)
        settings.Reload()
        Assert.True(settings.mods)
        ' Toggling mods must not touch the saved filename.
        Assert.Equal("null", settings.filename)
        Assert.All(names, Sub(name) Assert.True(File.Exists(Path.Combine(folder, name & ".dll"))))

        ' Setting Checked in code renames the files just as a click does.
        form.togMods.Checked = False
        settings.Reload()
        Assert.False(settings.mods)
        Assert.All(names, Sub(name) Assert.True(File.Exists(Path.Combine(folder, name & ".disabled"))))

        ' A missing file, such as the .NET hook, is passed over without an error and the others
        ' are still renamed.
        File.Delete(Path.Combine(folder, "ScriptHookVDotNet.disabled"))
        form.togMods.Checked = True
        Assert.All({"ScriptHookV", "dinput8"}, Sub(name) Assert.True(File.Exists(Path.Combine(folder, name & ".dll"))))
        form.togMods.Checked = False
        Assert.All({"ScriptHookV", "dinput8"}, Sub(name) Assert.True(File.Exists(Path.Combine(folder, name & ".disabled"))))
    End Sub
End Class
