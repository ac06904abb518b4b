Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports OffTime.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the forms through the program's default instances (My.Forms), as the program joins them.
Public Class FormsTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own log file, and no test
    ''' reads another test's output.
    ''' </summary>
    Private ReadOnly Log As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".log")
    Private ReadOnly Started As New List(Of Process)

    ''' <summary>
    ''' Runs once for the whole test run, so the PATH change applies to every test; the ":"
    ''' separator and the four levels up from the output folder assume a Unix layout.
    ''' </summary>
    Shared Sub New()
        ' stubs/ first on PATH, so that no test can reach the real shutdown command.
        Dim stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        Environment.SetEnvironmentVariable("PATH", stubs & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub New()
        ' Set before the form exists, so any shutdown that Process.Start launches inherits this
        ' test's log path.
        Environment.SetEnvironmentVariable("SHUTDOWN_LOG", Log)
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Assigning Nothing to a My.Forms default instance disposes that form, so the next test's
        ' first access builds fresh forms with cleared choices.
        MyProject.Forms.mainForm = Nothing
        MyProject.Forms.processSelect = Nothing
        MyProject.Forms.txtinput = Nothing
        ' Kills the sleep copies that are still running and deletes their executables from the
        ' temp folder.
        For Each p In Started
            If Not p.HasExited Then p.Kill()
            File.Delete(p.StartInfo.FileName)
        Next
        File.Delete(Log)
    End Sub

    Private ReadOnly Property Main As OffTime.mainForm
        Get
            Return MyProject.Forms.mainForm
        End Get
    End Property

    ' What the shutdown stand-in has recorded so far.
    Private Function Logged() As String
        ' A missing file reads as "", so "not run yet" and "never run" look the same to the
        ' callers.
        Return If(File.Exists(Log), File.ReadAllText(Log), "")
    End Function

    ' Starts a process under a name of its own, a copy of sleep, and waits until it runs under that name.
    Private Function StartNamed() As Process
        ' For example, "ot" plus 8 hex digits gives "ot3f9a2c1b"; GetProcessesByName matches this
        ' unique name, so only this copy is found.
        Dim name = "ot" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim exe = Path.Combine(Path.GetTempPath(), name)
        File.Copy("/bin/sleep", exe)
        ' The argument 60 keeps the copy alive longer than any wait in these tests; the process
        ' may not appear under its name at once, hence the wait.
        Started.Add(Process.Start(exe, "60"))
        WaitFor(Function() Process.GetProcessesByName(name).Any())
        Return Started.Last()
    End Function

    ''' <summary>
    ''' Pumps the message loop so that WinForms timers, including tmrShutdown, fire on this thread.
    ''' It returns quietly when the time limit passes, so callers must assert the outcome
    ''' themselves.
    ''' </summary>
    Private Shared Sub WaitFor(done As Func(Of Boolean), Optional seconds As Double = 5)
        Dim limit = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Closes each message box as soon as it is shown, handing its text (Mono's MessageBoxForm) to seen.
    Private Shared Function CloseMessageBoxes(seen As Action(Of String)) As Timer
        ' A WinForms timer ticks inside MsgBox's modal loop, which lets it close boxes while the
        ' code under test is still blocked in MsgBox; disposing it through Using stops it.
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                ' ToList takes a copy first, because Close changes OpenForms during the loop.
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    ' The text is read from the box's non-public field by reflection.
                    seen(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                    box.Close()
                Next
            End Sub
        watcher.Start()
        Return watcher
    End Function

    Private Sub PickProcess(name As String)
        Main.rdbProcess.Checked = True
        MyProject.Forms.processSelect.lstProcess.SelectedItem = name
        MyProject.Forms.processSelect.btnSelez.PerformClick()
    End Sub

    Private Sub StartAt(time As Date)
        Main.dtpTime.Value = time
        ' Only the time of day counts, because btnStart moves a time that has passed to tomorrow.
        Main.btnStart.PerformClick()
    End Sub

    <Fact>
    Public Sub ProcessChoice_ShowsTheRunningProcesses_SelezionaHandsThePickToMainForm()
        Dim mine = Process.GetCurrentProcess().ProcessName
        Main.rdbProcess.Checked = True
        Dim selector = MyProject.Forms.processSelect
        Assert.True(selector.Visible)
        Assert.Contains(mine, selector.lstProcess.Items.Cast(Of String)())
        selector.lstProcess.SelectedItem = mine
        selector.btnSelez.PerformClick()
        Assert.Equal(mine, Main.txtProcess.Text)
        Assert.False(selector.Visible)
    End Sub

    <Fact>
    Public Sub ProcessSelect_Annulla_ChecksShutdownAgain()
        Main.rdbProcess.Checked = True
        MyProject.Forms.processSelect.btnClose.PerformClick()
        Assert.True(Main.rdbShutdown.Checked)
        Assert.False(MyProject.Forms.processSelect.Visible)
    End Sub

    <Fact>
    Public Sub AggiornaProcessi_ListsAProcessOnceAndKeepsThePick()
        Dim name = StartNamed().ProcessName
        Main.rdbProcess.Checked = True
        Dim selector = MyProject.Forms.processSelect
        selector.lstProcess.SelectedItem = name
        selector.BtnUpgProcess.PerformClick()
        Assert.Single(selector.lstProcess.Items.Cast(Of String)().Where(Function(item) item = name))
        Assert.Equal(name, selector.lstProcess.SelectedItem)
        Assert.Equal(name, selector.txtSelectProcess.Text)
    End Sub

    <Fact>
    Public Sub MessageChoice_ShowsTxtinput_WhoseOkWantsAMessage()
        Main.cmdvisualtest.Checked = True
        Dim input = MyProject.Forms.txtinput
        Assert.True(input.Visible)
        Dim warnings As New List(Of String)
        Using CloseMessageBoxes(AddressOf warnings.Add)
            input.OK_Button.PerformClick()
            input.TextBox1.Text = ""
            input.OK_Button.PerformClick()
        End Using
        ' One warning for the initially empty box and one for the explicitly cleared box; the form
        ' stays open after both.
        Assert.Equal({"Nessun messaggio inserito!", "Nessun messaggio inserito!"}, warnings)
        Assert.True(input.Visible)
        input.TextBox1.Text = "Buonanotte"
        input.OK_Button.PerformClick()
        Assert.False(input.Visible)
        Assert.Equal("Buonanotte", input.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Txtinput_Annulla_UnchecksTheMessageChoice()
        Main.cmdvisualtest.Checked = True
        MyProject.Forms.txtinput.Cancel_Button.PerformClick()
        Assert.False(Main.cmdvisualtest.Checked)
    End Sub

    <Fact>
    Public Sub ShutdownChoice_RunsTheShutdownCommandAtTheTime()
        StartAt(Now.AddSeconds(1))
        WaitFor(Function() Logged() <> "")
        ' The tests expect the shutdown on PATH to record its arguments followed by a line feed.
        Assert.Equal("-s -t 0" & vbLf, Logged())
    End Sub

    <Fact>
    Public Sub ProcessChoice_EndsTheChosenProcessOnly()
        Dim target = StartNamed(), other = StartNamed()
        PickProcess(target.ProcessName)
        StartAt(Now.AddSeconds(1))
        WaitFor(Function() target.HasExited)
        Assert.True(target.HasExited)
        Assert.False(other.HasExited)
        ' Nothing logged means the process branch ran instead of shutdown.
        Assert.Equal("", Logged())
    End Sub

    <Fact>
    Public Sub MessageChoice_ShowsTheTypedTextBeforeTheAction()
        Main.cmdvisualtest.Checked = True
        MyProject.Forms.txtinput.TextBox1.Text = "Buonanotte"
        MyProject.Forms.txtinput.OK_Button.PerformClick()
        Dim shown As String = Nothing, loggedThen As String = Nothing
        Using CloseMessageBoxes(Sub(text)
                                    shown = text
                                    ' Read inside the callback, that is, while MsgBox still
                                    ' blocks, which proves the shutdown had not yet run.
                                    loggedThen = Logged()
                                End Sub)
            StartAt(Now.AddSeconds(1))
            WaitFor(Function() Logged() <> "")
        End Using
        Assert.Equal("Buonanotte", shown)
        Assert.Equal("", loggedThen)
        Assert.Equal("-s -t 0" & vbLf, Logged())
    End Sub

    <Fact>
    Public Sub NothingHappensBeforeTheTime_APassedTimeMeansTomorrow()
        ' One second in the past becomes tomorrow, so a two-second wait sees no action and the
        ' timer still running.
        StartAt(Now.AddSeconds(-1))
        WaitFor(Function() Logged() <> "", 2)
        Assert.Equal("", Logged())
        Assert.True(Main.tmrShutdown.Enabled)
    End Sub
End Class
