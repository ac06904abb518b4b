Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports OffTime.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the forms through the program's default instances (My.Forms), as the program joins them.
Public Class FormsTests
    Implements IDisposable

    Private ReadOnly Started As New List(Of Process)

    Public Sub New()
        Main.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MyProject.Forms.mainForm = Nothing
        MyProject.Forms.processSelect = Nothing
        MyProject.Forms.txtinput = Nothing
        For Each p In Started
            If Not p.HasExited Then p.Kill()
            File.Delete(p.StartInfo.FileName)
        Next
    End Sub

    Private ReadOnly Property Main As OffTime.mainForm
        Get
            Return MyProject.Forms.mainForm
        End Get
    End Property

    ' Starts a process under a name of its own, a copy of sleep, and waits until it runs under that name.
    Private Function StartNamed() As Process
        Dim name = "ot" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim exe = Path.Combine(Path.GetTempPath(), name)
        File.Copy("/bin/sleep", exe)
        Started.Add(Process.Start(exe, "60"))
        WaitFor(Function() Process.GetProcessesByName(name).Any())
        Return Started.Last()
    End Function

    Private Shared Sub WaitFor(done As Func(Of Boolean), Optional seconds As Double = 5)
        Dim limit = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Closes each message box as soon as it is shown, handing its text (Mono's MessageBoxForm) to seen.
    Private Shared Function CloseMessageBoxes(seen As Action(Of String)) As Timer
        Dim watcher As New Timer With {.Interval = 50}
        AddHandler watcher.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    seen(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                    box.Close()
                Next
            End Sub
        watcher.Start()
        Return watcher
    End Function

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
End Class
