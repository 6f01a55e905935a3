''' <summary>
''' Drives the real Form1 as a user would, with stubs/ as the working directory so that the
''' buttons find the stand-in magic.bat.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As Py_Boy.Form1

    Public Sub New()
        ' Four ".." steps climb from the test binary folder to the repository's stubs folder, and
        ' the setting is process-wide, so it is made before the form is built and holds for every
        ' test.
        Directory.SetCurrentDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))
        form = New Py_Boy.Form1()
        form.Show()
        ' Processes pending window messages so handlers queued by Show have run before a test
        ' inspects the form, such as the greeting balloon checked by Start_GreetsFromTheTray.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit creates a new instance of this class for each test, so every test starts from its
        ' own freshly shown form.
        form.Dispose()
    End Sub

    ''' <summary>Pumps the UI thread's messages until the condition holds, for 15 seconds at most.</summary>
    Private Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(15)
        ' Pumps messages between checks so that completion handlers marshalled back to the UI
        ' thread can run, and sleeps 10 ms so the loop does not spin.
        While Not condition() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' Re-checks once more after the loop, so a condition met right at the deadline still
        ' counts, and a timeout returns False instead of throwing.
        Return condition()
    End Function

    <Fact>
    Public Sub Start_GreetsFromTheTray()
        Dim greetings = {"hiss", "snek", "chomp", "*sneks*", "i chomp", "XD", "*lick lick*", "i bite"}
        Assert.Contains(form.NotifyIcon1.BalloonTipText, greetings)
        Assert.Equal("snekky:", form.NotifyIcon1.BalloonTipTitle)
    End Sub

    <Fact>
    Public Sub EachJob_RunsItsOwnStepWhileTheButtonsAreLocked()
        ' Turns developer mode on so Button3 and Button4 are visible, as
        ' DeveloperMode_TogglesTheStagingButtons shows, before their clicks are sent.
        form.DeveloperModeToolStripMenuItem.PerformClick()
        Dim jobs As New List(Of Tuple(Of Action, String)) From {
            Tuple.Create(Of Action, String)(AddressOf form.Button2.PerformClick, "dirtyboy"),
            Tuple.Create(Of Action, String)(AddressOf form.Button1.PerformClick, "cleanboy"),
            Tuple.Create(Of Action, String)(AddressOf form.InstallPIPReqsToolStripMenuItem.PerformClick, "prep"),
            Tuple.Create(Of Action, String)(AddressOf form.Button3.PerformClick, "squeeze"),
            Tuple.Create(Of Action, String)(AddressOf form.Button4.PerformClick, "oosprep")}
        Dim buttons = {form.Button1, form.Button2, form.Button3, form.Button4}
        Dim previous = "no earlier run"
        For Each job In jobs
            job.Item1.Invoke()
            ' These checks run before any message is pumped, so the buttons must be locked inside
            ' the click itself.
            Assert.All(buttons, Sub(b) Assert.False(b.Enabled))
            Assert.True(form.PictureBox2.Visible)
            ' For example, when the cleanboy job starts, the log must no longer hold the earlier
            ' dirtyboy text.
            Assert.DoesNotContain(previous, form.RichTextBox1.Text)

            ' Button1 being enabled again is the completion signal, and a timeout reports a
            ' message such as "prep never finished".
            Assert.True(WaitFor(Function() form.Button1.Enabled), job.Item2 & " never finished")
            Assert.Contains("magic.bat: step " & job.Item2, form.RichTextBox1.Text)
            Assert.Contains("magic.bat: " & job.Item2 & " done", form.RichTextBox1.Text)
            Assert.All(buttons, Sub(b) Assert.True(b.Enabled))
            Assert.False(form.PictureBox2.Visible)
            Assert.StartsWith("Task Finished ", form.NotifyIcon1.BalloonTipText)
            previous = job.Item2
        Next
    End Sub

    <Fact>
    Public Sub DeveloperMode_TogglesTheStagingButtons()
        form.DeveloperModeToolStripMenuItem.PerformClick()
        Assert.True(form.DeveloperModeToolStripMenuItem.Checked)
        Assert.True(form.Button3.Visible AndAlso form.Button4.Visible)
        form.DeveloperModeToolStripMenuItem.PerformClick()
        Assert.False(form.DeveloperModeToolStripMenuItem.Checked)
        Assert.False(form.Button3.Visible OrElse form.Button4.Visible)
    End Sub

    <Fact>
    Public Sub ShowLog_TogglesTheLog()
        form.ShowLogToolStripMenuItem.PerformClick()
        Assert.True(form.ShowLogToolStripMenuItem.Checked)
        Assert.True(form.RichTextBox1.Visible)
        form.ShowLogToolStripMenuItem.PerformClick()
        Assert.False(form.ShowLogToolStripMenuItem.Checked)
        Assert.False(form.RichTextBox1.Visible)
    End Sub

    <Fact>
    Public Sub Closing_SaysGoodbyeFromTheTray()
        form.Close()
        Assert.Equal("Closing App ", form.NotifyIcon1.BalloonTipText)
    End Sub
End Class
