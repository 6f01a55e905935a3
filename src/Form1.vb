' Runs the batch script magic.bat with one of five argument words, chosen by four buttons and a
' menu item, and streams what the script writes to standard output and standard error into the
' RichTextBox1 log. Each trigger shows PictureBox2, disables the four buttons, clears the log and
' calls one of five starter methods with the same body. Each starter attaches line handlers and an
' Exited handler before it starts the process. The Exited handler drains the remaining output
' through WaitForOutputToEnd, releases the process, shows a finish balloon and re-enables the
' buttons, so the disabled buttons act as a one-run-at-a-time lock. Menu toggles show or hide the
' log and Button3 and Button4.
Imports System.IO
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles


Public Class Form1

    ''' <summary>
    ''' Id of the most recently started script process. It is -1 until the first start, and nothing
    ''' resets it, so it keeps the last Id after that process has exited.
    ''' </summary>
    Private CurrentProcessID As Integer = -1

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged

    End Sub
    ''' <summary>
    ''' Starts the script with "cleanboy". All four buttons are disabled first, so no second run can
    ''' start until this run's Exited handler turns them back on. PictureBox2 stays shown for the
    ''' length of the run.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click

        PictureBox2.Visible = True
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False

        ' Clearing before the start means the log holds only the new run's lines.
        RichTextBox1.Clear()
        StartProcess1("magic.bat", "cleanboy")

    End Sub

    ''' <summary>
    ''' Builds, wires and starts one script process; the Exited handler attached here is what later
    ''' undoes the busy state the caller set. StartProcess2, StartProcess3, StartProcess4 and
    ''' StartProcess carry the same body, so a change to how runs are handled must be made in all
    ''' five.
    ''' </summary>
    Private Sub StartProcess1(FileName As String, Arguments As String)

        ' UseShellExecute must be False for the streams to be redirected, and CreateNoWindow keeps
        ' a console window from appearing. The working directory is the directory part of
        ' FileName. EnableRaisingEvents is needed for Exited to fire at all, and
        ' SynchronizingObject = Me has the process raise its events through the form, so the
        ' handlers below can touch controls.
        Dim proc As New Process With {
           .StartInfo = New ProcessStartInfo With {
               .FileName = FileName,
               .Arguments = Arguments,
               .WorkingDirectory = Path.GetDirectoryName(FileName),
               .RedirectStandardError = True,
               .RedirectStandardOutput = True,
               .UseShellExecute = False,
               .CreateNoWindow = True
           },
           .EnableRaisingEvents = True,
           .SynchronizingObject = Me
       }
        ' A Nothing Data marks the end of the stream and is skipped. Lines arrive without their
        ' line ending, so one is added back. AppendText leaves the caret at the end, which lets
        ' ScrollToCaret keep the newest line in view.
        AddHandler proc.OutputDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                                If e.Data IsNot Nothing Then
                                                    ' BeginInvoke queues the append on the UI thread
                                                    ' without waiting for it, so lines are appended in
                                                    ' the order they were posted.
                                                    Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                         RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                         RichTextBox1.ScrollToCaret()
                                                                                     End Sub))
                                                End If
                                            End Sub

        ' Standard error goes into the same log in the same way, so error and output lines
        ' interleave in arrival order rather than being kept apart.
        AddHandler proc.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                               If e.Data IsNot Nothing Then

                                                   Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                        RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                        RichTextBox1.ScrollToCaret()
                                                                                    End Sub))
                                               End If
                                           End Sub

        ' Raised through the form because of SynchronizingObject. Output lines can still be
        ' pending when the exit is noticed, so the drain must come before Close, which ends the
        ' asynchronous readers.
        AddHandler proc.Exited, Sub(source, ev)

                                    WaitForOutputToEnd(proc)
                                    proc.Close()
                                    If proc IsNot Nothing Then
                                        proc.Dispose()

                                        ' TimeString gives the current time of day as text, so the
                                        ' balloon shows when the run ended.
                                        NotifyIcon1.BalloonTipText = "Task Finished " & TimeString
                                        NotifyIcon1.ShowBalloonTip(5)


                                        ' This releases the one-run lock the caller took; the
                                        ' Exited handlers are the only code that sets these
                                        ' buttons back to enabled.
                                        Button1.Enabled = True
                                        Button2.Enabled = True
                                        Button3.Enabled = True
                                        Button4.Enabled = True
                                        PictureBox2.Visible = False

                                    End If
                                End Sub

        ' BeginErrorReadLine and BeginOutputReadLine can only be called after Start, and the
        ' handlers were attached before it so no line is missed. If Start throws, the buttons stay
        ' disabled and PictureBox2 stays shown, because only Exited restores them.
        proc.Start()
        proc.BeginErrorReadLine()
        proc.BeginOutputReadLine()
        ' Recorded after Start, since a process Id exists only once the process has been started.
        CurrentProcessID = proc.Id
    End Sub

    ''' <summary>
    ''' Exited can come before the last output lines are read, and Close drops those. WaitForExit()
    ''' waits for both streams to end; it runs aside, as their lines are raised on the UI thread.
    ''' </summary>
    Private Sub WaitForOutputToEnd(proc As Process)
        ' WaitForExit without a timeout also waits for both readers to reach end of stream, and
        ' those readers hand their lines to the UI thread. Blocking the UI thread on it directly
        ' would stall both, so it runs on a pool task.
        Dim drained = Task.Run(Sub() proc.WaitForExit())
        ' Polls every 10 ms and pumps messages with DoEvents so queued appends can run meanwhile.
        ' Clicks are pumped too, but the buttons are still disabled and the menu item checks
        ' Button1.Enabled, so no new run starts here.
        Do Until drained.Wait(10)
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Same busy-state pattern as Button1, with "squeeze". Button3 is shown and hidden by the
    ''' developer mode toggle.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click

        PictureBox2.Visible = True
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False


        RichTextBox1.Clear()
        StartProcess3("magic.bat", "squeeze")

    End Sub

    ''' <summary>
    ''' Same body as StartProcess1; only the argument the caller passes differs.
    ''' </summary>
    Private Sub StartProcess3(FileName As String, Arguments As String)

        Dim proc As New Process With {
           .StartInfo = New ProcessStartInfo With {
               .FileName = FileName,
               .Arguments = Arguments,
               .WorkingDirectory = Path.GetDirectoryName(FileName),
               .RedirectStandardError = True,
               .RedirectStandardOutput = True,
               .UseShellExecute = False,
               .CreateNoWindow = True
           },
           .EnableRaisingEvents = True,
           .SynchronizingObject = Me
       }
        AddHandler proc.OutputDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                                If e.Data IsNot Nothing Then
                                                    Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                         RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                         RichTextBox1.ScrollToCaret()
                                                                                     End Sub))
                                                End If
                                            End Sub

        AddHandler proc.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                               If e.Data IsNot Nothing Then

                                                   Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                        RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                        RichTextBox1.ScrollToCaret()
                                                                                    End Sub))
                                               End If
                                           End Sub

        AddHandler proc.Exited, Sub(source, ev)

                                    WaitForOutputToEnd(proc)
                                    proc.Close()
                                    If proc IsNot Nothing Then
                                        proc.Dispose()

                                        NotifyIcon1.BalloonTipText = "Task Finished " & TimeString
                                        NotifyIcon1.ShowBalloonTip(5)


                                        Button1.Enabled = True
                                        Button2.Enabled = True
                                        Button3.Enabled = True
                                        Button4.Enabled = True
                                        PictureBox2.Visible = False

                                    End If
                                End Sub

        proc.Start()
        proc.BeginErrorReadLine()
        proc.BeginOutputReadLine()
        CurrentProcessID = proc.Id
    End Sub
    ''' <summary>
    ''' Same pattern with "oosprep"; Button4 is also shown and hidden by the developer mode toggle.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        PictureBox2.Visible = True
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False


        RichTextBox1.Clear()
        StartProcess4("magic.bat", "oosprep")
    End Sub

    ''' <summary>
    ''' Same body as StartProcess1; the notes there apply here unchanged.
    ''' </summary>
    Private Sub StartProcess4(FileName As String, Arguments As String)

        Dim proc As New Process With {
           .StartInfo = New ProcessStartInfo With {
               .FileName = FileName,
               .Arguments = Arguments,
               .WorkingDirectory = Path.GetDirectoryName(FileName),
               .RedirectStandardError = True,
               .RedirectStandardOutput = True,
               .UseShellExecute = False,
               .CreateNoWindow = True
           },
           .EnableRaisingEvents = True,
           .SynchronizingObject = Me
       }
        AddHandler proc.OutputDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                                If e.Data IsNot Nothing Then
                                                    Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                         RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                         RichTextBox1.ScrollToCaret()
                                                                                     End Sub))
                                                End If
                                            End Sub

        AddHandler proc.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                               If e.Data IsNot Nothing Then

                                                   Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                        RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                        RichTextBox1.ScrollToCaret()
                                                                                    End Sub))
                                               End If
                                           End Sub

        AddHandler proc.Exited, Sub(source, ev)

                                    WaitForOutputToEnd(proc)
                                    proc.Close()
                                    If proc IsNot Nothing Then
                                        proc.Dispose()

                                        NotifyIcon1.BalloonTipText = "Task Finished " & TimeString
                                        NotifyIcon1.ShowBalloonTip(5)


                                        Button1.Enabled = True
                                        Button2.Enabled = True
                                        Button3.Enabled = True
                                        Button4.Enabled = True
                                        PictureBox2.Visible = False

                                    End If
                                End Sub

        proc.Start()
        proc.BeginErrorReadLine()
        proc.BeginOutputReadLine()
        CurrentProcessID = proc.Id
    End Sub

    ''' <summary>
    ''' Same busy-state pattern with "dirtyboy".
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        PictureBox2.Visible = True
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False


        RichTextBox1.Clear()
        StartProcess2("magic.bat", "dirtyboy")



    End Sub
    ''' <summary>
    ''' Same body as StartProcess1, including the Exited handler that restores all four buttons.
    ''' </summary>
    Private Sub StartProcess2(FileName As String, Arguments As String)

        Dim proc As New Process With {
           .StartInfo = New ProcessStartInfo With {
               .FileName = FileName,
               .Arguments = Arguments,
               .WorkingDirectory = Path.GetDirectoryName(FileName),
               .RedirectStandardError = True,
               .RedirectStandardOutput = True,
               .UseShellExecute = False,
               .CreateNoWindow = True
           },
           .EnableRaisingEvents = True,
           .SynchronizingObject = Me
       }
        AddHandler proc.OutputDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                                If e.Data IsNot Nothing Then
                                                    Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                         RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                         RichTextBox1.ScrollToCaret()
                                                                                     End Sub))
                                                End If
                                            End Sub

        AddHandler proc.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                               If e.Data IsNot Nothing Then

                                                   Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                        RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                        RichTextBox1.ScrollToCaret()
                                                                                    End Sub))
                                               End If
                                           End Sub

        AddHandler proc.Exited, Sub(source, ev)

                                    WaitForOutputToEnd(proc)
                                    proc.Close()
                                    If proc IsNot Nothing Then
                                        proc.Dispose()

                                        NotifyIcon1.BalloonTipText = "Task Finished " & TimeString
                                        NotifyIcon1.ShowBalloonTip(5)


                                        Button1.Enabled = True
                                        Button2.Enabled = True
                                        Button3.Enabled = True
                                        Button4.Enabled = True
                                        PictureBox2.Visible = False

                                    End If
                                End Sub

        proc.Start()
        proc.BeginErrorReadLine()
        proc.BeginOutputReadLine()
        CurrentProcessID = proc.Id
    End Sub

    ''' <summary>
    ''' Picks one of eight short greeting texts at random and shows it as a balloon when the form
    ''' loads.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Randomize seeds the generator from the system timer, so the pick differs between
        ' launches.
        Randomize()
        ' Rnd returns a value in [0, 1), so Rnd() * 8 lies in [0, 8). Int floors that to 0 through
        ' 7, and + 1 gives 1 through 8, so every value hits a Case and myText is always assigned.
        ' For example, Rnd() = 0.93 gives 7.44, then 7, then 8, which selects "i bite".
        Dim rand As Integer = CInt(Int(Rnd() * 8)) + 1
        Dim myText As String

        Select Case rand
            Case = 1
                myText = "hiss"
            Case = 2
                myText = "snek"
            Case = 3
                myText = "chomp"
            Case = 4
                myText = "*sneks*"
            Case = 5
                myText = "i chomp"
            Case = 6
                myText = "XD"
            Case = 7
                myText = "*lick lick*"
            Case = 8
                myText = "i bite"

        End Select
        NotifyIcon1.BalloonTipText = myText
        NotifyIcon1.ShowBalloonTip(2)

    End Sub

    ''' <summary>
    ''' Shows a balloon as the form closes. The handler takes plain EventArgs, so it cannot cancel
    ''' the close, and nothing here ends a script that is still running.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As EventArgs) Handles MyBase.Closing
        NotifyIcon1.BalloonTipText = "Closing App "
        NotifyIcon1.ShowBalloonTip(2)

    End Sub

    ''' <summary>
    ''' The Checked state is flipped by hand here and drives the visibility of Button3 and Button4.
    ''' The Exited handlers change only Enabled, so hidden buttons stay hidden after a run.
    ''' </summary>
    Private Sub DeveloperModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeveloperModeToolStripMenuItem.Click

        If DeveloperModeToolStripMenuItem.Checked Then
            DeveloperModeToolStripMenuItem.Checked = False
            Button3.Visible = False
            Button4.Visible = False
        Else

            DeveloperModeToolStripMenuItem.Checked = True

            Button3.Visible = True
            Button4.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Hiding the log does not stop output from being appended, so turning it back on shows
    ''' everything from the current run.
    ''' </summary>
    Private Sub ShowLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLogToolStripMenuItem.Click
        If ShowLogToolStripMenuItem.Checked Then

            ShowLogToolStripMenuItem.Checked = False
            RichTextBox1.Visible = False
            Exit Sub
        End If

        ShowLogToolStripMenuItem.Checked = True
        RichTextBox1.Visible = True
    End Sub

    ''' <summary>
    ''' Runs the script with "prep" under the same busy state the buttons use.
    ''' </summary>
    Private Sub InstallPIPReqsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstallPIPReqsToolStripMenuItem.Click
        ' The same lock as the buttons. The menu item itself is not disabled, so it starts nothing
        ' while the lock is held.
        If Not Button1.Enabled Then Exit Sub
        PictureBox2.Visible = True
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False


        RichTextBox1.Clear()
        StartProcess("magic.bat", "prep")
    End Sub

    ''' <summary>
    ''' Same body as StartProcess1. Its Exited handler also re-enables Button1, which is what lets
    ''' this menu item start a run again.
    ''' </summary>
    Private Sub StartProcess(FileName As String, Arguments As String)

        Dim proc As New Process With {
            .StartInfo = New ProcessStartInfo With {
                .FileName = FileName,
                .Arguments = Arguments,
                .WorkingDirectory = Path.GetDirectoryName(FileName),
                .RedirectStandardError = True,
                .RedirectStandardOutput = True,
                .UseShellExecute = False,
                .CreateNoWindow = True
            },
            .EnableRaisingEvents = True,
            .SynchronizingObject = Me
        }
        AddHandler proc.OutputDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                                If e.Data IsNot Nothing Then
                                                    Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                         RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                         RichTextBox1.ScrollToCaret()
                                                                                     End Sub))
                                                End If
                                            End Sub

        AddHandler proc.ErrorDataReceived, Sub(sender As Object, e As DataReceivedEventArgs)
                                               If e.Data IsNot Nothing Then

                                                   Me.BeginInvoke(New MethodInvoker(Sub()
                                                                                        RichTextBox1.AppendText(e.Data & Environment.NewLine)
                                                                                        RichTextBox1.ScrollToCaret()
                                                                                    End Sub))
                                               End If
                                           End Sub

        AddHandler proc.Exited, Sub(source, ev)

                                    WaitForOutputToEnd(proc)
                                    proc.Close()
                                    If proc IsNot Nothing Then
                                        proc.Dispose()

                                        NotifyIcon1.BalloonTipText = "Task Finished " & TimeString
                                        NotifyIcon1.ShowBalloonTip(5)


                                        Button1.Enabled = True
                                        Button2.Enabled = True
                                        Button3.Enabled = True
                                        Button4.Enabled = True
                                        PictureBox2.Visible = False

                                    End If
                                End Sub

        proc.Start()
        proc.BeginErrorReadLine()
        proc.BeginOutputReadLine()
        CurrentProcessID = proc.Id
    End Sub
End Class
