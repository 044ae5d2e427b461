''' <summary>
''' Drives Form1 through its own controls, with each test starting from a deleted bar file under
''' Program Files and the taskbar setting switched on. Buttons added to FlowLayoutPanel1 are read
''' back as their Tag paths and compared with the lines the form writes to that file on close and
''' loads on the next start. A shell script in the temp folder, made executable with chmod, touches
''' a .mark file beside itself when launched. WaitFor detects that mark by pumping messages every 20
''' ms for up to five seconds. Hover events and the window's caption are reached through reflection
''' on non-public Windows Forms members.
''' </summary>
Public Class Form1Tests
    Private Shared ReadOnly btns As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Drametra\Pwnbar\btns"

    ' Each test starts with no bar's file, shown in the taskbar.
    Public Sub New()
        IO.File.Delete(btns)
        Global.Pwnbar.My.Settings.showintaskbar = True
    End Sub

    Private Shared Function Start() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(5)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ' A script of the test's own; run, it leaves a mark beside itself.
    Private Shared Function Script() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "notes.sh")
        IO.File.WriteAllText(path, "#!/bin/sh" & vbLf & "touch """ & path & ".mark""" & vbLf)
        Process.Start("chmod", "+x """ & path & """").WaitForExit()
        IO.File.Delete(path & ".mark")
        Return path
    End Function

    Private Shared Function AddButton(ByVal form As Form1, ByVal path As String) As processBUtton
        Dim pb As New processBUtton(Icon.ExtractAssociatedIcon(path).ToBitmap, path)
        form.FlowLayoutPanel1.Controls.Add(pb)
        Return pb
    End Function

    Private Shared Function Tags(ByVal form As Form1) As String()
        Return form.FlowLayoutPanel1.Controls.Cast(Of Control).Select(Function(c) CStr(c.Tag)).ToArray()
    End Function

    ' The caption as the window system shows it.
    Private Shared Function Caption(ByVal form As Form) As String
        Dim args() As Object = {form.Handle, Nothing}
        Type.GetType("System.Windows.Forms.XplatUI, System.Windows.Forms").GetMethod("GetText", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, args)
        Return CStr(args(1))
    End Function

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StartCreatesTheBarsFileWhenMissing()
        Dim form As Form1 = Start()
        Assert.True(IO.File.Exists(btns))
        Assert.Empty(Tags(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub CloseSavesTheBarAndTheNextStartLoadsIt()
        Dim form As Form1 = Start()
        Dim paths() As String = {Script(), GetType(Form1).Assembly.Location}
        For Each path As String In paths
            AddButton(form, path)
        Next
        form.Close()
        Assert.Equal(paths, IO.File.ReadAllLines(btns))
        form = Start()
        Assert.Equal(paths, Tags(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub PinDownAndUnpin()
        Dim form As Form1 = Start()
        form.Button2.PerformClick()
        Assert.True(form.TopMost)
        Assert.Equal("Unpin", form.Button2.Text)
        form.Button2.PerformClick()
        Assert.False(form.TopMost)
        Assert.Equal("Pin Down", form.Button2.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub TrayHideShowFollowsTheWindowAndExitCloses()
        Dim form As Form1 = Start()
        Assert.True(WaitFor(Function() form.HideshowToolStripMenuItem.Text = "Hide" AndAlso form.NotifyIcon1.Text = "Pwnbar - Shown"))
        form.HideshowToolStripMenuItem.PerformClick()
        Assert.False(form.Visible)
        Assert.True(WaitFor(Function() form.HideshowToolStripMenuItem.Text = "Show" AndAlso form.NotifyIcon1.Text = "Pwnbar - Hidden"))
        form.HideshowToolStripMenuItem.PerformClick()
        Assert.True(form.Visible)
        form.ExitToolStripMenuItem.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub ShowInTaskbarIsSavedAndTheNextStartKeepsTheBar()
        IO.File.WriteAllText(btns, Script() & vbLf)
        Dim form As Form1 = Start()
        Dim before() As String = Tags(form)
        form.ToolStripMenuItem1.PerformClick()
        Assert.False(Global.Pwnbar.My.Settings.showintaskbar)
        Assert.False(form.ShowInTaskbar)
        Assert.Equal(before, Tags(form))
        form.Close()
        form = Start()
        Assert.True(WaitFor(Function() Not form.ShowInTaskbar))
        Assert.Equal(before, Tags(form))
        ' The bar still works: what it holds is saved on close.
        AddButton(form, GetType(Form1).Assembly.Location)
        Dim after() As String = Tags(form)
        form.ToolStripMenuItem1.PerformClick()
        Assert.True(form.ShowInTaskbar)
        form.Close()
        Assert.Equal(after, IO.File.ReadAllLines(btns))
    End Sub

    <Fact>
    Public Sub ButtonClickStartsItsFile()
        Dim form As Form1 = Start()
        Dim path As String = Script()
        AddButton(form, path).PerformClick()
        Assert.True(WaitFor(Function() IO.File.Exists(path & ".mark")))
        form.Close()
    End Sub

    <Fact>
    Public Sub HoverShowsTheFileNameInTheCaption()
        Dim form As Form1 = Start()
        Dim pb As processBUtton = AddButton(form, Script())
        Raise(pb, "OnMouseEnter")
        Assert.Equal("Pwnbar - notes.sh", Caption(form))
        Raise(pb, "OnMouseLeave")
        Assert.Equal("Pwnbar", Caption(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub RemoveTakesTheButtonOffTheBar()
        Dim form As Form1 = Start()
        Dim path As String = Script()
        Dim pb As processBUtton = AddButton(form, path)
        pb.ContextMenuStrip.Items(0).PerformClick()
        Assert.DoesNotContain(pb, form.FlowLayoutPanel1.Controls.Cast(Of Control))
        form.Close()
        Assert.DoesNotContain(path, IO.File.ReadAllLines(btns))
    End Sub
End Class
